' Builds and places the report controls for the layout where each month is a column and one
' subject is printed per band. It keeps one LIST_PR_DATA per month at that month's PrintX, along
' with solid column rules, dotted sub-column rules, a pool of hidden dotted underlines and a
' bottom rule. The constructor creates all controls at zero height. Print is called once per
' subject to fill each shown month and resize the lines to the subject's PrintH. Months with DAYS
' = 0 are left out of printing and out of the column rules unless C_授業日数ゼロ月 is set, and ClearData
' releases everything.
Imports RPT = GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 横分割時に、月をKey とした、印字レコードを取得するディクショナリー
''' </summary>
Public Class DIC_PR_月横
    Inherits Dictionary(Of Integer, LIST_PR_DATA)
#Region "変数定義"
    '-----------------------------------------------------------------------------
    ' 変数定義
    '-----------------------------------------------------------------------------
    Private _LineV As New List(Of GrapeCity.ActiveReports.SectionReportModel.Line)
    Private _LineH As GrapeCity.ActiveReports.SectionReportModel.Line                    '//横方向線
    Private _LineD As New List(Of GrapeCity.ActiveReports.SectionReportModel.Line)
    Private _LineN As New List(Of GrapeCity.ActiveReports.SectionReportModel.Line)
    Private _LineT As New List(Of GrapeCity.ActiveReports.SectionReportModel.Line)
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' Row capacity i is the largest lstKamoku.GetMaxLines over the months plus one, plus one more
    ''' when P_合計出力 is set, and at least 3. For example, a maximum of 4 with totals enabled gives i
    ''' = 6.
    ''' </summary>
    Public Sub New(ByVal l As GrapeCity.ActiveReports.SectionReportModel.ControlCollection, ByVal prnMonth As DIC_REP_MONTH, ByVal lstKamoku As LIST_REP_KAMOKU, ByVal lstMonth As List(Of Integer), ByVal blnDotoku As Boolean, ByVal blnCOlor As Boolean)
        Dim i As Integer = 0
        Dim lngLine As Integer
        For Each intMonth As Integer In lstMonth
            lngLine = lstKamoku.GetMaxLines(intMonth) + 1
            If lngLine > i Then
                i = lngLine
            End If
        Next
        If P_合計出力 Then
            i += 1
        End If
        '//最低3行
        If i < 3 Then
            i = 3
        End If

        '//レコードディクショナリーの作成
        Dim dat As LIST_PR_DATA
        Dim rmMonth As REP_MONTH
        ' Records are created for every month in lstMonth, including months whose column rule is
        ' skipped below.
        For Each intMonth As Integer In lstMonth
            rmMonth = prnMonth(intMonth)
            dat = New LIST_PR_DATA(l, blnDotoku, blnCOlor, i, rmMonth.PrintX)
            Me.Add(intMonth, dat)
        Next
        '//縦罫線リストの作成
        Dim arrX As New List(Of Single)
        arrX.Add(0)
        Dim rep As REP_MONTH
        For Each intMonth As Integer In lstMonth
            rep = prnMonth(intMonth)
            ' A zero-day month gets no column rule unless C_授業日数ゼロ月 is set, so arrX can hold fewer
            ' than lstMonth.Count plus four entries.
            If C_授業日数ゼロ月 OrElse rep.DAYS <> 0 Then
                arrX.Add(rep.PrintX)
            End If
        Next
        arrX.Add(prnMonth.PrintX2)
        arrX.Add(prnMonth.PrintX3)
        arrX.Add(prnMonth.PrintX4)
        Dim line As GrapeCity.ActiveReports.SectionReportModel.Line

        For intIDX As Integer = 0 To arrX.Count - 1
            line = CreateLine(l, arrX(intIDX), 0, arrX(intIDX), 0, RPT.LineStyle.Solid)
            Me._LineV.Add(line)
        Next

        Dim LineD As GrapeCity.ActiveReports.SectionReportModel.Line
        Dim LineN As GrapeCity.ActiveReports.SectionReportModel.Line
        ' Indexes 1 to Count - 4 cover only the month columns. Each shown month gets one dotted
        ' rule at P_DotokuWidth and one at P_DotokuWidth + P_TangenWidth from its left edge.
        For intIDX As Integer = 1 To arrX.Count - 4
            LineD = CreateLine(l, arrX(intIDX) + P_DotokuWidth, 0, arrX(intIDX) + P_DotokuWidth, 0, RPT.LineStyle.Dot)
            LineN = CreateLine(l, arrX(intIDX) + P_DotokuWidth + P_TangenWidth, 0, arrX(intIDX) + P_DotokuWidth + P_TangenWidth, 0, RPT.LineStyle.Dot)
            Me._LineD.Add(LineD)
            Me._LineN.Add(LineN)
        Next
        Dim LineT As GrapeCity.ActiveReports.SectionReportModel.Line
        '//科目名の下線用
        For intIDX As Integer = 1 To i
            ' The underline pool spans PrintX1 to PrintX2, holds i lines, and starts hidden.
            LineT = CreateLine(l, prnMonth.PrintX1, 0, prnMonth.PrintX2, 0, RPT.LineStyle.Dot)
            LineT.Visible = False
            Me._LineT.Add(LineT)
        Next
        '//横方向線の作成
        Me._LineH = CreateLine(l, 0, 0, prnMonth.PrintX4, 0, RPT.LineStyle.Solid)
    End Sub

