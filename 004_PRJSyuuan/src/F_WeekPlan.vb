Imports ComDB.DBGlobal
Imports ComShare.GL
Imports ComShare.MS

''' <summary>
''' 時間割の設定。学年の時間割の一覧から、作る・直す・写す (F_KomaEdit)、除く、名称を付ける (F_WeekPlanName)、
''' 印刷・Excel 出力する (F_WeekPlanWhere → F_WeekPlanViewer)。変更は C_CL に入れ、閉じるときに保存する。
''' 全校管理 (全校・全校メニューから) は学年を選び、番号は 1-25。先生は自分の学年 (G_Nen) で 26-50。
''' </summary>
Public Class F_WeekPlan

    ''' <summary>
    ''' Three of these five modes count as whole-school (Is全校): they choose the grade from cmbNen
    ''' and use numbers 1-25. 全校初期設定 also changes closing, since OnCloseButton then returns Cancel
    ''' without saving.
    ''' </summary>
    Public Enum Enum起動モード
        メニューから
        週案から
        全校
        全校メニューから
        全校初期設定
    End Enum

    ''' <summary>
    ''' Set by the caller before the form is shown. FirstNo, P_NEN, the editor launch and
    ''' OnCloseButton all branch on it.
    ''' </summary>
    Public Property 起動モード As Enum起動モード
    ''' <summary>固定マスタの教科書 (呼び出し元がほかの設定画面とそろえて渡す。時間割では使わない)</summary>
    Public Property P_FX As ComTangen.FX

    ''' <summary>一学年に作れる時間割の数</summary>
    Private Const MAX_JIKANWARI As Integer = 25

    Public Sub New()
        InitializeComponent()
    End Sub

    Private ReadOnly Property Is全校 As Boolean
        Get
            ' メニューから and 週案から are the teacher modes. They fall to the False side here, so the
            ' teacher range and G_Nen are used.
            Return 起動モード = Enum起動モード.全校 OrElse 起動モード = Enum起動モード.全校メニューから OrElse 起動モード = Enum起動モード.全校初期設定
        End Get
    End Property

    ''' <summary>番号の初め (全校 1、先生 26)</summary>
    Private ReadOnly Property FirstNo As Integer
        Get
            ' With MAX_JIKANWARI at 25, whole-school numbers run 1-25 and teacher numbers 26-50.
            ' The list and print titles show RenNo - FirstNo + 1, so RenNo 27 appears as 2 for a
            ' teacher.
            Return If(Is全校, 1, 26)
        End Get
    End Property

    ''' <summary>表示中の学年</summary>
    Private ReadOnly Property P_NEN As Integer
        Get
            ' In teacher modes the combo is ignored and G_Nen is always used, even though the
            ' combo also shows it.
            Return If(Is全校, CInt(cmbNen.SelectedValue), G_Nen)
        End Get
    End Property

    ''' <summary>一覧で選んでいる時間割 (無ければ Nothing)</summary>
    Private ReadOnly Property SelectedName As ComClass.JD_JIKANWARI_NAME
        Get
            ' Only the first selected item is used. Its Tag is the JD_JIKANWARI_NAME object placed
            ' there by SetList.
            Return If(lvwJikanwari.SelectedItems.Count = 0, Nothing, CType(lvwJikanwari.SelectedItems(0).Tag, ComClass.JD_JIKANWARI_NAME))
        End Get
    End Property

#Region "初期処理"
    Protected Overrides Sub ModuleInitialize()
        ' _LoadFlag keeps cmbNen_SelectedIndexChanged from rebuilding the list while the combo is
        ' filled and preset. The list is built once, by the SetList call at the end.
        _LoadFlag = True
        ' 時間割のコマで選ぶ科目が無い学年には、標準の教科を科目にしておく (閉じるときに保存)
        CLS_Syuuan.KamokuDefaultSetting(Me, C_TCN, C_CL, False, False, False)
        For i As Integer = 1 To 6
            cmbNen.AddNen(i)
        Next
        cmbNen.SelectedValue = If(Is全校, 1, G_Nen)
        cmbNen.Enabled = Is全校
        ' In whole-school initial setup, SaveJikanwari is handed to ShowSetupStep as the save
        ' step. OnCloseButton does not save in this mode.
        If 起動モード = Enum起動モード.全校初期設定 Then ShowSetupStep(My.Resources.G_週案STEP_2, True, AddressOf SaveJikanwari)
        _LoadFlag = False
        SetList(Nothing)
    End Sub
#End Region

#Region "一覧"
    ''' <summary>学年 prmNen の時間割 (この画面の番号の範囲、番号の順)</summary>
    Private Function GetJikanwari(ByVal prmNen As Integer) As List(Of ComClass.JD_JIKANWARI_NAME)
        ' prmNen -1 takes every grade; OutputJikanwari uses it for all-grade output. The range
        ' test drops the other side's numbers, so a teacher never sees numbers 1-25.
        Return C_CL.L_JD_JIKANWARI_NAME.Where(Function(x) (prmNen = -1 OrElse x.Nen = prmNen) AndAlso x.RenNo >= FirstNo AndAlso x.RenNo < FirstNo + MAX_JIKANWARI).ToList()
    End Function

    ''' <summary>表示中の学年の時間割を並べ、prmSelect を選ぶ。</summary>
    Private Sub SetList(ByVal prmSelect As ComClass.JD_JIKANWARI_NAME)
        lvwJikanwari.Items.Clear()
        For Each nm As ComClass.JD_JIKANWARI_NAME In GetJikanwari(P_NEN)
            ' The shown number is relative to FirstNo and converted to full-width digits.
            Dim itm As ListViewItem = lvwJikanwari.Items.Add(StrConv((nm.RenNo - FirstNo + 1).ToString(), VbStrConv.Wide))
            ' 名称が空なら「時間割○○」と出す (F_WeekPlanName の説明のとおり)
            itm.SubItems.Add(If(String.IsNullOrEmpty(nm.Name), "時間割" & itm.Text, nm.Name))
            itm.SubItems.Add(FormatDate(nm.RangeF) & " ～ " & FormatDate(nm.RangeT))
            itm.Tag = nm
            ' Selection is by reference. prmSelect must be the same object held in C_CL, such as
            ' frm.P_NAME from F_KomaEdit; Nothing selects no row.
            itm.Selected = nm Is prmSelect
        Next
        ' The item count has changed, so the button states are recomputed here.
        SetButtons()
    End Sub

    Private Shared Function FormatDate(ByVal prmDate As String) As String
        ' A blank range date shows as empty text. Otherwise the yyyyMMdd string is parsed and
        ' shown with slashes.
        If String.IsNullOrEmpty(prmDate) Then Return String.Empty
        Return ComShare.clsUtil.StringToDate(prmDate, "yyyyMMdd").ToString("yyyy/MM/dd")
    End Function

    ''' <summary>選んでいる時間割があるか、学年の時間割が上限に達したかでボタンを使えるようにする。</summary>
    Private Sub SetButtons() Handles lvwJikanwari.SelectedIndexChanged
        Dim sel As Boolean = lvwJikanwari.SelectedItems.Count > 0
        ' Counting list items works because the list holds only the current grade's range. At 25,
        ' New and Copy are disabled because each would add one more timetable.
        Dim full As Boolean = lvwJikanwari.Items.Count >= MAX_JIKANWARI
        btnNew.Enabled = Not full
        btnEdit.Enabled = sel
        btnCopy.Enabled = sel AndAlso Not full
        btnDelete.Enabled = sel
    End Sub

    Private Sub cmbNen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNen.SelectedIndexChanged
        If _LoadFlag Then Return
        SetList(Nothing)
    End Sub
