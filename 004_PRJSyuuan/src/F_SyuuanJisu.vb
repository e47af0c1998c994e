''' <summary>
''' 時数の表示 (週案の作成の横に開いたままにする): 学年の科目ごとの、今週・学期・年間 (今週まで) の予定か実施の時数と、
''' 年間の標準時数・残り。時数はコマの分数の合計を標準1時数の分数で割ったもの。
''' 週案の作成が ChgF_SyuuanJisu から、科目 (SetKamoku)・週と予定/実施 (P_WEEK, P_YJ)・計算 (Calculate) を渡す。
''' </summary>
Public Class F_SyuuanJisu
    Inherits ComControl.ComHimaSubForm

    Public Property P_CL As ComClass.CL
    Public Property P_TCN As ComTeacher.TCN
    Public Property P_WEEK As ComTeacher.TC_PERIOD_WEEK
    ''' <summary>0:予定 1:実施</summary>
    Public Property P_YJ As Integer

    Private ReadOnly grdJisu As New DataGridView With {.Name = "grdJisu", .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False,
                                                       .Location = New Point(4, 38), .Size = New Size(452, 500), .Font = New Font("ＭＳ ゴシック", 10.0!),
                                                       .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .BackgroundColor = Color.White}
    ''' <summary>
    ''' Row r of grdJisu shows _Subjects(r), so SetKamoku must run before Calculate and again
    ''' whenever the subjects change.
    ''' </summary>
    Private _Subjects As New List(Of ComClass.JD_MSUBJECT)

    Public Sub New()
        Me.ClientSize = New Size(460, 542)
        Me.StartPosition = FormStartPosition.Manual
        Me.ShowInTaskbar = False
        For Each h As String In {"科目", "今週", "学期", "年間", "標準時数", "残り"}
            grdJisu.Columns.Add(h, h)
        Next
        grdJisu.Columns(0).FillWeight = 180
        Me.Controls.Add(grdJisu)
    End Sub

    ''' <summary>学年 (G_Nen) の科目 (子科目も、計の行を除く) を並べる。</summary>
    Public Sub SetKamoku()
        ' Rows with KeiHyojiFlg 1 are left out.
        _Subjects = P_CL.L_JD_MSUBJECT.FindAllByNen(ComShare.GL.G_Nen).FindAll(Function(s) s.KeiHyojiFlg <> 1)
        grdJisu.Rows.Clear()
        For Each s As ComClass.JD_MSUBJECT In _Subjects
            ' Child subjects (ParentSeqNo not 0) are indented by a full-width space.
            grdJisu.Rows.Add(If(s.ParentSeqNo = 0, "", "　") & s.SubjectNm)
        Next
    End Sub

    ''' <summary>P_WEEK の週まで、P_YJ の時数を計算して出す。</summary>
    Public Sub Calculate()
        Me.TitleString = "時数の表示 (" & If(P_YJ = 0, "予定", "実施") & ")"
        Me.Text = Me.TitleString
        ' With no week the title still changes but the numbers stay as they were.
        If P_WEEK Is Nothing Then Return
        Dim weeks As List(Of ComTeacher.TC_PERIOD_WEEK) = P_TCN.L_TC_PERIOD_WEEK.LIST
        ' The term starts at the earliest WeekF of the weeks in the same term; yyyyMMdd strings
        ' compare in date order, and with no such week the current week's start is used.
        Dim gakiF As String = weeks.Where(Function(w) w.Gaki = P_WEEK.Gaki).Select(Function(w) w.WeekF).DefaultIfEmpty(P_WEEK.WeekF).Min()
        ' The year starts at the earliest WeekF of all weeks.
        Dim nenF As String = weeks.Select(Function(w) w.WeekF).DefaultIfEmpty(P_WEEK.WeekF).Min()
        Dim minutes As Decimal = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.週案時数表().標準１時数の分数
        For r As Integer = 0 To _Subjects.Count - 1
            Dim s As ComClass.JD_MSUBJECT = _Subjects(r)
            Dim seq As Integer = ComShare.clsUtil.科目連番変換(s.SubjectCd, s.SubjectSeqNo, s.BaseFlg)
            ' Minutes from the start date to the end of the current week, divided by the minutes
            ' of one hour and rounded to one decimal: 100 minutes at 45 gives 2.2.
            Dim hours As Func(Of String, Decimal) = Function(f) Math.Round(P_CL.L_JD_SYUUAN.GetJisuu(P_CL, P_YJ, seq, f, P_WEEK.WeekT) / minutes, 1)
            Dim year As Decimal = hours(nenF)
            Dim standard As Decimal = P_CL.L_JD_JISUU.GetNenkanJisuu(s.Nen, seq)
            ' Cell 0 keeps the name; remaining is standard minus the year, e.g. 35 - 12.5 = 22.5,
            ' and it goes negative once the year passes the standard.
            grdJisu.Rows(r).SetValues(grdJisu.Rows(r).Cells(0).Value, hours(P_WEEK.WeekF), hours(gakiF), year, standard, standard - year)
        Next
    End Sub

    ''' <summary>閉じても隠すだけ (週案の作成がまた出す)。</summary>
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
        MyBase.OnFormClosing(e)
    End Sub

End Class
