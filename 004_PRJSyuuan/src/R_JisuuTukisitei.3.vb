' Lays out one detail band of an ActiveReports section report each time that band formats, placing
' every text box and rule from the horizontal and vertical measurement records and the standard
' font size held in class fields. The text of txtHeadTitle chooses between two layouts: for 月 the
' title boxes sit in their own column beside txtMonthGakki, and for 学期 they also cover that column
' and txtMonthGakki is hidden. Thirty-one subject columns are placed through SetDetailPosition,
' and the three rows are then passed to SetDetailVisible. The bottom rule's weight and the band
' height depend on the running counter m_intCnt together with m_intSemester. The counter is raised
' once at the end of each successful format, so its value identifies which band is being laid out.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.SectionReportModel


Partial Public Class R_JisuuTukisitei
    Inherits GrapeCity.ActiveReports.SectionReport

#Region "Format"

    ''' <summary>
    ''' Runs on every Detail.Format, so all positions are recomputed from the measurement fields for
    ''' each band and nothing from a previous band is reused. Every vertical value is a multiple of
    ''' dblDtRowHeight: with a row height of 0.2, the rows start at 0, 0.2 and 0.4, and the rule
    ''' under the third row sits at 0.6.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format

        ' A new font is built on each format from m_dblStdSize and shared by the four header boxes
        ' assigned below.
        Dim fontBase As System.Drawing.Font = Nothing
        ' These line holders are only assigned in the merged-cell step near the end, where
        ' controls are looked up by name.
        Dim linTmpTopLine As Line
        Dim linTmpBottomLine As Line
        Dim linTmpNextTopLine As Line

        ' These text box holders are filled by name lookup in the merged-cell step and reused for
        ' the first row and then the third row.
        Dim txtTmpSuuTop As TextBox
        Dim txtTmpBunTop As TextBox
        Dim txtTmpSuuBottom As TextBox
        Dim txtTmpBunBottom As TextBox

        ' Any exception is caught and thrown again, so a layout failure still propagates out of
        ' the format event.
        Try
            'フォント
            fontBase = New System.Drawing.Font("ＭＳ ゴシック", m_dblStdSize)

            txtMonthGakki.Font = fontBase
            txtTitle1.Font = fontBase
            txtTitle2.Font = fontBase
            txtTitle3.Font = fontBase

            '-- ヘッダー
            txtMonthGakki.Left = m_JisuuTukisiteiXInfo.dblMonthGakkiX
            txtMonthGakki.Width = m_JisuuTukisiteiXInfo.dblMonthGakkiWidth
            ' txtMonthGakki covers all three rows of the band: Top is 0 and Height is three row
            ' heights.
            txtMonthGakki.Top = m_JisuuTukisiteiYInfo.dblDtRowHeight * 0
            txtMonthGakki.Height = m_JisuuTukisiteiYInfo.dblDtRowHeight * 3

            ' Only the exact texts 月 and 学期 are handled. Any other header text leaves the three
            ' title boxes at their designer positions and keeps txtMonthGakki visible.
            Select Case txtHeadTitle.Text
                Case "月"

                    ' In the month layout the three title boxes are stacked one row each in the
                    ' title column, at rows 0, 1 and 2, to the right of txtMonthGakki.
                    txtTitle1.Left = m_JisuuTukisiteiXInfo.dblTitleX
                    txtTitle1.Width = m_JisuuTukisiteiXInfo.dblTitleWidth
                    txtTitle1.Top = m_JisuuTukisiteiYInfo.dblDtRowHeight * 0
                    txtTitle1.Height = m_JisuuTukisiteiYInfo.dblDtRowHeight

                    txtTitle2.Left = m_JisuuTukisiteiXInfo.dblTitleX
                    txtTitle2.Width = m_JisuuTukisiteiXInfo.dblTitleWidth
                    txtTitle2.Top = m_JisuuTukisiteiYInfo.dblDtRowHeight * 1
                    txtTitle2.Height = m_JisuuTukisiteiYInfo.dblDtRowHeight

                    txtTitle3.Left = m_JisuuTukisiteiXInfo.dblTitleX
                    txtTitle3.Width = m_JisuuTukisiteiXInfo.dblTitleWidth
                    txtTitle3.Top = m_JisuuTukisiteiYInfo.dblDtRowHeight * 2
                    txtTitle3.Height = m_JisuuTukisiteiYInfo.dblDtRowHeight


                Case "学期"

                    ' In the term layout each title box starts at the month column's left edge and
                    ' is as wide as both columns together. For example, a month width of 0.5 plus
                    ' a title width of 1.0 gives 1.5.
                    txtTitle1.Left = m_JisuuTukisiteiXInfo.dblMonthGakkiX
                    txtTitle1.Width = m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblMonthGakkiWidth
                    txtTitle1.Top = m_JisuuTukisiteiYInfo.dblDtRowHeight * 0
                    txtTitle1.Height = m_JisuuTukisiteiYInfo.dblDtRowHeight

                    txtTitle2.Left = m_JisuuTukisiteiXInfo.dblMonthGakkiX
                    txtTitle2.Width = m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblMonthGakkiWidth
                    txtTitle2.Top = m_JisuuTukisiteiYInfo.dblDtRowHeight * 1
                    txtTitle2.Height = m_JisuuTukisiteiYInfo.dblDtRowHeight

                    txtTitle3.Left = m_JisuuTukisiteiXInfo.dblMonthGakkiX
                    txtTitle3.Width = m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblMonthGakkiWidth
                    txtTitle3.Top = m_JisuuTukisiteiYInfo.dblDtRowHeight * 2
                    txtTitle3.Height = m_JisuuTukisiteiYInfo.dblDtRowHeight

                    ' Nothing in this handler sets this box back to visible.
                    txtMonthGakki.Visible = False

            End Select


            ' This rule marks the left edge of the month column. It and the next rule both run
            ' from 0 to four row heights, which is one row past the three-row band.
            linMonthGakki_1.X1 = m_JisuuTukisiteiXInfo.dblMonthGakkiX
            linMonthGakki_1.X2 = m_JisuuTukisiteiXInfo.dblMonthGakkiX
            linMonthGakki_1.Y1 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 0
            linMonthGakki_1.Y2 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 4

            '-- 罫線(第1列上)
            linMonthGakki_2.X1 = m_JisuuTukisiteiXInfo.dblMonthGakkiX + m_JisuuTukisiteiXInfo.dblMonthGakkiWidth
            linMonthGakki_2.X2 = m_JisuuTukisiteiXInfo.dblMonthGakkiX + m_JisuuTukisiteiXInfo.dblMonthGakkiWidth
            linMonthGakki_2.Y1 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 0
            linMonthGakki_2.Y2 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 4

            ' In the term layout the title boxes already span the month column, so the rule
            ' between the two columns is hidden. As with txtMonthGakki, this handler never shows
            ' it again.
            If txtHeadTitle.Text = "学期" Then

                linMonthGakki_2.Visible = False

            End If

            '-- ヘッダー 明細間
            linTitle1.X1 = m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth
            ' Three vertical rules share the title column's right edge. Each is two rows long and
            ' starts one row lower than the one before, covering rows 0–2, 1–3 and 2–4.
            linTitle1.X2 = m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth
            linTitle1.Y1 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 0
            linTitle1.Y2 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 0 + m_JisuuTukisiteiYInfo.dblDtRowHeight * 2

            linTitle2.X1 = m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth
            linTitle2.X2 = m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth
            linTitle2.Y1 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 1
            linTitle2.Y2 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 1 + m_JisuuTukisiteiYInfo.dblDtRowHeight * 2

            linTitle3.X1 = m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth
            linTitle3.X2 = m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth
            linTitle3.Y1 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 2
            linTitle3.Y2 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 2 + m_JisuuTukisiteiYInfo.dblDtRowHeight * 2

            '-- 明細
            SetDetailPosition(txtSubjectSuu1_1, txtSubjectBun1_1, txtSubjectSuu2_1, txtSubjectBun2_1, txtSubjectSuu3_1, txtSubjectBun3_1, linSubject1_1, linSubject2_1, linSubject3_1, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 0, 1)
            SetDetailPosition(txtSubjectSuu1_2, txtSubjectBun1_2, txtSubjectSuu2_2, txtSubjectBun2_2, txtSubjectSuu3_2, txtSubjectBun3_2, linSubject1_2, linSubject2_2, linSubject3_2, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 2, 2)
            SetDetailPosition(txtSubjectSuu1_3, txtSubjectBun1_3, txtSubjectSuu2_3, txtSubjectBun2_3, txtSubjectSuu3_3, txtSubjectBun3_3, linSubject1_3, linSubject2_3, linSubject3_3, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 4, 3)
            SetDetailPosition(txtSubjectSuu1_4, txtSubjectBun1_4, txtSubjectSuu2_4, txtSubjectBun2_4, txtSubjectSuu3_4, txtSubjectBun3_4, linSubject1_4, linSubject2_4, linSubject3_4, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 6, 4)
            SetDetailPosition(txtSubjectSuu1_5, txtSubjectBun1_5, txtSubjectSuu2_5, txtSubjectBun2_5, txtSubjectSuu3_5, txtSubjectBun3_5, linSubject1_5, linSubject2_5, linSubject3_5, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 8, 5)
            SetDetailPosition(txtSubjectSuu1_6, txtSubjectBun1_6, txtSubjectSuu2_6, txtSubjectBun2_6, txtSubjectSuu3_6, txtSubjectBun3_6, linSubject1_6, linSubject2_6, linSubject3_6, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 10, 6)
            SetDetailPosition(txtSubjectSuu1_7, txtSubjectBun1_7, txtSubjectSuu2_7, txtSubjectBun2_7, txtSubjectSuu3_7, txtSubjectBun3_7, linSubject1_7, linSubject2_7, linSubject3_7, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 12, 7)
            SetDetailPosition(txtSubjectSuu1_8, txtSubjectBun1_8, txtSubjectSuu2_8, txtSubjectBun2_8, txtSubjectSuu3_8, txtSubjectBun3_8, linSubject1_8, linSubject2_8, linSubject3_8, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 14, 8)
            SetDetailPosition(txtSubjectSuu1_9, txtSubjectBun1_9, txtSubjectSuu2_9, txtSubjectBun2_9, txtSubjectSuu3_9, txtSubjectBun3_9, linSubject1_9, linSubject2_9, linSubject3_9, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 16, 9)
            SetDetailPosition(txtSubjectSuu1_10, txtSubjectBun1_10, txtSubjectSuu2_10, txtSubjectBun2_10, txtSubjectSuu3_10, txtSubjectBun3_10, linSubject1_10, linSubject2_10, linSubject3_10, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 18, 10)
            SetDetailPosition(txtSubjectSuu1_11, txtSubjectBun1_11, txtSubjectSuu2_11, txtSubjectBun2_11, txtSubjectSuu3_11, txtSubjectBun3_11, linSubject1_11, linSubject2_11, linSubject3_11, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 20, 11)
            SetDetailPosition(txtSubjectSuu1_12, txtSubjectBun1_12, txtSubjectSuu2_12, txtSubjectBun2_12, txtSubjectSuu3_12, txtSubjectBun3_12, linSubject1_12, linSubject2_12, linSubject3_12, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 22, 12)
            SetDetailPosition(txtSubjectSuu1_13, txtSubjectBun1_13, txtSubjectSuu2_13, txtSubjectBun2_13, txtSubjectSuu3_13, txtSubjectBun3_13, linSubject1_13, linSubject2_13, linSubject3_13, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 24, 13)
            SetDetailPosition(txtSubjectSuu1_14, txtSubjectBun1_14, txtSubjectSuu2_14, txtSubjectBun2_14, txtSubjectSuu3_14, txtSubjectBun3_14, linSubject1_14, linSubject2_14, linSubject3_14, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 26, 14)
            SetDetailPosition(txtSubjectSuu1_15, txtSubjectBun1_15, txtSubjectSuu2_15, txtSubjectBun2_15, txtSubjectSuu3_15, txtSubjectBun3_15, linSubject1_15, linSubject2_15, linSubject3_15, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 28, 15)
            SetDetailPosition(txtSubjectSuu1_16, txtSubjectBun1_16, txtSubjectSuu2_16, txtSubjectBun2_16, txtSubjectSuu3_16, txtSubjectBun3_16, linSubject1_16, linSubject2_16, linSubject3_16, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 30, 16)
            SetDetailPosition(txtSubjectSuu1_17, txtSubjectBun1_17, txtSubjectSuu2_17, txtSubjectBun2_17, txtSubjectSuu3_17, txtSubjectBun3_17, linSubject1_17, linSubject2_17, linSubject3_17, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 32, 17)
            SetDetailPosition(txtSubjectSuu1_18, txtSubjectBun1_18, txtSubjectSuu2_18, txtSubjectBun2_18, txtSubjectSuu3_18, txtSubjectBun3_18, linSubject1_18, linSubject2_18, linSubject3_18, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 34, 18)
            SetDetailPosition(txtSubjectSuu1_19, txtSubjectBun1_19, txtSubjectSuu2_19, txtSubjectBun2_19, txtSubjectSuu3_19, txtSubjectBun3_19, linSubject1_19, linSubject2_19, linSubject3_19, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 36, 19)
            SetDetailPosition(txtSubjectSuu1_20, txtSubjectBun1_20, txtSubjectSuu2_20, txtSubjectBun2_20, txtSubjectSuu3_20, txtSubjectBun3_20, linSubject1_20, linSubject2_20, linSubject3_20, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 38, 20)
            SetDetailPosition(txtSubjectSuu1_21, txtSubjectBun1_21, txtSubjectSuu2_21, txtSubjectBun2_21, txtSubjectSuu3_21, txtSubjectBun3_21, linSubject1_21, linSubject2_21, linSubject3_21, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 40, 21)
            SetDetailPosition(txtSubjectSuu1_22, txtSubjectBun1_22, txtSubjectSuu2_22, txtSubjectBun2_22, txtSubjectSuu3_22, txtSubjectBun3_22, linSubject1_22, linSubject2_22, linSubject3_22, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 42, 22)
            SetDetailPosition(txtSubjectSuu1_23, txtSubjectBun1_23, txtSubjectSuu2_23, txtSubjectBun2_23, txtSubjectSuu3_23, txtSubjectBun3_23, linSubject1_23, linSubject2_23, linSubject3_23, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 44, 23)
            SetDetailPosition(txtSubjectSuu1_24, txtSubjectBun1_24, txtSubjectSuu2_24, txtSubjectBun2_24, txtSubjectSuu3_24, txtSubjectBun3_24, linSubject1_24, linSubject2_24, linSubject3_24, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 46, 24)
            SetDetailPosition(txtSubjectSuu1_25, txtSubjectBun1_25, txtSubjectSuu2_25, txtSubjectBun2_25, txtSubjectSuu3_25, txtSubjectBun3_25, linSubject1_25, linSubject2_25, linSubject3_25, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 48, 25)
            SetDetailPosition(txtSubjectSuu1_26, txtSubjectBun1_26, txtSubjectSuu2_26, txtSubjectBun2_26, txtSubjectSuu3_26, txtSubjectBun3_26, linSubject1_26, linSubject2_26, linSubject3_26, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 50, 26)
            SetDetailPosition(txtSubjectSuu1_27, txtSubjectBun1_27, txtSubjectSuu2_27, txtSubjectBun2_27, txtSubjectSuu3_27, txtSubjectBun3_27, linSubject1_27, linSubject2_27, linSubject3_27, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 52, 27)
            SetDetailPosition(txtSubjectSuu1_28, txtSubjectBun1_28, txtSubjectSuu2_28, txtSubjectBun2_28, txtSubjectSuu3_28, txtSubjectBun3_28, linSubject1_28, linSubject2_28, linSubject3_28, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 54, 28)
            SetDetailPosition(txtSubjectSuu1_29, txtSubjectBun1_29, txtSubjectSuu2_29, txtSubjectBun2_29, txtSubjectSuu3_29, txtSubjectBun3_29, linSubject1_29, linSubject2_29, linSubject3_29, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 56, 29)
            SetDetailPosition(txtSubjectSuu1_30, txtSubjectBun1_30, txtSubjectSuu2_30, txtSubjectBun2_30, txtSubjectSuu3_30, txtSubjectBun3_30, linSubject1_30, linSubject2_30, linSubject3_30, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 58, 30)
            SetDetailPosition(txtSubjectSuu1_31, txtSubjectBun1_31, txtSubjectSuu2_31, txtSubjectBun2_31, txtSubjectSuu3_31, txtSubjectBun3_31, linSubject1_31, linSubject2_31, linSubject3_31, m_JisuuTukisiteiXInfo.dblTitleX + m_JisuuTukisiteiXInfo.dblTitleWidth + m_JisuuTukisiteiXInfo.dblStdWidth * 60, 31)

            '-- 割り振り部
            Select Case txtHeadTitle.Text
                Case "月"

                    ' txtBackColor fills the second row. In the month layout it starts at the
                    ' title column, and its width is dblWidth minus the month column's width.
                    txtBackColor.Left = m_JisuuTukisiteiXInfo.dblTitleX
                    txtBackColor.Width = m_JisuuTukisiteiXInfo.dblWidth - m_JisuuTukisiteiXInfo.dblMonthGakkiWidth
                    txtBackColor.Top = m_JisuuTukisiteiYInfo.dblDtRowHeight * 1
                    txtBackColor.Height = m_JisuuTukisiteiYInfo.dblDtRowHeight

                Case "学期"

                    ' In the term layout it starts 0.01 to the right of the month column's edge
                    ' and takes the full dblWidth, because the titles cover the month column here.
                    txtBackColor.Left = m_JisuuTukisiteiXInfo.dblMonthGakkiX + 0.01
                    txtBackColor.Width = m_JisuuTukisiteiXInfo.dblWidth
                    txtBackColor.Top = m_JisuuTukisiteiYInfo.dblDtRowHeight * 1
                    txtBackColor.Height = m_JisuuTukisiteiYInfo.dblDtRowHeight

            End Select

            Select Case txtHeadTitle.Text
                Case "月"

                    ' The rules under the first and second rows start after the month column in
                    ' the month layout, which leaves txtMonthGakki's three rows undivided. In the
                    ' term layout they start at the month column's left edge. In both cases they
                    ' end at dblMonthGakkiX + dblWidth.
                    linDetail1.X1 = m_JisuuTukisiteiXInfo.dblMonthGakkiX + m_JisuuTukisiteiXInfo.dblMonthGakkiWidth
                    linDetail1.X2 = m_JisuuTukisiteiXInfo.dblMonthGakkiX + m_JisuuTukisiteiXInfo.dblWidth
                    linDetail1.Y1 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 1
                    linDetail1.Y2 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 1

                    linDetail2.X1 = m_JisuuTukisiteiXInfo.dblMonthGakkiX + m_JisuuTukisiteiXInfo.dblMonthGakkiWidth
                    linDetail2.X2 = m_JisuuTukisiteiXInfo.dblMonthGakkiX + m_JisuuTukisiteiXInfo.dblWidth
                    linDetail2.Y1 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 2
                    linDetail2.Y2 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 2

                Case "学期"

                    linDetail1.X1 = m_JisuuTukisiteiXInfo.dblMonthGakkiX
                    linDetail1.X2 = m_JisuuTukisiteiXInfo.dblMonthGakkiX + m_JisuuTukisiteiXInfo.dblWidth
                    linDetail1.Y1 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 1
                    linDetail1.Y2 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 1

                    linDetail2.X1 = m_JisuuTukisiteiXInfo.dblMonthGakkiX
                    linDetail2.X2 = m_JisuuTukisiteiXInfo.dblMonthGakkiX + m_JisuuTukisiteiXInfo.dblWidth
                    linDetail2.Y1 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 2
                    linDetail2.Y2 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 2

            End Select

            ' The rule under the third row always spans the full width, because txtMonthGakki ends
            ' at that same row.
            linDetail3.X1 = m_JisuuTukisiteiXInfo.dblMonthGakkiX
            linDetail3.X2 = m_JisuuTukisiteiXInfo.dblMonthGakkiX + m_JisuuTukisiteiXInfo.dblWidth
            linDetail3.Y1 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 3
            linDetail3.Y2 = m_JisuuTukisiteiYInfo.dblDtRowHeight * 3

            ' SetDetailVisible is called for rows 1, 2 and 3 only after every column and rule has
            ' been positioned.
            SetDetailVisible(1)
            SetDetailVisible(2)
            SetDetailVisible(3)

            ' This test reads m_intCnt before the increment at the end of the handler. The heavier
            ' bottom rule and the height from fncDetailHeightControl apply when the count is 11,
            ' when it is 13 with m_intSemester zero, or when it is 14 with m_intSemester nonzero.
            ' For example, with semester 2 the counts 11 and 14 take this branch, but count 13
            ' does not.
            If m_intCnt = 11 OrElse (m_intCnt = 13 AndAlso m_intSemester = 0) OrElse (m_intCnt = 14 AndAlso m_intSemester <> 0) Then

                linDetail1.LineWeight = 1
                linDetail2.LineWeight = 1
                linDetail3.LineWeight = 3

                Detail.Height = m_JisuuTukisiteiYInfo.dblDtRowHeight * 3 + fncDetailHeightControl()

            Else

                ' Every other band gets a bottom rule of weight 2 and a height of three rows plus
                ' 0.008. At a row height of 0.2 that height is 0.608.
                linDetail1.LineWeight = 1
                linDetail2.LineWeight = 1
                linDetail3.LineWeight = 2

                Detail.Height = m_JisuuTukisiteiYInfo.dblDtRowHeight * 3 + 0.008

            End If

            ' When the first title reads 標準 and 書写有無 is True, the subject at 国語位置 and the subject
            ' after it are shown as one merged cell in the first and third rows. Controls are
            ' found by name, so both 国語位置 and 国語位置 + 1 must be suffixes of existing controls. The
            ' set positioned above runs from 1 to 31.
            If txtTitle1.Text = "標準" AndAlso 書写有無 = True Then

                txtTmpSuuTop = Detail.Controls("txtSubjectSuu1_" & 国語位置.ToString)
                txtTmpBunTop = Detail.Controls("txtSubjectBun1_" & 国語位置.ToString)
                txtTmpSuuBottom = Detail.Controls("txtSubjectSuu1_" & (国語位置 + 1).ToString)
                txtTmpBunBottom = Detail.Controls("txtSubjectBun1_" & (国語位置 + 1).ToString)

                ' The left box is moved 0.2 to the right and its neighbour is hidden, so a single
                ' value sits across both columns.
                txtTmpSuuTop.Left = txtTmpSuuTop.Left + 0.2
                txtTmpBunTop.Left = txtTmpBunTop.Left + 0.2
                txtTmpSuuBottom.Visible = False
                txtTmpBunBottom.Visible = False

                ' The same merge is applied to the boxes of the third row.
                txtTmpSuuTop = Detail.Controls("txtSubjectSuu3_" & 国語位置.ToString)
                txtTmpBunTop = Detail.Controls("txtSubjectBun3_" & 国語位置.ToString)
                txtTmpSuuBottom = Detail.Controls("txtSubjectSuu3_" & (国語位置 + 1).ToString)
                txtTmpBunBottom = Detail.Controls("txtSubjectBun3_" & (国語位置 + 1).ToString)

                txtTmpSuuTop.Left = txtTmpSuuTop.Left + 0.2
                txtTmpBunTop.Left = txtTmpBunTop.Left + 0.2
                txtTmpSuuBottom.Visible = False
                txtTmpBunBottom.Visible = False

                ' Only the rules of the column at 国語位置 change. linSubject2_ is stretched down to
                ' where linSubject3_ begins, and that column's linSubject1_ and linSubject3_ are
                ' hidden.
                linTmpTopLine = Detail.Controls("linSubject1_" & 国語位置.ToString)
                linTmpNextTopLine = Detail.Controls("linSubject2_" & 国語位置.ToString)
                linTmpBottomLine = Detail.Controls("linSubject3_" & 国語位置.ToString)

                linTmpNextTopLine.Y2 = linTmpBottomLine.Y1
                linTmpTopLine.Visible = False
                linTmpBottomLine.Visible = False

            End If
            ' The counter is only raised when the layout above finishes without an exception, so a
            ' failed band does not advance the count that the weight and height test relies on.
            m_intCnt = m_intCnt + 1

        Catch ex As Exception

            Throw ex

        End Try


    End Sub

#End Region

End Class