#End Region

#Region "データ消去"
    '********************************************************************************
    '**     機能：当クラスのデータを消去する
    '** 　戻値：なし
    '********************************************************************************
    Public Sub ClearData()
        Me._LineH = Nothing                     '//横方向線
        Me._LineD.Clear()                       '//縦方向線
        Me._LineN.Clear()                       '//縦方向線
        Me._LineT.Clear()                       '//縦方向線
        Me._LineV.Clear()                       '//縦方向線

        Dim dat As LIST_PR_DATA
        For Each intKey As Integer In Me.Keys
            dat = Me.Item(intKey)
            For Each d As PR_DATA In dat
                d.TangenNm = Nothing
                d.Dotoku = Nothing
                d.Jisuu = Nothing
                d.Bunrui = Nothing
            Next
            dat.Clear()
        Next
        MyBase.Clear()
    End Sub

#End Region

#Region "見える/見えない"
    ''' <summary>
    ''' Hides the month's records and every pooled underline. Item throws for a month that was not
    ''' in lstMonth when the object was constructed.
    ''' </summary>
    Public Sub Unvisible(ByVal intMonth As Integer)
        Dim dat As LIST_PR_DATA = Me.Item(intMonth)
        dat.Unvisible()
        For Each l As GrapeCity.ActiveReports.SectionReportModel.Line In Me._LineT
            l.Visible = False
        Next
    End Sub

#End Region

#Region "印字"
    '************************************************************************************
    '**     機能：当クラスの印字処理を行う
    '**   引数：ByVal DAT     ：科目クラス
    '**         ByVal prnMonth：印字位置クラス
    '**         ByVal lstMonth：印字月リスト
    '**         ByVal hd       ：項目
    '** 　戻値：次の印刷開始位置（縦方向）
    '************************************************************************************
    Public Function Print(ByVal DAT As REP_KAMOKU, ByVal prnMonth As DIC_REP_MONTH, ByVal lstMonth As List(Of Integer), ByVal hd As GrapeCity.ActiveReports.SectionReportModel.TextBox) As Single
        hd.Text = TateString(DAT.KamokuNm)
        Dim intLineMax As Integer = CInt(DAT.GetMaxLines(lstMonth))
        Dim rmMonth As REP_MONTH
        Dim YotNum As WK_YOTEI
        For Each intMonth As Integer In lstMonth
            rmMonth = prnMonth.Item(intMonth)
            ' Skipped months are neither hidden nor refilled here, so they keep whatever state
            ' they already had.
            If C_授業日数ゼロ月 OrElse rmMonth.DAYS <> 0 Then
                Me.Unvisible(intMonth)
                Dim lstData As LIST_PR_DATA = Me.Item(intMonth)
                ' Subjects with SeqNo1 = 0 print only the month's WK_YOTEI entry, if one exists,
                ' using DAT.PrintH. Other subjects print their own records for the month using the
                ' subject-wide line count.
                If DAT.SeqNo1 = 0 Then
                    If DAT.YOTEI.ContainsKey(intMonth) Then
                        YotNum = DAT.YOTEI(intMonth)
                        lstData.Print(YotNum, DAT.PrintH)
                    End If
                Else
                    lstData.Print(DAT, intMonth, intLineMax)
                End If
            End If
        Next

        ' The minimum and the totals row do not combine: 2 becomes 3 even when P_合計出力 is set,
        ' while 5 with P_合計出力 becomes 6. This value only decides how many underlines are shown.
        If intLineMax < 3 Then
            intLineMax = 3
        ElseIf P_合計出力 Then
            intLineMax += 1
        End If

        For Each vl As GrapeCity.ActiveReports.SectionReportModel.Line In Me._LineV
            vl.Y2 = DAT.PrintH
        Next

        ' Count - 2 is the rule at PrintX3, because the last three entries are PrintX2, PrintX3
        ' and PrintX4. For SeqNo1 = 0 that rule is hidden, and the dotted rules keep their
        ' previous height.
        If DAT.SeqNo1 = 0 Then
            Me._LineV(Me._LineV.Count - 2).Visible = False
        Else
            Me._LineV(Me._LineV.Count - 2).Visible = True
            For Each dt As GrapeCity.ActiveReports.SectionReportModel.Line In Me._LineD
                dt.Y2 = DAT.PrintH
                If P_合計出力 Then
                    dt.Y2 -= P_LineHeight
                End If
            Next
            For Each tn As GrapeCity.ActiveReports.SectionReportModel.Line In Me._LineN
                tn.Y2 = DAT.PrintH
            Next
        End If
        ' Underlines appear only for subjects with SeqNo1 <> 0, with intLineMax - 1 of them at
        ' successive line heights. For example, 6 gives five lines from 1 to 5 line heights.
        If DAT.SeqNo1 <> 0 Then
            Dim Y As Single = P_LineHeight
            For i As Integer = 0 To intLineMax - 2
                Me._LineT(i).Visible = True
                Me._LineT(i).Y1 = Y
                Me._LineT(i).Y2 = Y
                Y += P_LineHeight
            Next
        End If

        Me._LineH.Y1 = DAT.PrintH
        Me._LineH.Y2 = DAT.PrintH

        ' Returns the band bottom plus a 0.004 offset as the caller's next vertical start
        ' position.
        Return CSng(DAT.PrintH + 0.004)
    End Function

#End Region

End Class
