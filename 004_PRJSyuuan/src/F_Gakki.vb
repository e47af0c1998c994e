Imports ComDB.DBGlobal
Imports ComShare.GL

''' <summary>
''' 学期・教科書の設定。学期制と各学期の初日・最終日 (と、そこから数える週)、学年・教科ごとの
''' 教科書 (準拠) を決め、閉じるときに保存する。
''' </summary>
Public Class F_Gakki

    ''' <summary>
    ''' The mode decides closing: 全校初期設定 closes without saving and shows the setup step. The other
    ''' modes save on close.
    ''' </summary>
    Public Enum Enum起動モード
        メニューから
        週案から
        全校
        全校メニューから
        全校初期設定
    End Enum

    Public Property 起動モード As Enum起動モード
    ''' <summary>固定マスタの教科書</summary>
    Public Property P_FX As ComTangen.FX

    ''' <summary>教科コード → その教科の教科書のコンボ</summary>
    Private ReadOnly _Kyokasho As New Dictionary(Of Integer, ComboBox)
    ''' <summary>
    ''' This is the grade whose textbooks the combos show. It starts at 1, matching cmbNen's first
    ''' selection.
    ''' </summary>
    Private _Nen As Integer = 1

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "初期処理"
    ''' <summary>
    ''' While _LoadFlag is set, Period_Changed and cmbNen_SelectedIndexChanged ignore the events
    ''' fired by filling the controls.
    ''' </summary>
    Protected Overrides Sub ModuleInitialize()
        _LoadFlag = True
        Dim prd As ComTeacher.TC_PERIOD = C_TCN.L_TC_PERIOD.LIST(0)
        ' Gakisei 2 means two terms. Any other value shows three terms.
        rdbGaki2.Checked = (prd.Gakisei = 2)
        rdbGaki3.Checked = (prd.Gakisei <> 2)
        Dim dates As String() = {prd.Period1F, prd.Period1T, prd.Period2F, prd.Period2T, prd.Period3F, prd.Period3T}
        Dim pickers As DateTimePicker() = Pickers_()
        For i As Integer = 0 To 5
            ' An empty stored date leaves its picker at its current value.
            If Not String.IsNullOrEmpty(dates(i)) Then pickers(i).Value = ComShare.clsUtil.StringToDate(dates(i), "yyyyMMdd")
        Next

        ' 教科書のある教科ごとに、教科名と発行者のコンボを並べる
        Dim y As Integer = 90
        ' There is one row per distinct subject code in the fixed textbooks. Each row is 36 pixels
        ' below the last, starting at y = 90.
        For Each cd As Integer In P_FX.L_FX_KYOKASHO.Select(Function(k) k.SubjectCd).Distinct()
            Dim sbj As ComSys.SY_SUBJECT = G_SY.L_SY_SUBJECT.Find(Function(s) s.SubjectCd = cd)
            Dim cmb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(200, y), .Width = 220, .Font = New Font("メイリオ", 10.0!)}
            ' Item 0 means no textbook. SaveKyokasho stores -1 for it, and ShowKyokasho falls back
            ' to it.
            cmb.Items.Add("(なし)")
            cmb.Items.AddRange(P_FX.L_FX_KYOKASHO.Where(Function(k) k.SubjectCd = cd).ToArray())
            ' A subject code missing from G_SY shows as the number itself.
            pnlKyokasho.Controls.Add(New Label With {.Text = If(sbj Is Nothing, cd.ToString(), sbj.SubjectNm), .Location = New Point(24, y + 4), .Width = 170, .Font = New Font("メイリオ", 10.0!)})
            pnlKyokasho.Controls.Add(cmb)
            _Kyokasho(cd) = cmb
            y += 36
        Next
        For i As Integer = 1 To 6
            cmbNen.AddNen(i)
        Next
        ' The grade is selected after the six grades are added. _LoadFlag keeps this from
        ' triggering a save.
        cmbNen.SelectedValue = _Nen
        ShowKyokasho()
        ShowGakisei()
        ' In the setup mode the step banner gets SaveGakki as its action.
        If 起動モード = Enum起動モード.全校初期設定 Then ShowSetupStep(My.Resources.G_週案STEP_1, False, AddressOf SaveGakki)
        _LoadFlag = False
    End Sub
