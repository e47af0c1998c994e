' Handles four jobs for the weekly-plan form: inserting menu text into a text box, building the
' unit (単元) lists, running layout after resizing, and copying the class weekly plan into the
' current plan. fncGetTangen writes the shared collections mnvc, Meate and lstJisaku. In both mnvc
' and Meate, each unit is stored as one entry string. Syuantxt_Click writes the clicked item's
' text into the text box held in txtSyuuan and then clears that field, so the target has to be
' assigned again before each click. btnLoadClass_Click reads the class plan from the shared
' database and fills only the empty slots of C_CL. It then redraws the week with _LoadFlg raised
' and recalculates the hour counts.
Imports ComTangen

Partial Public Class F_Syuuan
    Inherits F_SyuuanMain

    '単元テキスト取得の為

    ''' <summary>
    ''' メニューで発生したイベントを１つのイベントに集約.
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">発生条件</param>
    ''' <remarks>メニューのセレクトイベントを１つにまとめる.
    ''' 20141014追加　tangen追加
    ''' </remarks>
    Private Sub Syuantxt_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        ' Inserts the clicked item's text into txtSyuuan as whole lines ending in CrLf and places
        ' the caret just after the inserted block. For Tag "Meate" the parent item's text and the
        ' item's own text go on two lines. For "Tangen" only the parent item's text is written,
        ' and for any other tag only the item's own text.
        Dim Syuantext As String = ""
        Dim btnText As String = ""
        Dim CharIndex As Integer = 0
        Dim btnStr As System.Windows.Forms.ToolStripMenuItem

        ' A read-only box is never edited. The field is also cleared on this path, so a later
        ' click exits here until txtSyuuan is set again.
        If txtSyuuan Is Nothing OrElse txtSyuuan.ReadOnly Then
            txtSyuuan = Nothing
            Exit Sub
        End If

        btnStr = e.ClickedItem
        ' Items that open a submenu are headers, so clicking one inserts nothing.
        If btnStr.DropDownItems.Count <> 0 Then
            Exit Sub
        End If

        ' When text is selected, assigning SelectedText replaces the selection, so this branch
        ' does not split the text.
        If Len(txtSyuuan.SelectedText) <> 0 Then
            '反転選択されている場合には、選択文字列を入力された文字列に置き換える。
            If e.ClickedItem.Tag = "Meate" Then
                txtSyuuan.SelectedText = e.ClickedItem.OwnerItem.Text & ControlChars.CrLf & e.ClickedItem.Text & ControlChars.CrLf
            ElseIf e.ClickedItem.Tag = "Tangen" Then
                txtSyuuan.SelectedText = e.ClickedItem.OwnerItem.Text & ControlChars.CrLf
            Else
                txtSyuuan.SelectedText = e.ClickedItem.Text & ControlChars.CrLf
            End If
        Else
            ' For an empty box, the inserted block becomes the whole text and the caret goes to
            ' its end.
            If txtSyuuan.Text = "" Then
                If e.ClickedItem.Tag = "Meate" Then
                    txtSyuuan.Text = e.ClickedItem.OwnerItem.Text & ControlChars.CrLf & e.ClickedItem.Text & ControlChars.CrLf
                    txtSyuuan.SelectionStart = Len(txtSyuuan.Text)
                ElseIf e.ClickedItem.Tag = "Tangen" Then
                    txtSyuuan.Text = e.ClickedItem.OwnerItem.Text & ControlChars.CrLf
                    txtSyuuan.SelectionStart = Len(txtSyuuan.Text)
                Else
                    txtSyuuan.Text = e.ClickedItem.Text & ControlChars.CrLf
                    txtSyuuan.SelectionStart = Len(txtSyuuan.Text)
                End If
            Else
                ' With no selection and existing text, the block goes in at the caret. Caret
                ' positions 0 and end-of-text get their own cases. Otherwise the text is split
                ' with 1-based Mid: the first CharIndex characters go before the block and the
                ' rest after it.
                CharIndex = txtSyuuan.SelectionStart
                If e.ClickedItem.Tag = "Meate" Then
                    If CharIndex = 0 Then
                        txtSyuuan.Text = e.ClickedItem.OwnerItem.Text & ControlChars.CrLf & e.ClickedItem.Text & ControlChars.CrLf & txtSyuuan.Text
                        txtSyuuan.SelectionStart = Len(e.ClickedItem.OwnerItem.Text & ControlChars.CrLf & e.ClickedItem.Text & ControlChars.CrLf)
                    ElseIf CharIndex = Len(txtSyuuan.Text) Then
                        txtSyuuan.Text = txtSyuuan.Text & e.ClickedItem.OwnerItem.Text & ControlChars.CrLf & e.ClickedItem.Text & ControlChars.CrLf
                        txtSyuuan.SelectionStart = Len(txtSyuuan.Text)
                    Else
                        ' Example: text "abcd", caret 2, parent "P", item "M". btnText is "ab" and
                        ' Syuantext is "cd", giving "abP"+CrLf+"M"+CrLf+"cd". The caret moves to 2
                        ' + 6 = 8, just after the second CrLf.
                        btnText = Mid(txtSyuuan.Text, 1, CharIndex)
                        Syuantext = Mid(txtSyuuan.Text, CharIndex + 1)
                        txtSyuuan.Text = btnText & e.ClickedItem.OwnerItem.Text & ControlChars.CrLf & e.ClickedItem.Text & ControlChars.CrLf & Syuantext
                        txtSyuuan.SelectionStart = Len(btnText) + Len(e.ClickedItem.OwnerItem.Text & ControlChars.CrLf & e.ClickedItem.Text & ControlChars.CrLf)
                    End If
                ElseIf e.ClickedItem.Tag = "Tangen" Then
                    If CharIndex = 0 Then
                        txtSyuuan.Text = e.ClickedItem.OwnerItem.Text & ControlChars.CrLf & txtSyuuan.Text
                        txtSyuuan.SelectionStart = Len(e.ClickedItem.OwnerItem.Text & ControlChars.CrLf)
                    ElseIf CharIndex = Len(txtSyuuan.Text) Then
                        txtSyuuan.Text = txtSyuuan.Text & e.ClickedItem.OwnerItem.Text & ControlChars.CrLf
                        txtSyuuan.SelectionStart = Len(txtSyuuan.Text)
                    Else
                        ' Same split, but only the parent's text is inserted. For example, caret 1
                        ' in "xy" with parent "P" gives "xP"+CrLf+"y" and caret 1 + 3 = 4.
                        btnText = Mid(txtSyuuan.Text, 1, CharIndex)
                        Syuantext = Mid(txtSyuuan.Text, CharIndex + 1)
                        txtSyuuan.Text = btnText & e.ClickedItem.OwnerItem.Text & ControlChars.CrLf & Syuantext
                        txtSyuuan.SelectionStart = Len(btnText) + Len(e.ClickedItem.OwnerItem.Text & ControlChars.CrLf)
                    End If
                Else
                    ' Default tag: the same three caret cases, using the item's own text.
                    If CharIndex = 0 Then
                        txtSyuuan.Text = e.ClickedItem.Text & ControlChars.CrLf & txtSyuuan.Text
                        txtSyuuan.SelectionStart = Len(e.ClickedItem.Text & ControlChars.CrLf)
                    ElseIf CharIndex = Len(txtSyuuan.Text) Then
                        txtSyuuan.Text = txtSyuuan.Text & e.ClickedItem.Text & ControlChars.CrLf
                        txtSyuuan.SelectionStart = Len(txtSyuuan.Text)
                    Else
                        btnText = Mid(txtSyuuan.Text, 1, CharIndex)
                        Syuantext = Mid(txtSyuuan.Text, CharIndex + 1)
                        txtSyuuan.Text = btnText & e.ClickedItem.Text & ControlChars.CrLf & Syuantext
                        txtSyuuan.SelectionStart = Len(btnText) + Len(e.ClickedItem.Text & ControlChars.CrLf)
                    End If
                End If
            End If
        End If
        ' Releases the target, so a later click with no new assignment stops at the first check.
        txtSyuuan = Nothing
    End Sub

    ''' <summary>単元取得</summary>
    ''' <returns>成功=True 失敗=False</returns>
    Private Function fncGetTangen() As Boolean

        ' Collects the units for cmbGaki's selected value into the table from funcMakeTan, then
        ' turns the rows this teacher may see into mnvc entries and their goal texts into Meate.
        ' prtDef.S01 picks the source. "1" reads textbook units; any other value reads the
        ' teacher's class units and adds moral-education items. The function returns True on
        ' success, and any failure is rethrown once the Finally block has disconnected G_DB_FX.
        Dim dt As DataTable = Nothing

        Try
            dt = funcMakeTan()

            ' mnvc and lstJisaku are emptied on every call, so they hold only this call's rows.
            mnvc = New System.Collections.Specialized.NameValueCollection
            lstJisaku.Clear()

            ' The FX lookups use a separate connection to the database at P_FixPass, which is
            ' opened here and closed in Finally.
            G_DB_FX = New ComLib.DB.clsDB
            G_DB_FX.Connect(ComShare.GL.Path.P_FixPass, False)

            C_FX = New ComTangen.FX(G_DB_FX, ComShare.CS.clsCst.メニューNO.週案)

            Dim prtDef As ComTeacher.TC_PRINT_DEFAULT = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.週案参照単元()

            If prtDef.S01 <> "1" Then
                '担当クラスの単元データを取得する
                C_TC_TANGEN = New ComTeacher.LIST_TC_TANGEN(
                        ComDB.DBGlobal.G_DB _
                        , ComShare.GL.clsGlobal.G_TeacherId _
                        , -1 _
                        )
                Dim tangen As ComTeacher.TC_TANGEN

                Dim fxTangen As ComTangen.FX_TANGEN = Nothing
                If C_TC_TANGEN IsNot Nothing Then
                    ' Units with TangenKbn 1, 2 or 7 are left out of the table.
                    For Each tangen In C_TC_TANGEN.FindList(Me.cmbGaki.SelectedValue)
                        If tangen.TangenKbn <> 1 _
                            And tangen.TangenKbn <> 2 _
                            And tangen.TangenKbn <> 7 _
                            Then
                            Dim wkDr As DataRow = dt.NewRow()
                            fxTangen = C_FX.L_FX_TANGEN.FindData( _
                                ComShare.GL.clsGlobal.G_Nendo _
                                , tangen.TangenCd _
                                )

                            wkDr("bytSubject") = tangen.SubjectCd
                            wkDr("strSubject") = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(tangen.SubjectCd).SubjectNm
                            wkDr("strTangenCd") = tangen.TangenCd
                            wkDr("strTangenNm") = tangen.TangenNm
                            wkDr("bytJisaku") = tangen.JisakuFlg

                            ' The hour count comes from the fixed-data unit for G_Nendo. It is
                            ' stored only when that unit has a code and a count other than -1.
                            ' Otherwise intJisuu stays DBNull and later prints as blank.
                            If fxTangen.TangenCd <> String.Empty _
                                And fxTangen.Jisuu <> -1 Then
                                wkDr("intJisuu") = fxTangen.Jisuu
                            End If

                            wkDr("bytNen") = tangen.Nen

                            dt.Rows.Add(wkDr)
                        End If
                    Next
                End If

            Else
                '教科書単元を取得する
                Dim wkNen As Integer = ComShare.GL.clsGlobal.G_Nen
                ' For an office-staff teacher the grade filter becomes -1 instead of the teacher's
                ' own grade G_Nen.
                If ComShare.GL.clsGlobal.G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.事務職員) Then
                    wkNen = -1
                End If

                For Each kyoukashoTangen As ComTeacher.TC_KYOUKASHO_TANGEN In _
                    C_TCN.L_TC_KYOUKASHO_TANGEN.FindList(wkNen, Me.cmbGaki.SelectedValue)

                    Dim wkDr As DataRow = dt.NewRow()

                    wkDr("bytSubject") = kyoukashoTangen.SubjectCd
                    wkDr("strSubject") = kyoukashoTangen.SubjectNm
                    wkDr("strTangenCd") = kyoukashoTangen.KyoukashoTangenCd
                    wkDr("strTangenNm") = kyoukashoTangen.TangenNm
                    wkDr("bytJisaku") = kyoukashoTangen.JisakuFlg
                    If kyoukashoTangen.Jisuu <> -1 Then
                        wkDr("intJisuu") = kyoukashoTangen.Jisuu
                    End If
                    wkDr("bytNen") = kyoukashoTangen.Nen

                    dt.Rows.Add(wkDr)
                Next
            End If

            'キーは教科＋「_」＋学年にする
            If dt.Rows.Count >= 1 Then
                ' Meate is recreated only when rows exist; otherwise it keeps its earlier
                ' contents. The moral-education block creates it if it is still Nothing.
                Meate = New System.Collections.Specialized.NameValueCollection

                For Each dr As DataRow In dt.Rows
                    Dim fx2 As ComTangen.FX_MEATE = Nothing
                    Dim fx3 As ComTangen.FX_MEATE = Nothing

                    Dim workKey As Boolean = False

                    ' A row is used when the teacher is office staff, whatever the row's grade, or
                    ' when its bytNen equals G_Nen. Example: with G_Nen 3, rows with bytNen 3 are
                    ' kept and rows with bytNen 4 are dropped.
                    Select Case ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn
                        Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.事務職員)
                            workKey = True
                        Case Else
                            If ComShare.GL.clsGlobal.G_Nen.ToString = dr("bytNen").ToString Then
                                workKey = True
                            End If
                    End Select

                    If workKey Then

                        ' The key is subject + "_" + grade. Textbook mode uses the subject name
                        ' and class mode uses the subject code. The value is the unit code, the
                        ' fixed marker, the name in 「」, then "  /" and the hours; code T01, name N
                        ' and 5 hours give T01 + marker + 「N」  /5. NameValueCollection appends
                        ' under an existing key, so one key collects every unit of that subject
                        ' and grade.
                        If prtDef.S01 = "1" Then
                            mnvc.Add(dr("strSubject").ToString & "_" & _
                                         dr("bytNen").ToString, dr("strTangenCd").ToString & "BRIDEZA「" & dr("strTangenNm").ToString & "」  /" & dr("intJisuu").ToString)
                        Else
                            mnvc.Add(dr("bytSubject").ToString & "_" & _
                                         dr("bytNen").ToString, dr("strTangenCd").ToString & "BRIDEZA「" & dr("strTangenNm").ToString & "」  /" & dr("intJisuu").ToString)
                        End If

                        ' Only rows whose subject name is 音楽 add their bytJisaku value to
                        ' lstJisaku, in row order.
                        If dr("strSubject").ToString.Equals("音楽") Then
                            lstJisaku.Add(dr("bytJisaku").ToString)
                        End If

                        ' Meate is keyed by the same entry string stored in mnvc, so a unit's goal
                        ' texts can be looked up from its mnvc value. Each goal found in the fixed
                        ' data is appended under that key, using FindList in class mode and
                        ' FindListKyokasyo in textbook mode.
                        If prtDef.S01 <> "1" Then
                            For Each fx2 In C_FX.L_FX_MEATE.FindList(ComShare.GL.clsGlobal.G_Nendo, dr("strTangenCd").ToString)
                                Meate.Add(dr("strTangenCd").ToString & "BRIDEZA「" & dr("strTangenNm").ToString & "」  /" & dr("intJisuu").ToString, fx2.Meate.ToString)
                            Next
                        Else
                            For Each fx3 In C_FX.L_FX_MEATE.FindListKyokasyo(ComShare.GL.clsGlobal.G_Nendo, dr("strTangenCd").ToString)
                                Meate.Add(dr("strTangenCd").ToString & "BRIDEZA「" & dr("strTangenNm").ToString & "」  /" & dr("intJisuu").ToString, fx3.Meate.ToString)
                            Next
                        End If
                    End If
                Next
            End If

            ' Moral-education items are added only in class-unit mode, keyed by the moral
            ' subject's code and G_Nen. Items with HoryuFlg 1 are skipped. Their entry strings
            ' have no hours part, and Meate maps each one to its NaiyoNm.
            If prtDef.S01 <> "1" Then
                '道徳追加
                Dim kyouka As ComSys.SY_SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.道徳))
                For Each dotoku_tangen As ComTeacher.TC_DOTOKU_TANGEN In C_TCN.L_TC_DOTOKU_TANGEN.PickupByGaki(Me.cmbGaki.SelectedValue)
                    If dotoku_tangen.HoryuFlg = 1 Then
                        '保留
                    Else
                        If Meate Is Nothing Then Meate = New System.Collections.Specialized.NameValueCollection
                        mnvc.Add(kyouka.SubjectCd.ToString & "_" & ComShare.GL.clsGlobal.G_Nen.ToString, dotoku_tangen.KyozaiCd & "BRIDEZA「" & dotoku_tangen.KyozaiNm & "」")
                        Meate.Add(dotoku_tangen.KyozaiCd & "BRIDEZA「" & dotoku_tangen.KyozaiNm & "」", dotoku_tangen.NaiyoNm)
                    End If
                Next
            End If

            Return True

        Catch ex As Exception
            Throw ex
        Finally
            ' Runs after both success and failure, so the fixed-database connection is closed and
            ' the field cleared before the call ends.
            If G_DB_FX IsNot Nothing Then
                G_DB_FX.DisConnect(True)
                G_DB_FX = Nothing
            End If
        End Try

    End Function

    ''' <summary>単元設定用DataTable作成</summary>
    ''' <returns>DataTable</returns>
    Private Function funcMakeTan() As DataTable

        Try
            ' Defines the columns that fncGetTangen fills and reads back by name. All seven
            ' columns allow DBNull by default, which lets a row have no hour count.
            Dim dt As New DataTable("D_TANGEN")
            With dt.Columns
                .Add(New DataColumn("bytSubject", Type.GetType("System.Int32")))
                .Add(New DataColumn("strSubject", Type.GetType("System.String")))
                .Add(New DataColumn("strTangenCd", Type.GetType("System.String")))
                .Add(New DataColumn("strTangenNm", Type.GetType("System.String")))
                .Add(New DataColumn("intJisuu", Type.GetType("System.Int32")))
                .Add(New DataColumn("bytNen", Type.GetType("System.Int32")))
                .Add(New DataColumn("bytJisaku", Type.GetType("System.Int32")))
            End With

            Return dt

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>クライアント領域変更イベント</summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">発生条件</param>
    Private Sub F_Syuuan_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' While _LoadFlg is set, the layout in subFormSizeChg is skipped; btnLoadClass_Click
        ' raises the flag around its week redraw.
        If _LoadFlg Then
            Return
        End If

        subFormSizeChg()
    End Sub

    ''' <summary>クライアント領域変更完了イベント</summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">発生条件</param>
    Private Sub F_Syuuan_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        '画面サイズが変更された後に実行
        subFormSizeChgEnd()
    End Sub

    ''' <summary>リサイズタイマーイベント(リサイズ中の複雑処理を実行しない為）</summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        subFormSizeChg()                '画面サイズが変更された後に実行
        subFormSizeChgEnd()
        Me.Update()                     '描画未完了の場合、再描画 （ 他のコントロールに影響が出た時に不具合が出ないよう)
        ' Clearing timerStartFlg and stopping the timer means each start of Timer1 gives exactly
        ' one layout pass.
        timerStartFlg = False
        Timer1.Stop()
    End Sub

    ''' <summary>
    '''　クラス週案を基に、週案を更新する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnLoadClass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadClass.Click

        ' Answering No leaves the plan unchanged.
        If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.情報_クラス週案読込み) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim lstClassSyuuan As ComClass.LIST_JD_SYUUAN
        Dim lstClassSyuuanSave As ComClass.LIST_JD_SYUUAN_SAVE

        Try
            ' Both class-plan lists are loaded while the shared connection is open, and Finally
            ' closes it even if loading throws.
            ComDB.DBGlobal.G_DB.Connect()
            lstClassSyuuan = New ComClass.LIST_JD_SYUUAN( _
                                                    ComDB.DBGlobal.G_DB _
                                                    , ComShare.GL.clsGlobal.G_TeacherId _
                                                    , ComClass.LIST_JD_SYUUAN.Enum週案種別.クラス週案 _
                                                    , ComShare.GL.clsGlobal.G_ClassId _
                                                    )
            lstClassSyuuanSave = New ComClass.LIST_JD_SYUUAN_SAVE( _
                                                                ComDB.DBGlobal.G_DB _
                                                                , ComShare.GL.clsGlobal.G_TeacherId _
                                                                , ComClass.LIST_JD_SYUUAN_SAVE.Enum週案種別.クラス週案 _
                                                                , ComShare.GL.clsGlobal.G_ClassId _
                                                                )
        Catch ex As Exception
            Throw
        Finally
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try

        Dim strDate As String = String.Empty
        Dim boolExist As Boolean = False
        Dim jd_shu_w As ComClass.JD_SYUUAN

        ' This first pass only checks whether the class plan has any entry. It scans days 0 to 6
        ' and periods 0 to 7, stopping at the first slot with a filled TeacherId.
        For i As Integer = 0 To 6
            strDate = GetDay(i)
            For j As Integer = 0 To 7
                jd_shu_w = lstClassSyuuan.FindData(_YJKbn, strDate, j)
                If Not String.IsNullOrEmpty(jd_shu_w.TeacherId) Then
                    boolExist = True
                    Exit For
                End If
            Next j
            If boolExist Then
                Exit For
            End If
        Next i

        ' With an empty class plan, the user sees a message and nothing is changed, including the
        ' undo/redo history.
        If Not boolExist Then
            'クラス週案に入力なし
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.情報_クラス週案読込みエラー)
            Exit Sub
        End If

        '取り消し管理を初期化
        Me.AllClearUndoRedo()

        ' A class slot is copied only if it has a teacher and YojitsuKbn 0, and only into a C_CL
        ' slot whose TeacherId is empty, so slots already filled are kept. The new slot gets this
        ' teacher, the class, GetJidoId's result, the school year, the date and period, and the
        ' class slot's comment and modules.
        Dim jd_cl_shu As ComClass.JD_SYUUAN
        For i As Integer = 0 To 6
            strDate = GetDay(i)
            For j As Integer = 0 To 7
                jd_cl_shu = lstClassSyuuan.FindData(_YJKbn, strDate, j)
                If Not String.IsNullOrEmpty(jd_cl_shu.TeacherId) AndAlso jd_cl_shu.YojitsuKbn = 0 Then
                    Dim jd_shu As ComClass.JD_SYUUAN = C_CL.L_JD_SYUUAN.FindData(_YJKbn, strDate, j)
                    If String.IsNullOrEmpty(jd_shu.TeacherId) Then
                        jd_shu.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
                        jd_shu.YojitsuKbn = 0
                        jd_shu.ClassId = ComShare.GL.clsGlobal.G_ClassId
                        jd_shu.JidoId = GetJidoId()
                        jd_shu.Nendo = ComShare.GL.clsGlobal.G_Nendo
                        jd_shu.datDate = strDate
                        jd_shu.intTime = j
                        jd_shu.Comment = jd_cl_shu.Comment
                        jd_shu.Modules.AddRange(jd_cl_shu.Modules)

                        C_CL.L_JD_SYUUAN.SetData(jd_shu)
                    End If
                End If
            Next j

            'クラス週案のメモを取り込む
            If i = 1 Then
                ' Memos are copied only on day index 1, the date that is stored as Monday. An own
                ' memo record is filled in and registered only when its TeacherId is empty. YMemo
                ' and YobiNm are then copied from the class record in either case.
                Dim jd_shu_s As ComClass.JD_SYUUAN_SAVE = lstClassSyuuanSave.FindData(strDate)
                If Not String.IsNullOrEmpty(jd_shu_s.TeacherId) Then
                    Dim jd_shu_s_save As ComClass.JD_SYUUAN_SAVE = C_CL.L_JD_SYUUAN_SAVE.FindData(strDate)
                    If String.IsNullOrEmpty(jd_shu_s_save.TeacherId) Then
                        jd_shu_s_save.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
                        jd_shu_s_save.ClassId = ComShare.GL.clsGlobal.G_ClassId
                        jd_shu_s_save.JidoId = GetJidoId()
                        jd_shu_s_save.Nendo = ComShare.GL.clsGlobal.G_Nendo
                        jd_shu_s_save.Monday = strDate
                        jd_shu_s_save.YojitsuKbn = 0

                        C_CL.L_JD_SYUUAN_SAVE.SetData(jd_shu_s_save)
                    End If
                    jd_shu_s_save.YMemo = jd_shu_s.YMemo
                    jd_shu_s_save.YobiNm = jd_shu_s.YobiNm
                End If
            End If

        Next i

        ' With _LoadFlg raised, the Resize handler does no layout while subChgWeek redraws the
        ' week. The hours are then recalculated in CalcOnly mode.
        _LoadFlg = True
        Me.subChgWeek(True, True)    '曜日を表示する
        _LoadFlg = False

        '単元時数の計算
        ChgF_SyuuanJisu(SJisuExecKbn.CalcOnly)
    End Sub

    ''' <summary>
    ''' Returns the child id for the plan being edited, or empty. In 全校 mode the id comes from the
    ''' class selected in cmbClass. Otherwise the result is empty when the first period entry has
    ''' JidoSyuuan 0 or cmbJido is hidden, and is the selected JD_BASE's id otherwise. Each empty
    ''' result also clears G_JidoId; a non-empty result leaves G_JidoId untouched.
    ''' </summary>
    Private Function GetJidoId() As String

        If _SyuuanMode = 起動モード.全校 Then
            Dim selClass As ComTeacher.TC_CLASS = DirectCast(cmbClass.SelectedItem, ComTeacher.TC_CLASS)
            If selClass.JD_BASE Is Nothing Then
                ComShare.GL.clsGlobal.G_JidoId = String.Empty
                Return String.Empty
            Else
                Return selClass.JD_BASE.JidoId
            End If
        Else
            If C_TCN.L_TC_PERIOD.LIST(0).JidoSyuuan = 0 Then
                ComShare.GL.clsGlobal.G_JidoId = String.Empty
                Return String.Empty
            Else
                If Not cmbJido.Visible Then
                    ComShare.GL.clsGlobal.G_JidoId = String.Empty
                    Return String.Empty
                Else
                    Dim jidoBase As ComClass.JD_BASE = cmbJido.Items(cmbJido.SelectedIndex)
                    Return jidoBase.JidoId
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Maps day index 0 to 6 to one of the lbl...DB labels inside PnlDate and returns that label's
    ''' text with every "/" removed, as the date key for FindData. An index outside 0 to 6 leaves
    ''' strDay empty, so the search is for "lblDB". Indexing (0) throws when no matching control
    ''' exists.
    ''' </summary>
    Private Function GetDay(ByVal prmWeekDay As Integer) As String
        Dim strDay As String = String.Empty

        Select Case prmWeekDay
            Case 1
                strDay = "Getu"
            Case 2
                strDay = "Ka"
            Case 3
                strDay = "Sui"
            Case 4
                strDay = "Moku"
            Case 5
                strDay = "Kin"
            Case 6
                strDay = "Do"
            Case 0
                strDay = "Niti"

        End Select

        '「/」削除
        Return DirectCast(PnlDate.Controls.Find("lbl" & strDay & "DB", True)(0), Label).Text.Replace("/", "")

    End Function

    ''' <summary>
    ''' Selects what ChgF_SyuuanJisu does; this file only passes CalcOnly.
    ''' </summary>
    Public Enum SJisuExecKbn As Integer
        All = 0
        SubjSet = 1
        colDispChg = 2
        CalcOnly = 3
    End Enum

    ''' <summary>
    ''' Plan kind. Yotei is 0, the only YojitsuKbn value the class-plan copy accepts.
    ''' </summary>
    Public Enum YJKbn As Integer
        Yotei = 0
        Jisseki = 1
    End Enum

    ''' <summary>
    ''' Fixed column positions from 0 to 11, one per name.
    ''' </summary>
    Public Enum sprcolIdx As Integer
        SubjectNm = 0
        SubjectSeqNo = 1
        KeiKbn = 2
        YoteiNum = 3
        Yotei = 4
        JissekiNum = 5
        Jisseki = 6
        PM = 7
        Jisu = 8
        YoteiTotal = 9
        JissekiTotal = 10
        Zan = 11
    End Enum

    ''' <summary>
    ''' Start-up mode. GetJidoId reads the id from cmbClass only in 全校 mode.
    ''' </summary>
    Public Enum 起動モード As Integer
        通常 = 0
        全校 = 1
    End Enum

End Class

''' <summary>
''' OnMouseWheel is overridden with an empty body and never calls the base method. As a result, this
''' override neither scrolls the panel nor raises its MouseWheel event.
''' </summary>
Friend Class customPanel
    Inherits Panel

    ' プロパティでたまにマウスホイールイベントが発生するのを回避
    Private Const WM_MOUSEWHEEL As Integer = &H20A

    Protected Overrides Sub OnMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

End Class
