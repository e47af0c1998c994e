' Builds the right-click menu for one edit box on the weekly plan panel. Every menu gets cut, copy
' and paste. For boxes whose names match none of the excluded patterns, the three subject combos
' that share the box's name are read, and each selected subject becomes a lookup key. That key
' picks unit entries from mnvc and their material entries from Meate. Each subject found adds one
' top-level item holding its units, and each unit holds a header item plus its materials; all
' clicks below these go to Syuantxt_Click. The result is left in the cms and Menu fields rather
' than returned.
Imports ComClass
Imports ComDB.clsDB
Imports FarPoint.Win.Spread

Partial Public Class F_Syuuan
    Inherits F_SyuuanMain

#Region "月間指導計画 代案機能"

#Region "メニュー作成"
    ''' <summary>
    ''' activetxt's Name alone decides which branch runs and which combos are read, so renaming a
    ''' box changes what its menu offers.
    ''' </summary>
    Private Sub subContextMakeMenu(ByVal activetxt As ComControl.ComEdit)

        ' A fresh strip is built on every call and replaces the one in cms, so items from an
        ' earlier box never carry over.
        cms = New ContextMenuStrip
        ' The three edit items are added before the name checks, so every box, even an excluded
        ' one, gets at least cut, copy and paste.
        MenuA = cms.Items.Add("切り取り")
        AddHandler MenuA.Click, New System.EventHandler(AddressOf tsmCat_Click)
        MenuB = cms.Items.Add("コピー")
        AddHandler MenuB.Click, New System.EventHandler(AddressOf tsmCopy_Click)
        MenuC = cms.Items.Add("貼り付け")
        AddHandler MenuC.Click, New System.EventHandler(AddressOf tsmPaste_Click)

        '以下でないとコンテキストメニューを出さない
        If activetxt.Name.IndexOf("txtGetuE") > -1 Then
            'OK
        ElseIf activetxt.Name.IndexOf("txtKaE") > -1 Then
            ' A txtGetuE box and each of these names all end with only the three edit items; only
            ' names matching none of the patterns reach the unit submenus below. IndexOf matches
            ' substrings and the checks run in order, so a name such as "txtMemo2" also stops
            ' here.
            Exit Sub
        ElseIf activetxt.Name.IndexOf("txtSuiE") > -1 Then
            Exit Sub
        ElseIf activetxt.Name.IndexOf("txtMokuE") > -1 Then
            Exit Sub
        ElseIf activetxt.Name.IndexOf("txtKinE") > -1 Then
            Exit Sub
        ElseIf activetxt.Name.IndexOf("txtDoE") > -1 Then
            Exit Sub
        ElseIf activetxt.Name.IndexOf("txtNitiE") > -1 Then
            Exit Sub
        ElseIf activetxt.Name.IndexOf("txtMemo") > -1 Then
            Exit Sub
        Else

            ' Each combo holds one subject selected for this box's slot; up to three subject menus
            ' can come from them.
            Dim cmbA As ComControl.ComClassicComboBox2 = Nothing
            Dim cmbB As ComControl.ComClassicComboBox2 = Nothing
            Dim cmbC As ComControl.ComClassicComboBox2 = Nothing
            ' Combo names come from the box name, e.g. a box named "txtX" maps to "cmbX", and then
            ' to "cmbX_1", "cmbX_2" and "cmbX_3".
            Dim DayOfWeek As String = activetxt.Name.Replace("txt", "cmb")

            Dim shidou As Integer = 0
            Dim maxcnt As Integer = 0

            '先生側専用
            '教科表示コンボの参照
            cmbA = PnlSyuuan.Controls.Find(DayOfWeek + "_1", True)(0)
            ' Find searches all nested controls under PnlSyuuan, and the first match is taken by
            ' index, so each of the three combos must exist for any box that reaches this branch.
            cmbB = PnlSyuuan.Controls.Find(DayOfWeek + "_2", True)(0)
            cmbC = PnlSyuuan.Controls.Find(DayOfWeek + "_3", True)(0)

            ' With no unit data loaded there is nothing to offer, so the menu keeps only the edit
            ' items.
            If mnvc.Count = 0 Then
                Exit Sub
            End If

            ' Keys are taken once and walked three times below, once per combo slot.
            Dim keys As String() = mnvc.AllKeys
            Dim checkNM As String = String.Empty
            Dim checkNM2 As String = String.Empty
            Dim checkNM3 As String = String.Empty
            Dim subNM As String = String.Empty
            Dim subNM2 As String = String.Empty
            Dim subNM3 As String = String.Empty

            Dim cls As ComClass.JD_MSUBJECT = Nothing

            Dim SyuPrin As ComTeacher.TC_PRINT_DEFAULT = Nothing
            ' The S01 flag of this print default picks the key form. "1" means subject-name keys
            ' such as "<name>_<year>"; anything else means subject-code keys such as
            ' "<code>_<year>".
            SyuPrin = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.週案参照単元()

            If SyuPrin.S01 = "1" Then

                ' "-" or blank means the slot has no subject; its key and caption stay unset, and
                ' later loops find no menu for it.
                If cmbA.Text.Trim <> "-" And cmbA.Text.Trim <> "" Then
                    ' The combo text is looked up to get the subject's code and year (SenkaNen).
                    ' The result is used without a Nothing check, so the text must match an entry.
                    cls = C_CL.L_JD_MSUBJECT.FindData2(cmbA.Text.Trim)

                    ' For the Teacher category the year comes from the subject record (SenkaNen).
                    ' Otherwise it comes from the global year G_Nen, and the combo text itself is
                    ' used as the name.
                    If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.Teacher) Then
                        ' This subject code is keyed and shown under the plain name "家庭科", e.g.
                        ' SenkaNen 2 gives caption "家庭科2年" and key "家庭科_2".
                        If cls.SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.江陵高校家庭科) Then
                            subNM = "家庭科" & cls.SenkaNen.ToString & "年"
                            checkNM = "家庭科_" & cls.SenkaNen.ToString
                        ElseIf cls.SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科) AndAlso cls.SenkaNen < 5 Then
                            ' 理科 in years below 5 is shown and keyed under subject 14's name
                            ' instead of its own, e.g. year 3 gives key "<name of 14>_3".
                            subNM = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(14).SubjectNm & cls.SenkaNen.ToString & "年"
                            checkNM = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(14).SubjectNm & "_" & cls.SenkaNen.ToString
                        Else
                            ' General case, e.g. a subject named "A" with SenkaNen 2 gives caption
                            ' "A2年" and key "A_2". The caption is what the menu shows; the key
                            ' must match a key in mnvc exactly.
                            subNM = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(cls.SubjectCd).SubjectNm & cls.SenkaNen.ToString & "年"
                            checkNM = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(cls.SubjectCd).SubjectNm & "_" & cls.SenkaNen.ToString
                        End If
                    Else
                        ' Non-teacher case, e.g. combo text "A" with G_Nen 4 gives caption "A" and
                        ' key "A_4".
                        subNM = cmbA.Text.Trim
                        checkNM = subNM & "_" & ComShare.GL.clsGlobal.G_Nen.ToString
                    End If


                End If

                ' Same rules as the first slot, filling the second key and caption.
                If cmbB.Text.Trim <> "-" And cmbB.Text.Trim <> "" Then
                    cls = C_CL.L_JD_MSUBJECT.FindData2(cmbB.Text.Trim)

                    If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.Teacher) Then
                        If cls.SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.江陵高校家庭科) Then
                            subNM2 = "家庭科" & cls.SenkaNen.ToString & "年"
                            checkNM2 = "家庭科_" & cls.SenkaNen.ToString
                        ElseIf cls.SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科) AndAlso cls.SenkaNen < 5 Then
                            subNM2 = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(14).SubjectNm & cls.SenkaNen.ToString & "年"
                            checkNM2 = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(14).SubjectNm & "_" & cls.SenkaNen.ToString
                        Else
                            subNM2 = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(cls.SubjectCd).SubjectNm & cls.SenkaNen.ToString & "年"
                            checkNM2 = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(cls.SubjectCd).SubjectNm & "_" & cls.SenkaNen.ToString
                        End If
                    Else
                        subNM2 = cmbB.Text.Trim
                        checkNM2 = subNM2 & "_" & ComShare.GL.clsGlobal.G_Nen.ToString
                    End If

                End If

                ' Same rules again for the third slot.
                If cmbC.Text.Trim <> "-" And cmbC.Text.Trim <> "" Then
                    cls = C_CL.L_JD_MSUBJECT.FindData2(cmbC.Text.Trim)

                    If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.Teacher) Then
                        If cls.SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.江陵高校家庭科) Then
                            subNM3 = "家庭科" & cls.SenkaNen.ToString & "年"
                            checkNM3 = "家庭科_" & cls.SenkaNen.ToString
                        ElseIf cls.SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科) AndAlso cls.SenkaNen < 5 Then
                            subNM3 = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(14).SubjectNm & cls.SenkaNen.ToString & "年"
                            checkNM3 = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(14).SubjectNm & "_" & cls.SenkaNen.ToString
                        Else
                            subNM3 = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(cls.SubjectCd).SubjectNm & cls.SenkaNen.ToString & "年"
                            checkNM3 = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(cls.SubjectCd).SubjectNm & "_" & cls.SenkaNen.ToString
                        End If
                    Else
                        subNM3 = cmbC.Text.Trim
                        checkNM3 = subNM3 & "_" & ComShare.GL.clsGlobal.G_Nen.ToString
                    End If

                End If


            Else

                ' Code-key mode: the key is built from the numeric SubjectCd, so a subject can
                ' match mnvc without any name lookup.
                If cmbA.Text.Trim <> "-" And cmbA.Text.Trim <> "" Then
                    cls = C_CL.L_JD_MSUBJECT.FindData2(cmbA.Text.Trim)

                    If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.Teacher) Then
                        If cls.SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科) AndAlso cls.SenkaNen < 5 Then
                            ' 理科 below year 5 is keyed under code 14. Here the year test uses
                            ' SenkaNen; for non-teachers it uses G_Nen below. The assignment
                            ' changes the SubjectCd of the object FindData2 returned.
                            cls.SubjectCd = 14
                        End If
                    Else
                        If cls.SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科) AndAlso ComShare.GL.clsGlobal.G_Nen < 5 Then
                            cls.SubjectCd = 14
                        End If
                    End If

                    ' Example: SubjectCd 3 with SenkaNen 2 gives "3_2" for a teacher. A
                    ' non-teacher with G_Nen 4 gets "3_4".
                    If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.Teacher) Then
                        checkNM = cls.SubjectCd.ToString & "_" & cls.SenkaNen.ToString
                    Else
                        checkNM = cls.SubjectCd.ToString & "_" & ComShare.GL.clsGlobal.G_Nen.ToString
                    End If

                    If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.Teacher) Then
                        ' The caption uses the possibly remapped code, so 理科 below year 5 shows
                        ' subject 14's name plus the year.
                        subNM = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(cls.SubjectCd).SubjectNm & cls.SenkaNen.ToString & "年"
                    Else
                        ' Non-teachers see the record's own SubjectNm with no year suffix, even
                        ' when the key was remapped to code 14.
                        subNM = cls.SubjectNm
                    End If

                End If

                ' Second slot, same code-key rules.
                If cmbB.Text.Trim <> "-" And cmbB.Text.Trim <> "" Then
                    cls = C_CL.L_JD_MSUBJECT.FindData2(cmbB.Text.Trim)

                    If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.Teacher) Then
                        If cls.SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科) AndAlso cls.SenkaNen < 5 Then
                            cls.SubjectCd = 14
                        End If
                    Else
                        If cls.SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科) AndAlso ComShare.GL.clsGlobal.G_Nen < 5 Then
                            cls.SubjectCd = 14
                        End If
                    End If

                    If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.Teacher) Then
                        checkNM2 = cls.SubjectCd.ToString & "_" & cls.SenkaNen.ToString
                    Else
                        checkNM2 = cls.SubjectCd.ToString & "_" & ComShare.GL.clsGlobal.G_Nen.ToString
                    End If

                    If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.Teacher) Then
                        subNM2 = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(cls.SubjectCd).SubjectNm & cls.SenkaNen.ToString & "年"
                    Else
                        subNM2 = cls.SubjectNm
                    End If

                End If

                ' Third slot, same code-key rules.
                If cmbC.Text.Trim <> "-" And cmbC.Text.Trim <> "" Then
                    cls = C_CL.L_JD_MSUBJECT.FindData2(cmbC.Text.Trim)

                    If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.Teacher) Then
                        If cls.SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科) AndAlso cls.SenkaNen < 5 Then
                            cls.SubjectCd = 14
                        End If
                    Else
                        If cls.SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科) AndAlso ComShare.GL.clsGlobal.G_Nen < 5 Then
                            cls.SubjectCd = 14
                        End If
                    End If

                    If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.Teacher) Then
                        checkNM3 = cls.SubjectCd.ToString & "_" & cls.SenkaNen.ToString
                    Else
                        checkNM3 = cls.SubjectCd.ToString & "_" & ComShare.GL.clsGlobal.G_Nen.ToString
                    End If

                    If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.Teacher) Then
                        subNM3 = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(cls.SubjectCd).SubjectNm & cls.SenkaNen.ToString & "年"
                    Else
                        subNM3 = cls.SubjectNm
                    End If

                End If

            End If

            ' The code of 進路教科, formatted as "<code>_<G_Nen>", is the one key whose units get a
            ' "教材名のみ" header instead of "単元名のみ". Only the code form is compared, so name-mode keys
            ' always take the "単元名のみ" path.
            shidou = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.進路教科)

            ' The first matching key adds one top-level item; the loop then stops, so one slot
            ' yields at most one item.
            For Each keyN As String In keys

                If keyN = checkNM Then

                    MenuE = cms.Items.Add(subNM)

                    ' A key can hold several unit values; each one becomes a submenu item in the
                    ' order stored.
                    Dim tanvalues As String() = mnvc.GetValues(checkNM)
                    Dim meatevalues As String()


                    If Not tanvalues Is Nothing Then

                        '単元に戻す
                        For Each val As String In tanvalues

                            ' Each unit value contains "BRIDEZA" (fncGetTangen). The part after it
                            ' becomes the caption, and the whole unsplit value is the key into
                            ' Meate for that unit's materials.
                            Dim menuF0 As String() = Split(val, "BRIDEZA")
                            ' menuF0(1) must exist, so every unit value needs the separator; a
                            ' value without it has no second element.
                            Dim subitem As New ToolStripMenuItem(menuF0(1))

                            MenuE.DropDownItems.Add(subitem)

                            ' Both branches build the same shape. One header item tagged "Tangen"
                            ' comes first, then one item per material tagged "Meate"; only the
                            ' header text differs between the branches.
                            If checkNM <> shidou.ToString & "_" & ComShare.GL.clsGlobal.G_Nen.ToString Then
                                '教材に戻す
                                meatevalues = Meate.GetValues(val)

                                '単元名のみ
                                Dim subitem2 As New ToolStripMenuItem
                                subitem2.Tag = "Tangen"
                                subitem2.Text = "「---単元名のみ---」"
                                subitem2.BackColor = Color.MistyRose
                                subitem.DropDownItems.Add(subitem2)
                                ' A unit with no entries in Meate still gets its header item, so
                                ' every unit submenu opens to at least one choice.
                                If Not meatevalues Is Nothing Then

                                    For Each mval As String In meatevalues
                                        Dim subitem3 As New ToolStripMenuItem
                                        subitem3.Tag = "Meate"
                                        subitem3.Text = mval
                                        subitem3.BackColor = Color.MistyRose
                                        subitem.DropDownItems.Add(subitem3)
                                    Next

                                End If

                            ElseIf checkNM = shidou.ToString & "_" & ComShare.GL.clsGlobal.G_Nen.ToString Then
                                ' Materials are looked up by the whole unsplit unit value, not by
                                ' its caption.
                                meatevalues = Meate.GetValues(val)

                                '教材名のみ
                                Dim subitem2 As New ToolStripMenuItem
                                ' The header keeps the "Tangen" tag here too, so it is tagged the
                                ' same as in the branch above.
                                subitem2.Tag = "Tangen"
                                subitem2.Text = "「---教材名のみ---」"
                                subitem2.BackColor = Color.MistyRose
                                subitem.DropDownItems.Add(subitem2)

                                If Not meatevalues Is Nothing Then

                                    For Each mval As String In meatevalues
                                        Dim subitem3 As New ToolStripMenuItem
                                        subitem3.Tag = "Meate"
                                        subitem3.Text = mval
                                        subitem3.BackColor = Color.MistyRose
                                        subitem.DropDownItems.Add(subitem3)
                                    Next

                                End If

                            End If

                            ' This handler on each unit item receives clicks on its header and
                            ' material items. Those carry a Tag, while the unit item itself has
                            ' none.
                            AddHandler subitem.DropDownItemClicked, New System.Windows.Forms.ToolStripItemClickedEventHandler(AddressOf Syuantxt_Click)
                        Next

                        ' This handler on the top-level item receives clicks on the unit items
                        ' directly under it, so the same handler serves both levels.
                        AddHandler MenuE.DropDownItemClicked, New System.Windows.Forms.ToolStripItemClickedEventHandler(AddressOf Syuantxt_Click)

                    End If

                    ' Exit only after a match, so the key loop costs at most one pass per slot.
                    Exit For

                End If

            Next

            ' Second slot pass; it builds MenuF from checkNM2 in the same way as the first pass.
            For Each keyN As String In keys

                If keyN = checkNM2 Then

                    ' If the second combo holds the same subject and year as the first, its menu
                    ' would repeat the first one's, so it is skipped; the loop still stops at the
                    ' match.
                    If Not checkNM = checkNM2 Then
                        ' subNM2 is the caption set for the second slot above; an empty caption
                        ' here would still add an item.
                        MenuF = cms.Items.Add(subNM2)
                        Dim tanvalues As String() = mnvc.GetValues(checkNM2)
                        Dim meatevalues As String()

                        If Not tanvalues Is Nothing Then

                            '単元に戻す
                            For Each val As String In tanvalues

                                Dim menuF0 As String() = Split(val, "BRIDEZA")
                                Dim subitem As New ToolStripMenuItem(menuF0(1))

                                MenuF.DropDownItems.Add(subitem)

                                ' Same header-and-materials split as the first pass, with the 進路教科
                                ' test made on checkNM2.
                                If checkNM2 <> shidou.ToString & "_" & ComShare.GL.clsGlobal.G_Nen.ToString Then
                                    '教材に戻す
                                    meatevalues = Meate.GetValues(val)

                                    '単元名のみ
                                    Dim subitem2 As New ToolStripMenuItem
                                    subitem2.Tag = "Tangen"
                                    subitem2.Text = "「---単元名のみ---」"
                                    subitem2.BackColor = Color.MistyRose
                                    subitem.DropDownItems.Add(subitem2)
                                    If Not meatevalues Is Nothing Then

                                        For Each mval As String In meatevalues
                                            Dim subitem3 As New ToolStripMenuItem
                                            subitem3.Tag = "Meate"
                                            subitem3.Text = mval
                                            subitem3.BackColor = Color.MistyRose
                                            subitem.DropDownItems.Add(subitem3)
                                        Next

                                    End If


                                ElseIf checkNM2 = shidou.ToString & "_" & ComShare.GL.clsGlobal.G_Nen.ToString Then
                                    meatevalues = Meate.GetValues(val)

                                    '教材名のみ
                                    Dim subitem2 As New ToolStripMenuItem
                                    subitem2.Tag = "Tangen"
                                    subitem2.Text = "「---教材名のみ---」"
                                    subitem2.BackColor = Color.MistyRose
                                    subitem.DropDownItems.Add(subitem2)

                                    If Not meatevalues Is Nothing Then

                                        For Each mval As String In meatevalues
                                            Dim subitem3 As New ToolStripMenuItem
                                            subitem3.Tag = "Meate"
                                            subitem3.Text = mval
                                            subitem3.BackColor = Color.MistyRose
                                            subitem.DropDownItems.Add(subitem3)
                                        Next

                                    End If


                                End If

                                ' The per-unit handler serves header and material clicks for this
                                ' slot, as in the first pass.
                                AddHandler subitem.DropDownItemClicked, New System.Windows.Forms.ToolStripItemClickedEventHandler(AddressOf Syuantxt_Click)
                            Next

                            AddHandler MenuF.DropDownItemClicked, New System.Windows.Forms.ToolStripItemClickedEventHandler(AddressOf Syuantxt_Click)

                        End If
                    End If

                    ' Stops after the first key equal to checkNM2, whether or not a menu was
                    ' added.
                    Exit For
                End If
            Next

            ' Third slot pass; it builds MenuG from checkNM3.
            For Each keyN As String In keys

                If keyN = checkNM3 Then

                    ' Skipped when the third key repeats either earlier key, so each distinct
                    ' subject and year appears once however many combos select it.
                    If Not checkNM = checkNM3 And Not checkNM2 = checkNM3 Then
                        MenuG = cms.Items.Add(subNM3)
                        Dim tanvalues As String() = mnvc.GetValues(checkNM3)
                        Dim meatevalues As String()

                        If Not tanvalues Is Nothing Then

                            '単元に戻す
                            For Each val As String In tanvalues

                                Dim menuF0 As String() = Split(val, "BRIDEZA")
                                Dim subitem As New ToolStripMenuItem(menuF0(1))

                                MenuG.DropDownItems.Add(subitem)

                                ' Same split as before, tested on checkNM3.
                                If checkNM3 <> shidou.ToString & "_" & ComShare.GL.clsGlobal.G_Nen.ToString Then
                                    '教材に戻す
                                    meatevalues = Meate.GetValues(val)

                                    '単元名のみ
                                    Dim subitem2 As New ToolStripMenuItem
                                    subitem2.Tag = "Tangen"
                                    subitem2.Text = "「---単元名のみ---」"
                                    subitem2.BackColor = Color.MistyRose
                                    subitem.DropDownItems.Add(subitem2)
                                    If Not meatevalues Is Nothing Then

                                        For Each mval As String In meatevalues
                                            Dim subitem3 As New ToolStripMenuItem
                                            subitem3.Tag = "Meate"
                                            subitem3.Text = mval
                                            subitem3.BackColor = Color.MistyRose
                                            subitem.DropDownItems.Add(subitem3)
                                        Next

                                    End If


                                ElseIf checkNM3 = shidou.ToString & "_" & ComShare.GL.clsGlobal.G_Nen.ToString Then
                                    meatevalues = Meate.GetValues(val)

                                    '教材名のみ
                                    Dim subitem2 As New ToolStripMenuItem
                                    subitem2.Tag = "Tangen"
                                    subitem2.Text = "「---教材名のみ---」"
                                    subitem2.BackColor = Color.MistyRose
                                    subitem.DropDownItems.Add(subitem2)

                                    If Not meatevalues Is Nothing Then

                                        For Each mval As String In meatevalues
                                            Dim subitem3 As New ToolStripMenuItem
                                            subitem3.Tag = "Meate"
                                            subitem3.Text = mval
                                            subitem3.BackColor = Color.MistyRose
                                            subitem.DropDownItems.Add(subitem3)
                                        Next

                                    End If


                                End If

                                ' Unit-level handler for this slot's header and material items.
                                AddHandler subitem.DropDownItemClicked, New System.Windows.Forms.ToolStripItemClickedEventHandler(AddressOf Syuantxt_Click)
                            Next

                            AddHandler MenuG.DropDownItemClicked, New System.Windows.Forms.ToolStripItemClickedEventHandler(AddressOf Syuantxt_Click)

                        End If
                    End If

                    ' Ends the last pass; the finished menu stays in cms for the caller to show.
                    Exit For
                End If
            Next

        End If

    End Sub


#End Region


#End Region

End Class
