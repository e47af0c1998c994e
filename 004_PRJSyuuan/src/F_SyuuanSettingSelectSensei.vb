' Lets the user pick another teacher from those who have a saved F_SyuuanPrint row in
' M_PRINT_DEFAULT for the current Nendo, shown ten per page as icon buttons. SenseiSet rebuilds
' the candidate list from the ticked checkboxes and runs one query per candidate. SenseiAdd drops
' duplicates and teachers with no info record. SenseiDisplay fills the buttons for the page that
' starts at _Index, and Next and Prev move that index by one page. Clicking a teacher stores its
' login record in P_LOGIN and closes the form with OK.
Imports ComDB
Imports ComShare

''' <summary>
''' F_SelectSensei の概要の説明です
''' </summary>
Public Class F_SyuuanSettingSelectSensei
    Inherits ComControl.ComHimaSubFormA

#Region " 変数定義"
    ''' <summary>先生情報</summary>
    Public Property P_LOGIN As ComSys.SY_LOGIN = Nothing

    ''' <summary>先生情報リスト</summary>
    Private ReadOnly L_TC_INFO As ComTeacher.LIST_TC_INFO = Nothing

    ''' <summary>先生リスト</summary>
    Private _L_SENSEI As New Generic.List(Of ComSys.SY_LOGIN)

    ''' <summary>現在位置</summary>
    Private _Index As Int32 = 0

    ''' <summary>先生ボタンリスト</summary>
    Private _Buttons As New Generic.List(Of ComControl.ComHimaSensei)

    ''' <summary>1ページに表示する先生数</summary>
    Const SenseiInPage As Int32 = 10

#End Region

#Region " コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="info">先生情報</param>
    Public Sub New(ByVal info As ComTeacher.LIST_TC_INFO)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Both SenseiAdd and SenseiDisplay look teachers up in this list, so it must be supplied
        ' before the form loads.
        Me.L_TC_INFO = info
    End Sub
#End Region

#Region " Form_Load"
    ''' <summary>
    ''' Form_Load
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim cnt As Int32 = 0

        ' The order here fixes each page slot: item n of the page goes to _Buttons(n), and
        ' SenseiDisplay assumes exactly ten slots, 0 to 9.
        _Buttons.Add(btnSensei1)
        _Buttons.Add(btnSensei2)
        _Buttons.Add(btnSensei3)
        _Buttons.Add(btnSensei4)
        _Buttons.Add(btnSensei5)
        _Buttons.Add(btnSensei6)
        _Buttons.Add(btnSensei7)
        _Buttons.Add(btnSensei8)
        _Buttons.Add(btnSensei9)
        _Buttons.Add(btnSensei10)

        '先生リスト取得
        cnt = SenseiSet()
        ' cnt counts matches in each checked list before duplicates are removed. On zero the form
        ' closes with Cancel and returns before any checkbox or button handler is attached.
        If cnt = 0 Then
            MessageBox.Show("印刷・出力設定がある先生が見つかりません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()

            Exit Sub
        End If

        '置き換え
        SenseiDisplay()

        ' チェックボックスを更新したときの処理
        AddHandler Me.chkZenko.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.chkGakyu.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.chkSenka.CheckedChanged, AddressOf CheckBox_CheckedChanged

        ' cnt is reused as the loop counter. All ten buttons share Sensei_Click, which tells them
        ' apart by Tag.
        For cnt = 0 To _Buttons.Count - 1
            AddHandler _Buttons(cnt).Click, AddressOf Me.Sensei_Click
        Next cnt

    End Sub
#End Region

#Region " チェックボックス切り替え"
    ''' <summary>
    ''' チェックボックスを更新した時のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)

        'リストの先生を絞り込む
        SenseiSet()

        ' SenseiSet has already reset _Index to 0, so the display restarts at the first page. Its
        ' count is ignored here, so an empty selection just hides every button instead of closing
        ' the form.
        SenseiDisplay()

    End Sub
#End Region

#Region " ボタン切り替え"
    ''' <summary>
    ''' 次の先生
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click

        ' SenseiDisplay hides Next on the last page, so this never skips past the list. With 23
        ' teachers, Next shows at _Index 0 and 10 but not at 20.
        _Index += SenseiInPage

        SenseiDisplay()

    End Sub

    ''' <summary>
    ''' 前の先生
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrev.Click

        ' Prev is hidden at _Index 0, so this button cannot push the index below zero.
        _Index -= SenseiInPage

        SenseiDisplay()

    End Sub

    ''' <summary>
    ''' 先生を選択する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Sensei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Tag holds the SY_LOGIN that SenseiDisplay put on the button, and the caller reads it
        ' from P_LOGIN after an OK result.
        P_LOGIN = CType(sender.Tag, ComSys.SY_LOGIN)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' キャンセル
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub
#End Region

#Region " 先生セット"
    ''' <summary>
    ''' チェックボックス状態から先生リスト作成
    ''' </summary>
    Private Function SenseiSet() As Object

        ' Scans the all-school, class-teacher and specialist lists, in that order, for each ticked
        ' box. It skips the logged-in teacher (G_TeacherId) and anyone without a print setting,
        ' and the list keeps the scan order.
        Dim cnt As Int32 = 0

        _L_SENSEI.Clear()

        '全校チェック状態
        If Me.chkZenko.Checked Then
            For Each zensei As ComSys.SY_LOGIN In DBGlobal.G_SY.L_SY_LOGIN.LIST_ALL
                If Not zensei.TeacherId = GL.clsGlobal.G_TeacherId AndAlso CheckSenseiPrintSet(zensei) Then
                    cnt += 1
                    SenseiAdd(zensei)
                End If
            Next
        End If

        '学級チェック状態
        If Me.chkGakyu.Checked Then
            For Each gakyu As ComSys.SY_LOGIN In DBGlobal.G_SY.L_SY_LOGIN.LIST_TAN
                If Not gakyu.TeacherId = GL.clsGlobal.G_TeacherId AndAlso CheckSenseiPrintSet(gakyu) Then
                    cnt += 1
                    SenseiAdd(gakyu)
                End If
            Next
        End If

        '専科チェック状態
        If Me.chkSenka.Checked Then
            For Each senka As ComSys.SY_LOGIN In DBGlobal.G_SY.L_SY_LOGIN.LIST_SENKA
                If Not senka.TeacherId = GL.clsGlobal.G_TeacherId AndAlso CheckSenseiPrintSet(senka) Then
                    cnt += 1
                    SenseiAdd(senka)
                End If
            Next
        End If

        ' The list has changed, so paging restarts from the first teacher.
        _Index = 0

        Return cnt

    End Function