#End Region

    ''' <summary>
    ''' The order From1, To1, From2, To2, From3, To3 matches the dates array in ModuleInitialize and
    ''' the pairs checked by CheckPeriod.
    ''' </summary>
    Private Function Pickers_() As DateTimePicker()
        Return {dtpFrom1, dtpTo1, dtpFrom2, dtpTo2, dtpFrom3, dtpTo3}
    End Function

    ''' <summary>画面の学期 (保存前)</summary>
    Private Function GetPeriod() As ComTeacher.TC_PERIOD
        Dim prd As ComTeacher.TC_PERIOD = C_TCN.L_TC_PERIOD.LIST(0)
        ' The three-term choice is written as Gakisei 1. Two terms blank out period 3. JidoSyuuan
        ' and KanryoFlg are kept from the stored period.
        Dim d As String() = Pickers_().Select(Function(p) p.Value.ToString("yyyyMMdd")).ToArray()
        Return New ComTeacher.TC_PERIOD With {.TeacherId = clsGlobal.G_TeacherId, .Nendo = clsGlobal.G_Nendo, .Gakisei = If(rdbGaki2.Checked, 2, 1),
            .Period1F = d(0), .Period1T = d(1), .Period2F = d(2), .Period2T = d(3),
            .Period3F = If(rdbGaki2.Checked, String.Empty, d(4)), .Period3T = If(rdbGaki2.Checked, String.Empty, d(5)),
            .JidoSyuuan = prd.JidoSyuuan, .KanryoFlg = prd.KanryoFlg}
    End Function

    ''' <summary>学期制に合わせた見出しと、学期ごとの週の数</summary>
    Private Sub ShowGakisei()
        Dim two As Boolean = rdbGaki2.Checked
        lblGaki1.Text = If(two, "前期", "1学期")
        lblGaki2.Text = If(two, "後期", "2学期")
        lblGaki3.Text = If(two, String.Empty, "3学期")
        dtpFrom3.Enabled = Not two
        dtpTo3.Enabled = Not two
        ' Dates out of order show no week count instead of building weeks from them.
        If Not CheckPeriod() Then
            lblWeeks.Text = String.Empty
            Return
        End If
        Dim weeks As New ComTeacher.LIST_TC_PERIOD_WEEK
        weeks.SetWeeks(GetPeriod())
        ' Weeks are grouped by term, giving a line such as "1学期 14週・2学期 15週". In two-term mode,
        ' Gaki 1 and 2 are named 前期 and 後期.
        lblWeeks.Text = String.Join("・", weeks.LIST.GroupBy(Function(w) w.Gaki).Select(Function(g) If(two, {"前期", "後期"}(g.Key - 1), g.Key & "学期") & " " & g.Count() & "週"))
    End Sub

    ''' <summary>各学期の初日が最終日以前で、学期が順に並んでいるか</summary>
    Private Function CheckPeriod() As Boolean
        ' Two terms check four dates and three terms check six. At odd i a term may start and end
        ' on the same day. At even i a term must start strictly after the previous one ends, so
        ' From2 equal to To1 is rejected.
        Dim d As Date() = Pickers_().Take(If(rdbGaki2.Checked, 4, 6)).Select(Function(p) p.Value.Date).ToArray()
        For i As Integer = 1 To d.Length - 1
            If d(i) < d(i - 1) OrElse (i Mod 2 = 0 AndAlso d(i) = d(i - 1)) Then Return False
        Next
        Return True
    End Function

    Private Sub Period_Changed(sender As Object, e As EventArgs) Handles rdbGaki2.CheckedChanged, dtpFrom1.ValueChanged, dtpTo1.ValueChanged,
            dtpFrom2.ValueChanged, dtpTo2.ValueChanged, dtpFrom3.ValueChanged, dtpTo3.ValueChanged
        If _LoadFlag Then Return
        ShowGakisei()
    End Sub

#Region "教科書"
    Private Sub ShowKyokasho()
        For Each kv In _Kyokasho
            ' If no stored choice exists, or its JunkyoCd is not among the combo items, the combo
            ' shows item 0.
            Dim j As ComClass.JD_SYUUAN_JUNKYO = C_CL.L_JD_SYUUAN_JUNKYO.Pickup(_Nen, kv.Key)
            Dim itm As Object = If(j Is Nothing, Nothing, kv.Value.Items.OfType(Of ComTangen.FX_KYOKASHO).FirstOrDefault(Function(k) k.JunkyoCd = j.JunkyoCd))
            kv.Value.SelectedItem = If(itm, kv.Value.Items(0))
        Next
    End Sub

    Private Sub SaveKyokasho()
        For Each kv In _Kyokasho
            Dim k As ComTangen.FX_KYOKASHO = TryCast(kv.Value.SelectedItem, ComTangen.FX_KYOKASHO)
            C_CL.L_JD_SYUUAN_JUNKYO.SetData(_Nen, kv.Key, If(k Is Nothing, -1, k.JunkyoCd))
        Next
    End Sub

    Private Sub cmbNen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNen.SelectedIndexChanged
        If _LoadFlag Then Return
        ' The current grade's choices are saved before _Nen changes. Otherwise they would be lost
        ' or written under the new grade.
        SaveKyokasho()
        _Nen = CInt(cmbNen.SelectedValue)
        ShowKyokasho()
    End Sub
#End Region

#Region "保存"
    ''' <summary>閉じるときに保存する。全校の初期設定では保存せずに閉じる (メニューに戻る)。</summary>
    Protected Overrides Function OnCloseButton() As Boolean
        ' In the setup mode the form closes as Cancel and nothing is written.
        If 起動モード = Enum起動モード.全校初期設定 Then
            Me.DialogResult = DialogResult.Cancel
            Return True
        End If
        ' When the dates are invalid, SaveGakki's False is passed back here.
        Return SaveGakki()
    End Function

    ''' <summary>学期と週、教科書を保存する。学期の日付が正しくなければ保存しない (False)。</summary>
    Private Function SaveGakki() As Boolean
        ' The dates are checked before any write, so bad dates leave both the database and memory
        ' unchanged.
        If Not CheckPeriod() Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.学期の期間が正しくありません)
            Return False
        End If
        ' The combos of the grade on screen are taken into the list first; other grades were taken
        ' when the grade changed.
        SaveKyokasho()
        Dim prd As ComTeacher.TC_PERIOD = GetPeriod()
        G_DB.Connect()
        Try
            ' The period, the recomputed weeks and the textbooks are written in one transaction.
            ' Any exception rolls back and is rethrown, and the connection is closed either way.
            G_DB.BeginTransaction()
            C_TCN.L_TC_PERIOD.updateM_PERIOD(prd)
            C_TCN.L_TC_PERIOD.LIST(0) = prd
            C_TCN.L_TC_PERIOD_WEEK.SetWeeks(prd)
            C_TCN.L_TC_PERIOD_WEEK.updateM_PERIOD_WEEK(prd.TeacherId)
            C_CL.L_JD_SYUUAN_JUNKYO.Save(prd.TeacherId)
            G_DB.Commit()
        Catch
            G_DB.RollBack()
            Throw
        Finally
            G_DB.DisConnect(True)
        End Try
        Return True
    End Function
#End Region

End Class
