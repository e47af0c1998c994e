' Builds and places the report controls for the layout where each subject is a column and one
' month is printed per band. It keeps one LIST_PR_DATA per subject, keyed by SeqNo2, along with
' solid column rules, dotted sub-column rules, a pool of hidden dotted underlines and one bottom
' rule. The constructor creates every control once at zero height. Print is then called once per
' month: it hides the previous content, fills each subject's records and stretches the lines to
' the band height it stores on that month's REP_MONTH. ClearData releases all of these controls.
Imports RPT = GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 縦分割時に、科目をKey とした、印字レコードを取得するディクショナリー
''' </summary>
Public Class DIC_PR_月縦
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
    ''' i becomes the row capacity: the largest GetMaxLines over the months plus one, taken across
    ''' all subjects, and never below 3. It sizes each subject's records and the underline pool; for
    ''' example, maxima of 1, 4 and 2 give i = 5.
    ''' </summary>
    Public Sub New(ByVal l As GrapeCity.ActiveReports.SectionReportModel.ControlCollection, ByVal lstKamoku As LIST_REP_KAMOKU, ByVal lstMonth As List(Of Integer), ByVal blnDotoku As Boolean, ByVal blnCOlor As Boolean)
        Dim i As Integer = 0
        Dim lngLine As Integer
        For Each wKm As REP_KAMOKU In lstKamoku
            lngLine = CInt(wKm.GetMaxLines(lstMonth) + 1)
            If lngLine > i Then
                i = lngLine
            End If
        Next
        '//最低3行
        If i < 3 Then
            i = 3
        End If
        '//レコードディクショナリーの作成
        Dim dat As LIST_PR_DATA
        For Each wKm As REP_KAMOKU In lstKamoku
            ' A second subject with the same SeqNo2 makes Add throw, because Dictionary rejects
            ' duplicate keys.
            dat = New LIST_PR_DATA(l, wKm.SeqNo2, blnDotoku, blnCOlor, i, wKm.PrintX)
            Me.Add(wKm.SeqNo2, dat)
        Next
        '//縦罫線リストの作成
        Dim arrX As New List(Of Single)
        arrX.Add(0)
        For Each rx As REP_KAMOKU In lstKamoku
            arrX.Add(rx.PrintX)
        Next
        arrX.Add(lstKamoku.PrintX2)
        arrX.Add(lstKamoku.PrintX3)
        arrX.Add(lstKamoku.PrintX4)
        Dim line As GrapeCity.ActiveReports.SectionReportModel.Line
        For intIDX As Integer = 0 To arrX.Count - 1
            ' Each line starts with Y1 and Y2 at 0, and Print sets its lower end once the band
            ' height is known.
            line = CreateLine(l, arrX(intIDX), 0, arrX(intIDX), 0, RPT.LineStyle.Solid)
            Me._LineV.Add(line)
        Next

        Dim intOfs As Integer = 1
        ' When the first subject has SeqNo1 = 0, its column gets no dotted sub-rules, and the
        ' underlines start at the second subject's X.
        If lstKamoku(0).SeqNo1 = 0 Then
            intOfs = 2
        End If

        Dim LineD As GrapeCity.ActiveReports.SectionReportModel.Line
        Dim LineN As GrapeCity.ActiveReports.SectionReportModel.Line
        ' Count - 4 stops at the last subject, so the three trailing positions never get dotted
        ' rules. With three subjects and intOfs 1, indexes 1 to 3 are used; with intOfs 2, only
        ' indexes 2 and 3.
        For intIDX As Integer = intOfs To arrX.Count - 4
            LineD = CreateLine(l, arrX(intIDX) + P_DotokuWidth, 0, arrX(intIDX) + P_DotokuWidth, 0, RPT.LineStyle.Dot)
            LineN = CreateLine(l, arrX(intIDX) + P_DotokuWidth + P_TangenWidth, 0, arrX(intIDX) + P_DotokuWidth + P_TangenWidth, 0, RPT.LineStyle.Dot)
            Me._LineD.Add(LineD)
            Me._LineN.Add(LineN)
        Next
        Dim LineT As GrapeCity.ActiveReports.SectionReportModel.Line
        '//科目名の下線用
        For intIDX As Integer = 1 To i
            LineT = CreateLine(l, arrX(intOfs), 0, lstKamoku.PrintX2, 0, RPT.LineStyle.Dot)
            LineT.Visible = False
            Me._LineT.Add(LineT)
        Next
        '//横方向線の作成
        Me._LineH = CreateLine(l, 0, 0, lstKamoku.PrintX4, 0, RPT.LineStyle.Solid)
    End Sub

#End Region

#Region "データ消去"
    '********************************************************************************
    '**     機能：当クラスのデータを消去する
    '** 　戻値：なし
    '********************************************************************************
    Public Sub ClearData()
        ' After this, _LineH is Nothing, so calling Print on this instance would fail when it sets
        ' the bottom rule.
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
    ''' Hides one subject's records and every pooled underline. Print calls this for each subject,
    ''' so the underlines are reset before Print shows the ones it needs.
    ''' </summary>
    Public Sub Unvisible(ByVal intSeqNo As Integer)
        Dim dat As LIST_PR_DATA = Me.Item(intSeqNo)
        dat.Unvisible()
        For Each l As GrapeCity.ActiveReports.SectionReportModel.Line In Me._LineT
            l.Visible = False
        Next
    End Sub