#End Region

#Region " 先生に印刷・出力設定があるか確認"
    ''' <summary>
    ''' 指定の先生に印刷・出力設定があるか確認
    ''' </summary>
    Private Function CheckSenseiPrintSet(ByVal SY_LOGIN As ComSys.SY_LOGIN) As Boolean

        Dim TeacherID As String = SY_LOGIN.TeacherId
        Dim Sql As New ComLib.StringBuilderEx
        Dim Set_Flg As Boolean = False

        ' Each call opens and closes its own connection, so a full scan reconnects once per
        ' candidate.
        DBGlobal.G_DB.Connect()

        With Sql
            .AppendLine("SELECT")
            .AppendLine("    TeacherId")
            .AppendLine("FROM")
            .AppendLine("    M_PRINT_DEFAULT")
            .AppendLine("WHERE")
            ' Single quotes in the teacher ID are doubled before concatenation. Only whether a row
            ' exists matters, not the selected column.
            .AppendLine("    TeacherId = '" & Replace(TeacherID, "'", "''") & "' AND Nendo = '" & GL.clsGlobal.G_Nendo & "' AND Title = 'F_SyuuanPrint'")
        End With

        Using dt As DataTable = DBGlobal.G_DB.Fill(Sql.ToString)
            If dt.Rows.Count > 0 Then
                Set_Flg = True
            End If
        End Using

        DBGlobal.G_DB.DisConnect(True)

        Return Set_Flg

    End Function
#End Region

#Region " 先生の表示"
    ''' <summary>
    ''' 先生の表示
    ''' </summary>
    Private Sub SenseiDisplay()

        ' One connection is held for the whole page, which lets SetClassName reuse it with
        ' blnConnect False.
        DBGlobal.G_DB.Connect(GL.Path.P_ORIGINALDB, False)

        ' count is how many teachers this page shows. With 23 teachers and _Index 20, Min(10, 3)
        ' gives 3.
        Dim count As Int32 = Math.Min(SenseiInPage, _L_SENSEI.Count - _Index)

        '現在位置からページ表示数の件数を表示

        For I = 9 To count Step -1
            ' Slots from count up to 9 are hidden: count 3 hides slots 3 to 9, and a full page of
            ' 10 skips this loop.
            _Buttons(I).Visible = False
        Next

        For I = _Index To _Index + SenseiInPage - 1
            '表示数改ページ分のループ

            If (I > _L_SENSEI.Count - 1) Then
                'リスト要素数を超えた分は反映しない
                Exit For
            Else
                '先生のアイコン取得
                Dim TEACHER_INFO As ComTeacher.TC_INFO = L_TC_INFO.FindData(_L_SENSEI(I).TeacherId)

                ' The icon path is used only if the file exists under P_IconPass. An empty icon
                ' name or a missing file gives an empty IconImage.
                If String.IsNullOrEmpty(TEACHER_INFO.Icon) Then
                    _Buttons((I) - _Index).IconImage = String.Empty
                ElseIf System.IO.File.Exists(System.IO.Path.Combine(GL.Path.P_IconPass, TEACHER_INFO.Icon)) Then
                    _Buttons((I) - _Index).IconImage = System.IO.Path.Combine(GL.Path.P_IconPass, TEACHER_INFO.Icon)
                Else
                    _Buttons((I) - _Index).IconImage = String.Empty
                End If

                _Buttons((I) - _Index).アイコン表示 = True

                _Buttons((I) - _Index).Visible = True
                '先生ボタンに設定
                _Buttons((I) - _Index).Caption = TEACHER_INFO.TeacherNm
                _Buttons((I) - _Index).Tag = _L_SENSEI(I)

                ' False makes GetClassName reuse the connection opened at the top of this method.
                SetClassName(DBGlobal.G_DB, TEACHER_INFO, DBGlobal.G_SY, _Buttons((I) - _Index), False)

            End If

        Next
        '戻るボタン,次へボタン

        If _Index = 0 Then
            btnPrev.Visible = False
        Else
            btnPrev.Visible = True
        End If

        ' Next is hidden once this page reaches the last teacher. For example, 20 + 3 >= 23 hides
        ' it, while 10 + 10 < 23 keeps it visible.
        If (_Index + count) >= _L_SENSEI.Count Then
            '現在位置＋ページの表示数が先生リスト要素数を超えている場合
            btnNext.Visible = False
        Else
            btnNext.Visible = True
        End If

        DBGlobal.G_DB.DisConnect(True)

    End Sub
