' Positions the heading and detail cells of one report column at run time, using the widths in
' m_JisuuTukisiteiXInfo, the heights in m_JisuuTukisiteiYInfo and the class's font sizes.
' SetHeaderPosition places a column's heading text, its optional second part, an optional subject
' label spanning several columns, and the column's right-hand rule. SetDetailPosition places three
' stacked detail rows and their rules at the same X offset. Each column is two standard widths
' wide. Both methods pick rule weights by matching the column number against the texts of
' txtKei1–txtKei6 and txtSum, so those texts must hold column numbers before either method runs.
Option Strict Off
Option Explicit On

Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

Partial Public Class R_JisuuTukisitei
    Inherits GrapeCity.ActiveReports.SectionReport

#Region "グローバルエリア"

    ''' <summary>
    ''' Anchor for the heading area: every heading top and rule start is measured from the bottom
    ''' edge of this box (Top + Height).
    ''' </summary>
    Private txtNendo As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' The txtKei and txtSum texts are compared as strings with column numbers, e.g. "7", to choose
    ''' heavier rules around subtotal and total columns.
    ''' </summary>
    Private txtKei1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtKei2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtSum As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtKei3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtKei4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtKei5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtKei6 As GrapeCity.ActiveReports.SectionReportModel.TextBox

#End Region

