''' <summary>
''' 前週の参照: 週案の作成の横に、前の週 (月曜 P_MONDAY の週、月曜から日曜) の予定か実施 (P_YJ) の週案を、読むだけで出す窓。
''' 行事の行 (行事予定)、朝の時間と 1～7 時限 (コマの科目と文)、メモ (週のメモ)。ShowWeek で出し直す。
''' </summary>
Public Class F_SyuuanHistory
    Inherits ComControl.ComHimaSubForm

    Public Property P_CL As ComClass.CL
    Public Property P_TCN As ComTeacher.TCN
    Public Property P_MONDAY As Date
    ''' <summary>0:予定 1:実施</summary>
    Public Property P_YJ As Integer

    Private ReadOnly grdHistory As New DataGridView With {.Name = "grdHistory", .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False,
                                                          .Location = New Point(4, 38), .Size = New Size(792, 600), .Font = New Font("ＭＳ ゴシック", 9.0!),
                                                          .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .BackgroundColor = Color.White,
                                                          .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells}

    Public Sub New()
        Me.ClientSize = New Size(800, 642)
        Me.StartPosition = FormStartPosition.Manual
        Me.ShowInTaskbar = False
        grdHistory.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        grdHistory.Columns.Add("colTime", "")
        ' The time column gets FillWeight 40 against the default 100 of each day column, so with
        ' Fill sizing it is the narrow column.
        grdHistory.Columns(0).FillWeight = 40
        For i As Integer = 0 To 6
            grdHistory.Columns.Add("colDay" & i.ToString, "")
        Next
        Me.Controls.Add(grdHistory)
    End Sub

    ''' <summary>P_MONDAY の週を出す。</summary>
    Public Sub ShowWeek()
        Dim monday As String = P_MONDAY.ToString("yyyyMMdd")
        Me.TitleString = "前週の参照 (" & P_MONDAY.ToString("M/d") & "の週の" & If(P_YJ = 0, "予定", "実施") & ")"
        Me.Text = Me.TitleString
        ' Seven dates from P_MONDAY onward, Monday to Sunday only if P_MONDAY is a Monday; the
        ' ja-JP culture below gives Japanese day names whatever the machine culture is.
        Dim days As Date() = Enumerable.Range(0, 7).Select(Function(i) P_MONDAY.AddDays(i)).ToArray()
        For i As Integer = 0 To 6
            grdHistory.Columns(i + 1).HeaderText = days(i).ToString("M/d (ddd)", New Globalization.CultureInfo("ja-JP"))
        Next
        Dim subjects As List(Of ComClass.JD_MSUBJECT) = P_CL.L_JD_MSUBJECT.FindAllByNen(ComShare.GL.G_Nen)
        Dim koma As Func(Of Date, Integer, String) =
            Function(d, t)
                Dim s As ComClass.JD_SYUUAN = P_CL.L_JD_SYUUAN.FindData(P_YJ, d.ToString("yyyyMMdd"), t)
                ' Each module's SubjectSeqNo is matched against the converted number of the year's
                ' subjects; a module with no matching subject yields Nothing.
                Dim names = s.Modules.Select(Function(m) subjects.Where(Function(x) ComShare.clsUtil.科目連番変換(x.SubjectCd, x.SubjectSeqNo, x.BaseFlg) = m.SubjectSeqNo).
                                                                  Select(Function(x) x.SubjectNm).FirstOrDefault())
                ' Unmatched names are dropped, the cell comment is appended and empty entries are
                ' removed, so names {"国語", Nothing} with comment "" give just "国語".
                Return String.Join(vbCrLf, names.Where(Function(n) n IsNot Nothing).Concat({s.Comment}).Where(Function(n) n <> ""))
            End Function
        ' The first plan supplies the row labels; with no plans an empty TC_PLANS is used.
        Dim plans As ComTeacher.TC_PLANS = If(P_TCN.L_TC_PLANS.LIST.Count > 0, P_TCN.L_TC_PLANS.LIST(0), New ComTeacher.TC_PLANS)
        grdHistory.Rows.Clear()
        ' First row: the plan's event label, then each day's event from the global schedule.
        grdHistory.Rows.Add({plans.GyoujiNm}.Concat(days.Select(Function(d) ComDB.DBGlobal.G_TC.L_TC_YOTEI.FindData(d.ToString("yyyyMMdd")).Yotei)).ToArray())
        ' t = 0 is the morning row labelled by AsaKatudouNm and t = 1 to 7 are periods labelled by
        ' number; with the event and memo rows the grid has ten rows.
        For t As Integer = 0 To 7
            grdHistory.Rows.Add({If(t = 0, plans.AsaKatudouNm, t.ToString)}.Concat(days.Select(Function(d) koma(d, t))).ToArray())
        Next
        Dim save As ComClass.JD_SYUUAN_SAVE = P_CL.L_JD_SYUUAN_SAVE.FindData(monday)
        ' Only two values are given, so the week memo lands in the Monday column and the other
        ' days stay blank; P_YJ picks the plan memo or the done memo.
        grdHistory.Rows.Add(plans.Memo, If(P_YJ = 0, save.YMemo, save.JMemo))
    End Sub

    ''' <summary>閉じても隠すだけ (週案の作成がまた出す)。</summary>
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        ' Only a user close becomes a hide; closing for other reasons goes through normally.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
        MyBase.OnFormClosing(e)
    End Sub

End Class