#End Region

#Region " 先生の追加"
    ''' <summary>
    ''' 先生の追加
    ''' </summary>
    ''' <param name="prmSY_LOGIN">先生ログイン情報</param>
    Private Sub SenseiAdd(ByVal prmSY_LOGIN As ComSys.SY_LOGIN)

        ' A teacher can appear in more than one scanned list, so a matching TeacherId already in
        ' the list ends the call. The check is a linear scan.
        For I As Int32 = 0 To _L_SENSEI.Count - 1
            '重複なら何もしない
            If _L_SENSEI(I).TeacherId = prmSY_LOGIN.TeacherId Then
                Exit Sub
            End If
        Next

        '名前が取得できないなら取り込まない
        Dim TC_INFO As ComTeacher.TC_INFO

        TC_INFO = L_TC_INFO.FindData(prmSY_LOGIN.TeacherId)

        ' A lookup that returns an empty TeacherId leaves the teacher out, because SenseiDisplay
        ' takes the caption and icon from this record.
        If String.IsNullOrEmpty(TC_INFO.TeacherId) Then
            Exit Sub
        End If

        _L_SENSEI.Add(prmSY_LOGIN)

    End Sub
#End Region

#Region " クラス名の取得"
    Public Sub SetClassName(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTC_INFO As ComTeacher.TC_INFO, ByVal prmSY As ComSys.SY, ByVal btnTeacher As ComControl.ComHimaSensei, ByVal blnConnect As Boolean)

        btnTeacher.ClassName = GetClassName(prmDB, prmTC_INFO, prmSY, blnConnect)

    End Sub
    ''' <summary>
    ''' Builds the caption text from TeacherKbn, which is compared as a string with each kind's ID.
    ''' All-school teachers get 全校管理 and any other kind gets an empty string. With blnConnect True
    ''' this method opens and closes its own connection.
    ''' </summary>
    Public Function GetClassName(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTC_INFO As ComTeacher.TC_INFO, ByVal prmSY As ComSys.SY, ByVal blnConnect As Boolean) As String

        If blnConnect Then
            prmDB.Connect(GL.Path.P_ORIGINALDB, False)
        End If

        Dim ret_str As String = String.Empty

        Select Case prmTC_INFO.TeacherKbn.ToString()
            Case CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.担任)
                Dim TC_CLASS As New ComTeacher.LIST_TC_CLASS(prmDB, prmTC_INFO.TeacherId)

                Dim setNen As New Generic.List(Of Int32)

                ret_str = String.Empty

                ' Exactly one class gives grade and class, such as 3年2組. Otherwise the distinct
                ' grades are joined with ・, so classes 3-1, 3-2 and 4-1 give 3年・4年, and no classes
                ' give an empty string.
                If TC_CLASS.LIST.Count = 1 Then
                    ret_str = TC_CLASS.LIST(0).Nen.ToString() & "年" & TC_CLASS.LIST(0).Kumi & "組"
                Else
                    For Each itm As ComTeacher.TC_CLASS In TC_CLASS.LIST
                        If setNen.Contains(itm.Nen) Then
                            Continue For
                        End If

                        If Not String.IsNullOrEmpty(ret_str) Then
                            ret_str &= "・"
                        End If

                        ret_str &= itm.Nen.ToString() & "年"
                        setNen.Add(itm.Nen)
                    Next
                End If

            Case CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.専科)
                Dim TC_SENKA As New ComTeacher.LIST_TC_SENKA(prmDB, prmTC_INFO.TeacherId, 0)

                Dim setSubject As New Generic.List(Of Int32)

                ret_str = String.Empty

                ' Each subject code is named once, in list order, joined with ・. The names come
                ' from prmSY's subject list.
                For Each itm As ComTeacher.TC_SENKA In TC_SENKA.LIST
                    If setSubject.Contains(itm.SubjectCd) Then
                        Continue For
                    End If

                    Dim SY_SUBJECT As ComSys.SY_SUBJECT = prmSY.L_SY_SUBJECT.FindData(itm.SubjectCd)

                    If Not String.IsNullOrEmpty(ret_str) Then
                        ret_str &= "・"
                    End If

                    ret_str &= SY_SUBJECT.SubjectNm
                    setSubject.Add(itm.SubjectCd)
                Next

            Case CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.全校)
                ret_str = "全校管理"
        End Select

        If blnConnect Then
            prmDB.DisConnect(True)
        End If

        Return ret_str

    End Function
#End Region

End Class