#End Region

#Region "作成・編集・コピー・削除・名称"
    ''' <summary>時間割 prmName を F_KomaEdit で開く (Nothing なら新規作成、prmCopy なら写して新規作成)。</summary>
    Private Sub EditJikanwari(ByVal prmName As ComClass.JD_JIKANWARI_NAME, ByVal prmCopy As Boolean)
        ' F_KomaEdit takes the same enum, and 全校初期設定 is passed on as 全校メニューから. The editor works on
        ' the shared C_CL, so its changes stay in memory until SaveJikanwari.
        Using frm As New F_KomaEdit With {.起動モード = If(起動モード = Enum起動モード.全校初期設定, Enum起動モード.全校メニューから, 起動モード), .P_NEN = P_NEN, .P_TCN = C_TCN, .P_CL = C_CL, .P_NAME = prmName,
                                          .P_COPY = prmCopy, .P_ZENKO = False, .P_JIDOID = G_JidoId}
            If frm.ShowDialog(Me) <> DialogResult.OK Then Return
            ' After a delete nothing is selected. Otherwise the editor's P_NAME is reselected; for
            ' a new timetable or a copy, that is the entry just created.
            SetList(If(frm.結果 = F_KomaEdit.Enum結果.削除, Nothing, frm.P_NAME))
        End Using
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        EditJikanwari(Nothing, False)
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click, lvwJikanwari.DoubleClick
        ' The guard covers a double-click that leaves no item selected.
        If SelectedName IsNot Nothing Then EditJikanwari(SelectedName, False)
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        EditJikanwari(SelectedName, True)
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim nm As ComClass.JD_JIKANWARI_NAME = SelectedName
        ' The name is taken from the list's second column, so an unnamed entry reads as 時間割 plus
        ' its number. The removal only touches C_CL until the close-time save.
        If clsMsg.ShowMessage(Me, clsMsg.メッセージID.DetailDel_Q, "時間割「" & lvwJikanwari.SelectedItems(0).SubItems(1).Text & "」") = DialogResult.No Then Return
        C_CL.RemoveJikanwari(nm.Nen, nm.RenNo)
        SetList(Nothing)
    End Sub

    Private Sub btnName_Click(sender As Object, e As EventArgs) Handles btnName.Click
        Dim nm As ComClass.JD_JIKANWARI_NAME = SelectedName
        Using frm As New F_WeekPlanName With {.P_CL = C_CL, .全校 = Is全校, .P_NEN = P_NEN}
            frm.ShowDialog(Me)
        End Using
        ' The list is rebuilt whatever the naming dialog returns. The earlier selection comes back
        ' only if that same object is still in C_CL.
        SetList(nm)
    End Sub
#End Region

#Region "印刷・Excel出力"
    Protected Overrides Sub OnPrintButton()
        OutputJikanwari(True)
    End Sub

    Protected Overrides Sub OnExcelButton()
        OutputJikanwari(False)
    End Sub

    ''' <summary>
    ''' 印刷 (prmPrint) か Excel 出力。F_WeekPlanWhere で朝学習を入れるかと対象 (選んでいる時間割、この学年の全部、
    ''' 全学年の全部) を選び、時間割ごとに F_WeekPlanViewer で表示 (そこから印刷) するか Excel に出力する。
    ''' </summary>
    Private Sub OutputJikanwari(ByVal prmPrint As Boolean)
        Dim targets As New List(Of ComClass.JD_JIKANWARI_NAME)
        Dim asa As Boolean
        Using frm As New F_WeekPlanWhere With {.起動モード = F_WeekPlanWhere.Enum起動モード.時間割, .P_PRINT = prmPrint, .P_ZENKO = Is全校}
            If frm.ShowDialog(Me) <> DialogResult.OK Then Return
            asa = frm.P_朝学習
            ' Choices are checked in priority order: all grades, then all of this grade, then the
            ' selection. If none applies and nothing is selected, targets stays empty and the
            ' message below is shown.
            If frm.P_ALLGAKUNEN Then
                targets = GetJikanwari(-1)
            ElseIf frm.P_ALLJIKANWARI Then
                targets = GetJikanwari(P_NEN)
            ElseIf SelectedName IsNot Nothing Then
                targets.Add(SelectedName)
            End If
        End Using
        If targets.Count = 0 Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.対象がありません, If(prmPrint, "印刷する時間割", "出力する時間割"))
            Return
        End If

        ' Each timetable gets its own viewer. When printing, the viewers open modally one after
        ' another.
        For Each nm As ComClass.JD_JIKANWARI_NAME In targets
            Dim nen As Integer = nm.Nen
            Using frm As New F_WeekPlanViewer
                frm.intRenNo = nm.RenNo
                frm.strTitle1 = nen & "年"
                frm.strTitle2 = nen & "年の時間割" & (nm.RenNo - FirstNo + 1)
                frm.strStartDate = FormatDate(nm.RangeF)
                frm.strEndDate = FormatDate(nm.RangeT)
                frm.strLabelAsa = "朝学習"
                frm.PrintKbn = If(asa, F_WeekPlanViewer.PrintJikanwariKbn.AsaOn, F_WeekPlanViewer.PrintJikanwariKbn.AsaOff)
                ' 番号は学年ごとなので、その学年の分だけを渡す
                frm.C_JD_JIKANWARI = New ComClass.LIST_JD_JIKANWARI With {.LIST = C_CL.L_JD_JIKANWARI.LIST.FindAll(Function(x) x.Nen = nen)}
                frm.C_JD_JIKANWARI_ASA = New ComClass.LIST_JD_JIKANWARI_ASA With {.LIST = C_CL.L_JD_JIKANWARI_ASA.LIST.FindAll(Function(x) x.Nen = nen)}
                ' The list entry's Name is copied onto the morning record for this number, which
                ' is passed to the viewer with the grade's data.
                frm.C_JD_JIKANWARI_ASA.FindData(nm.RenNo).JikanwariNm = nm.Name
                frm.C_JD_MSUBJECT = C_CL.L_JD_MSUBJECT
                If prmPrint Then
                    ' Printing shows the viewer so the user can print from it. Excel output
                    ' exports directly without showing the viewer.
                    frm.ShowDialog()
                Else
                    frm.subExcelExport()
                End If
            End Using
        Next
    End Sub
#End Region

#Region "保存"
    ''' <summary>閉じるときに保存する。全校の初期設定では保存せずに閉じる (メニューに戻る)。</summary>
    Protected Overrides Function OnCloseButton() As Boolean
        ' In initial setup, closing saves nothing and reports Cancel. Saving there goes through
        ' the step registered in ModuleInitialize.
        If 起動モード = Enum起動モード.全校初期設定 Then
            Me.DialogResult = DialogResult.Cancel
            Return True
        End If
        Return SaveJikanwari()
    End Function

    ''' <summary>科目と時間割 (見出し・科目・授業時間・朝の時間) を保存する。</summary>
    Private Function SaveJikanwari() As Boolean
        ' All five lists are saved in one transaction. On any exception it is rolled back and
        ' rethrown, so DialogResult stays unset, and the connection is released in Finally either
        ' way. Subjects are saved before the timetable tables.
        G_DB.Connect()
        Try
            G_DB.BeginTransaction()
            C_CL.L_JD_MSUBJECT.Save(G_TeacherId)
            C_CL.L_JD_JIKANWARI_NAME.Save(G_TeacherId)
            C_CL.L_JD_JIKANWARI.Save(G_TeacherId)
            C_CL.L_JD_JIKANWARI_KOMA.Save(G_TeacherId)
            C_CL.L_JD_JIKANWARI_ASA.Save(G_TeacherId)
            G_DB.Commit()
        Catch
            G_DB.RollBack()
            Throw
        Finally
            G_DB.DisConnect(True)
        End Try
        ' OK tells the caller that the data was written.
        Me.DialogResult = DialogResult.OK
        Return True
    End Function
#End Region

End Class