#Region "メソッド"

    '''--------------------------------------------------------------------------------
    ''' <summary>
    '''     見出しの表示位置を制御</summary>
    '''--------------------------------------------------------------------------------
    Private Sub SetHeaderPosition(ByRef txtHead As GrapeCity.ActiveReports.SectionReportModel.TextBox, _
                                 ByRef txtHeadSub As GrapeCity.ActiveReports.SectionReportModel.TextBox, _
                                 ByRef linVHead As GrapeCity.ActiveReports.SectionReportModel.Line, _
                                 ByVal dblX As Double, ByVal intColumn As Integer)
        Dim objFont As Font = Nothing
        Dim blnDouble As Boolean

        ' Comes from txtHead.Tag; when Nothing, the heading is one line, is not lowered and gets
        ' no subject label.
        Dim objKamokuName As Kamoku1Class
        Dim txtKamoku As GrapeCity.ActiveReports.SectionReportModel.TextBox

        Try
            ' Headings use the subject font size, while detail cells in SetDetailPosition use
            ' m_dblStdSize.
            objFont = New Font("ＭＳ ゴシック", CType(m_dblSubjectSize, Single))
            txtHead.Font = objFont
            txtHeadSub.Font = objFont

            blnDouble = False
            objKamokuName = CType(txtHead.Tag, Kamoku1Class)

            ' A tagged heading longer than three characters is split. For "ABCDE", txtHead keeps
            ' "ABC" and txtHeadSub shows "DE".
            If Not objKamokuName Is Nothing AndAlso _
               txtHead.Text <> String.Empty AndAlso txtHead.Text.Length > 3 Then

                blnDouble = True
            End If

            If blnDouble Then
                '２行対応(科目名と年度)

                txtHeadSub.Visible = True
                ' The remainder must be taken before txtHead.Text is shortened on the next line,
                ' or it would be lost.
                txtHeadSub.Text = txtHead.Text.Substring(3)
                txtHead.Text = txtHead.Text.Substring(0, 3)

            Else
                '１行

                txtHeadSub.Visible = False
            End If

            If blnDouble Then
                ' Two-line case: both boxes together are centred in the two-standard-width column.
                ' For example, with dblStdWidth 0.3 and dblSubjectWidth 0.2, txtHeadSub starts at
                ' dblX + 0.1 and txtHead at dblX + 0.3, so the remainder sits to the left of the
                ' first three characters.
                txtHeadSub.Left = CType(dblX + clsUtil.ToHalfAdjust((m_JisuuTukisiteiXInfo.dblStdWidth * 2.0 - m_JisuuTukisiteiXInfo.dblSubjectWidth * 2.0) / 2, 2), Single)
                txtHeadSub.Width = CType(m_JisuuTukisiteiXInfo.dblSubjectWidth, Single)
                txtHead.Left = txtHeadSub.Left + txtHeadSub.Width
                txtHead.Width = CType(m_JisuuTukisiteiXInfo.dblSubjectWidth, Single)
            Else
                ' One-line case: txtHead is centred on its own, and the hidden txtHeadSub is given
                ' the same box so its geometry stays defined.
                txtHeadSub.Left = CType(dblX + clsUtil.ToHalfAdjust((m_JisuuTukisiteiXInfo.dblStdWidth * 2 - m_JisuuTukisiteiXInfo.dblSubjectWidth) / 2.0, 2), Single)
                txtHeadSub.Width = CType(m_JisuuTukisiteiXInfo.dblSubjectWidth, Single)
                txtHead.Left = CType(dblX + clsUtil.ToHalfAdjust((m_JisuuTukisiteiXInfo.dblStdWidth * 2 - m_JisuuTukisiteiXInfo.dblSubjectWidth) / 2.0, 2), Single)
                txtHead.Width = CType(m_JisuuTukisiteiXInfo.dblSubjectWidth, Single)
            End If


            ' Both heading boxes start one tenth of a heading row height (rounded to 2 decimals)
            ' below txtNendo. Their height is two heading rows minus that gap plus the dummy label
            ' height.
            txtHead.Top = CType(txtNendo.Top + txtNendo.Height + clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight / 10 * 1, 2), Single)
            txtHead.Height = CType((m_JisuuTukisiteiYInfo.dblHdRowHeight * 2) - clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight / 10 * 1, 2) + txtKamoku_dummy.Height, Single)
            txtHeadSub.Top = CType(txtNendo.Top + txtNendo.Height + clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight / 10 * 1, 2), Single)
            txtHeadSub.Height = CType((m_JisuuTukisiteiYInfo.dblHdRowHeight * 2) - clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight / 10 * 1, 2) + txtKamoku_dummy.Height, Single)
            ' When a subject label is present it occupies a band of txtKamoku_dummy.Height, so the
            ' headings are moved down by that amount.
            If Not objKamokuName Is Nothing Then
                '科目名のレイアウトを下げる
                txtHead.Top += txtKamoku_dummy.Height
                txtHeadSub.Top += txtKamoku_dummy.Height
            End If

            ' The rule sits on the column's right edge. It starts slightly above txtNendo's bottom
            ' by fncHeaderLineControl() and runs three heading rows down.
            linVHead.X1 = CType(dblX + m_JisuuTukisiteiXInfo.dblStdWidth * 2, Single)
            linVHead.X2 = CType(dblX + m_JisuuTukisiteiXInfo.dblStdWidth * 2, Single)
            linVHead.Y1 = CType(txtNendo.Top + txtNendo.Height - fncHeaderLineControl(), Single)
            linVHead.Y2 = CType(linVHead.Y1 + m_JisuuTukisiteiYInfo.dblHdRowHeight * 3, Single)

            ' Only for a tagged column that is not Last: the start moves down by the dummy height
            ' plus the same offset, so Y1 lands at txtNendo's bottom + dummy height. The line
            ' stops at the label band and does not cut through it. Y2 was already fixed above, so
            ' the line gets shorter.
            If Not objKamokuName Is Nothing Then
                If Not objKamokuName.Last Then
                    linVHead.Y1 += txtKamoku_dummy.Height + fncHeaderLineControl()
                End If
            End If

            '科目名コントロール
            If Not objKamokuName Is Nothing Then
                If Not String.IsNullOrEmpty(objKamokuName.KamokuName) Then
                    ' The label control is found by name, e.g. "txtKamoku_4" for intColumn 4, so
                    ' GroupHeader1 must hold one such box per column index.
                    txtKamoku = CType(GroupHeader1.Controls("txtKamoku_" + intColumn.ToString()), GrapeCity.ActiveReports.SectionReportModel.TextBox)
                    txtKamoku.Visible = True
                    txtKamoku.Left = CType(dblX, Single)
                    txtKamoku.Top = CType(txtNendo.Top + txtNendo.Height + clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight / 10 * 1, 2), Single)
                    txtKamoku.Height = CType(txtKamoku_dummy.Height - clsUtil.ToHalfAdjust(m_JisuuTukisiteiYInfo.dblHdRowHeight / 10 * 1, 2), Single)

                    txtKamoku.Text = objKamokuName.KamokuName
                    txtKamoku.Font = txtHead.Font
                    ' The label spans Count columns of two standard widths each. For example,
                    ' Count 3 with dblStdWidth 0.3 gives a width of 1.8.
                    txtKamoku.Width = CType(m_JisuuTukisiteiXInfo.dblStdWidth * objKamokuName.Count * 2, Single)

                    txtKamoku.Border.BottomStyle = BorderLineStyle.Solid

                End If
            End If

            '罫線の太さ
            Select Case (intColumn + 1).ToString()
                ' First pass: if the next column (intColumn + 1) is a subtotal or total column,
                ' this column's right rule becomes weight 2.
                Case txtKei1.Text, txtKei2.Text, txtKei3.Text, txtKei4.Text, txtKei5.Text, txtKei6.Text
                    linVHead.LineWeight = 2
                Case txtSum.Text
                    linVHead.LineWeight = 2
            End Select

            ' Second pass, run after the first so it wins: the rule of a subtotal column itself
            ' gets weight 2, and the rule of the total column gets weight 3. If txtSum.Text is
            ' "12", column 11 gets 2 and column 12 gets 3. When neither pass matches, the line
            ' keeps its current weight.
            Select Case intColumn.ToString()
                Case txtKei1.Text, txtKei2.Text, txtKei3.Text, txtKei4.Text, txtKei5.Text, txtKei6.Text
                    linVHead.LineWeight = 2
                Case txtSum.Text
                    linVHead.LineWeight = 3
            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '見出し部
    Private Function fncKeninLineControl1() As Double
        ' Returns 0.007 for A4 landscape and A3 portrait, and 0 for any other paper size.
        Dim dblRet As Double = 0.0#

        Try
            Select Case m_intPaperSize
                Case PaperSize.A4_YOKO
                    dblRet = 0.007
                Case PaperSize.A3_TATE
                    dblRet = 0.007
            End Select

        Catch ex As Exception
            Throw ex
        End Try

        Return dblRet
    End Function

    '見出し部
    Private Function fncKeninLineControl2() As Double
        ' Returns 0.0135 for A4 landscape and A3 portrait, and 0 for any other paper size.
        Dim dblRet As Double = 0.0#

        Try
            Select Case m_intPaperSize
                Case PaperSize.A4_YOKO
                    dblRet = 0.0135
                Case PaperSize.A3_TATE
                    dblRet = 0.0135
            End Select

        Catch ex As Exception
            Throw ex
        End Try

        Return dblRet
    End Function

    ''' <summary>
    ''' Lays out three detail rows for one column at dblX. Each row pairs a box 1.1 standard widths
    ''' wide with a box nearly two standard widths wide at the same left. Each row also gets a
    ''' vertical rule on the column's right edge.
    ''' </summary>
    Private Sub SetDetailPosition(ByRef txtSuu1 As GrapeCity.ActiveReports.SectionReportModel.TextBox, _
                                 ByRef txtBun1 As GrapeCity.ActiveReports.SectionReportModel.TextBox, _
                                 ByRef txtSuu2 As GrapeCity.ActiveReports.SectionReportModel.TextBox, _
                                 ByRef txtBun2 As GrapeCity.ActiveReports.SectionReportModel.TextBox, _
                                 ByRef txtSuu3 As GrapeCity.ActiveReports.SectionReportModel.TextBox, _
                                 ByRef txtBun3 As GrapeCity.ActiveReports.SectionReportModel.TextBox, _
                                 ByRef linV1 As GrapeCity.ActiveReports.SectionReportModel.Line, _
                                 ByRef linV2 As GrapeCity.ActiveReports.SectionReportModel.Line, _
                                 ByRef linV3 As GrapeCity.ActiveReports.SectionReportModel.Line, _
                                 ByVal dblX As Double, ByVal intColumn As Integer)
        Dim objFont As Font = Nothing
        ' The default weight is 1. The three weights always receive the same values below, so all
        ' three rules of a column match.
        Dim pLiLineWeight As Integer = 1
        Dim sLiLineWeight As Integer = 1
        Dim yLiLineWeight As Integer = 1

        Try
            objFont = New Font("ＭＳ ゴシック", CType(m_dblStdSize, Single))
            txtSuu1.Font = objFont
            txtBun1.Font = objFont
            txtSuu2.Font = objFont
            txtBun2.Font = objFont
            txtSuu3.Font = objFont
            txtBun3.Font = objFont

            ' Same two-pass rule as in SetHeaderPosition, so detail rules line up in weight with
            ' the heading rule of the same column.
            Select Case (intColumn + 1).ToString()
                Case txtKei1.Text, txtKei2.Text, txtKei3.Text, txtKei4.Text, txtKei5.Text, txtKei6.Text
                    pLiLineWeight = 2
                    sLiLineWeight = 2
                    yLiLineWeight = 2
                Case txtSum.Text
                    pLiLineWeight = 2
                    sLiLineWeight = 2
                    yLiLineWeight = 2
            End Select

            Select Case intColumn.ToString()
                Case txtKei1.Text, txtKei2.Text, txtKei3.Text, txtKei4.Text, txtKei5.Text, txtKei6.Text
                    pLiLineWeight = 2
                    sLiLineWeight = 2
                    yLiLineWeight = 2
                Case txtSum.Text
                    pLiLineWeight = 3
                    sLiLineWeight = 3
                    yLiLineWeight = 3
            End Select

            txtSuu1.Left = CType(dblX, Single)
            txtSuu1.Width = CType((m_JisuuTukisiteiXInfo.dblStdWidth * 1.1), Single)
            txtBun1.Left = CType(dblX, Single)
            ' The wide box is narrowed by 0.004 per unit of line weight so it stays clear of the
            ' right rule. For example, a width of 0.6 at weight 3 becomes 0.588.
            txtBun1.Width = CType((m_JisuuTukisiteiXInfo.dblStdWidth * 2) - (0.004 * pLiLineWeight), Single)
            txtSuu2.Left = CType(dblX, Single)
            txtSuu2.Width = CType((m_JisuuTukisiteiXInfo.dblStdWidth * 1.1), Single)
            txtBun2.Left = CType(dblX, Single)
            txtBun2.Width = CType((m_JisuuTukisiteiXInfo.dblStdWidth * 2) - (0.004 * sLiLineWeight), Single)
            txtSuu3.Left = CType(dblX, Single)
            txtSuu3.Width = CType((m_JisuuTukisiteiXInfo.dblStdWidth * 1.1), Single)
            txtBun3.Left = CType(dblX, Single)
            txtBun3.Width = CType((m_JisuuTukisiteiXInfo.dblStdWidth * 2) - (0.004 * yLiLineWeight), Single)

            ' Rows are stacked from the section top at 0, 1 and 2 detail row heights, each exactly
            ' one row high.
            txtSuu1.Top = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight * 0, Single)
            txtBun1.Top = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight * 0, Single)
            txtSuu1.Height = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight, Single)
            txtBun1.Height = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight, Single)

            txtSuu2.Top = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight * 1, Single)
            txtBun2.Top = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight * 1, Single)
            txtSuu2.Height = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight, Single)
            txtBun2.Height = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight, Single)

            txtSuu3.Top = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight * 2, Single)
            txtBun3.Top = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight * 2, Single)
            txtSuu3.Height = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight, Single)
            txtBun3.Height = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight, Single)

            linV1.X1 = CType(dblX + m_JisuuTukisiteiXInfo.dblStdWidth * 2, Single)
            linV1.X2 = CType(dblX + m_JisuuTukisiteiXInfo.dblStdWidth * 2, Single)
            linV2.X1 = CType(dblX + m_JisuuTukisiteiXInfo.dblStdWidth * 2, Single)
            linV2.X2 = CType(dblX + m_JisuuTukisiteiXInfo.dblStdWidth * 2, Single)
            linV3.X1 = CType(dblX + m_JisuuTukisiteiXInfo.dblStdWidth * 2, Single)
            linV3.X2 = CType(dblX + m_JisuuTukisiteiXInfo.dblStdWidth * 2, Single)

            ' Each rule starts at its own row and extends two row heights. With row height h,
            ' linV1 runs 0–2h, linV2 h–3h and linV3 2h–4h, so the rules overlap.
            linV1.Y1 = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight * 0, Single)
            linV1.Y2 = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight * 0 + m_JisuuTukisiteiYInfo.dblDtRowHeight * 2, Single)
            linV2.Y1 = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight * 1, Single)
            linV2.Y2 = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight * 1 + m_JisuuTukisiteiYInfo.dblDtRowHeight * 2, Single)
            linV3.Y1 = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight * 2, Single)
            linV3.Y2 = CType(m_JisuuTukisiteiYInfo.dblDtRowHeight * 2 + m_JisuuTukisiteiYInfo.dblDtRowHeight * 2, Single)

            linV1.LineWeight = pLiLineWeight
            linV2.LineWeight = sLiLineWeight
            linV3.LineWeight = yLiLineWeight

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

End Class