#End Region

#Region "印字"
    '************************************************************************************
    '**     機能：当クラスの印字処理を行う
    '**   引数：ByVal prnMonth ：印字位置クラス
    '**         ByVal intMonth ：印字月
    '**         ByVal lstKamoku：科目リスト
    '**         ByVal hd       ：項目
    '** 　戻値：次の印刷開始位置（縦方向）
    '************************************************************************************
    Public Function Print(ByVal prnMonth As DIC_REP_MONTH, ByVal intMonth As Integer, ByVal lstKamoku As LIST_REP_KAMOKU, ByVal hd As GrapeCity.ActiveReports.SectionReportModel.TextBox) As Single
        ' Two-digit months stay half-width, while single digits are made full-width by StrConv, so
        ' 4 becomes ４, followed by a line break and 月.
        If intMonth >= 10 Then
            hd.Text = intMonth.ToString & vbCrLf & "月"
        Else
            hd.Text = StrConv(intMonth.ToString, VbStrConv.Wide) & vbCrLf & "月"
        End If
        Dim intLineMax As Integer = lstKamoku.GetMaxLines(intMonth)
        Dim dat As REP_MONTH = prnMonth.Item(intMonth)
        ' PrintH is stored on the shared REP_MONTH, so 5 lines give 5 times P_LineHeight.
        ' A count below 3 is raised to the 3-line minimum reserved by the constructor.
        dat.PrintH = P_LineHeight * Math.Max(intLineMax, 3)
        Dim YotNum As WK_YOTEI
        For Each rk As REP_KAMOKU In lstKamoku
            Me.Unvisible(rk.SeqNo2)
            Dim DIC As LIST_PR_DATA = Me.Item(rk.SeqNo2)
            ' Subjects with SeqNo1 = 0 print only the month's WK_YOTEI entry and stay hidden if
            ' the month has none. Other subjects print their own records for the month, given
            ' intLineMax and the band height.
            If rk.SeqNo1 = 0 Then
                If rk.YOTEI.ContainsKey(intMonth) Then
                    YotNum = rk.YOTEI(intMonth)
                    DIC.Print(YotNum, dat.PrintH)
                End If
            Else
                DIC.Print(rk, intMonth, intLineMax, dat.PrintH)
            End If
        Next

        For Each l As GrapeCity.ActiveReports.SectionReportModel.Line In Me._LineV
            l.Y2 = dat.PrintH
        Next
        ' When P_合計出力 is set, these dotted rules end one line height above the bottom of the band.
        For Each l As GrapeCity.ActiveReports.SectionReportModel.Line In Me._LineD
            l.Y2 = dat.PrintH
            If P_合計出力 Then
                l.Y2 -= P_LineHeight
            End If
        Next
        For Each l As GrapeCity.ActiveReports.SectionReportModel.Line In Me._LineN
            l.Y2 = dat.PrintH
        Next
        ' Shows intLineMax - 1 underlines, one at each row boundary. For example, intLineMax 4
        ' places them at 1, 2 and 3 line heights; the others stay hidden from Unvisible.
        Dim Y As Single = P_LineHeight
        For i As Integer = 0 To intLineMax - 2
            Me._LineT(i).Visible = True
            Me._LineT(i).Y1 = Y
            Me._LineT(i).Y2 = Y
            Y += P_LineHeight
        Next
        Me._LineH.Y1 = dat.PrintH
        Me._LineH.Y2 = dat.PrintH
        ' Returns the band bottom plus a 0.004 offset as the caller's next vertical start
        ' position.
        Return CSng(dat.PrintH + 0.004)
    End Function

#End Region

End Class
