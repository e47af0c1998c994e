' Sets up the weekly plan print or Excel export dialog when it loads. P_PRINT switches the
' wording, icon and visible panels between printing and exporting. The week, month, paper and
' layout choices are then filled, and role-dependent option panels are shown. Saved defaults are
' restored afterwards, and finally every control gets references to the other controls that share
' its link key. All six public properties are read throughout OnLoad, so the caller must set them
' before showing the form.
Imports ComShare
Imports ComTeacher
Imports ComClass

Partial Class F_SyuuanPrint2021
    Inherits ComControl.ComHimaSubFormA

#Region "生成されたコード"

#End Region

    ''' <summary>
    ''' Works in one fixed order: base load, text and layout switching, list filling,
    ''' LoadPrintDefault, role overrides, then the reflection-based control linking.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        ChangeText(Me.Controls)

        ' The "〇〇" placeholder in the title and group caption becomes 印刷 (print) or 出力 (output).
        If P_PRINT = True Then
            TitleString = TitleString.Replace("〇〇", "印刷")
            grpKamoku.Text = grpKamoku.Text.Replace("〇〇", "印刷")
            IconImage = "アイコン_印刷"
        Else
            TitleString = TitleString.Replace("〇〇", "出力")
            grpKamoku.Text = grpKamoku.Text.Replace("〇〇", "出力")
            IconImage = "アイコン_Excel出力"
        End If

        ' Paper size settings only apply to printing, so these panels stay hidden in export mode.
        pnlPaper1.Visible = P_PRINT
        pnlPaper2.Visible = P_PRINT
        grpPaper3.Visible = P_PRINT

        ' In export mode the font panels take over the hidden paper panels' positions. In print
        ' mode the pnlYosiki panel is hidden and the font panel takes its place.
        If P_PRINT = False Then
            pnlFont1.Location = pnlPaper1.Location
            pnlFont2.Location = pnlPaper2.Location
            rdbHansei.Visible = True
            cmbGaki.Visible = True
        Else
            pnlYosiki.Visible = False
            pnlFont.Location = pnlYosiki.Location
            rdbHansei.Visible = False
            cmbGaki.Visible = False
        End If

        ' The tab at index 3 stays only when exporting outside 全校 mode. In every other case it is
        ' removed by position, so the designer's tab order must keep at least four tabs.
        If Not (P_PRINT = False AndAlso Me.SyuuanMode <> F_Syuuan2021.Enum起動モード.全校) Then
            tabPrint.TabPages.RemoveAt(3)
        End If

        If Me.SyuuanMode = F_Syuuan2021.Enum起動モード.全校 Then
            '先生、組は常に手入力
            txtTeacher1.保存 = False
            txtTeacher2.保存 = False
            txtTeacher3.保存 = False
            txtKumi1.保存 = False
            txtKumi2.保存 = False
            txtKumi3.保存 = False
        End If

        'レイアウトの差（調整）
        txtSyuuan3.Location = txtSyuuan1.Location
        txtJisuu3.Location = txtJisuu1.Location
        txtSyuuan4.Location = txtSyuuan2.Location
        txtJisuu4.Location = txtJisuu2.Location

        ' PRINT_DEFAULT is read here, before LoadPrintDefault runs further down.
        PRINT_DEFAULT = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.週案印刷情報(ComDB.DBGlobal.G_TC)

        ' A P_YJ of 0 selects the rdbYotei radios on the first two tabs, and any other value
        ' selects the rdbJissi ones.
        If Me.P_YJ = 0 Then
            rdbYotei1.Checked = True
            rdbYotei2.Checked = True
        Else
            rdbJissi1.Checked = True
            rdbJissi2.Checked = True
        End If
        ' The handler is called directly so its dependent settings are applied even if setting
        ' Checked raised no event.
        rdbYote_CheckedChanged(rdbYotei1, EventArgs.Empty)

        rdbNow1.Checked = True
        rdbNow2.Checked = True

        ' Only the From combos are preset to P_WEEK; the To combos keep whatever Initialize
        ' selects.
        cmbFrom1.Initialize(P_TCN, GL.clsGlobal.G_Gaki)
        cmbFrom1.SelectedValue = P_WEEK
        cmbTo1.Initialize(P_TCN, GL.clsGlobal.G_Gaki)
        cmbFrom2.Initialize(P_TCN, GL.clsGlobal.G_Gaki)
        cmbFrom2.SelectedValue = P_WEEK
        cmbTo2.Initialize(P_TCN, GL.clsGlobal.G_Gaki)
        cmbFrom3.Initialize(P_TCN, GL.clsGlobal.G_Gaki)
        cmbFrom3.SelectedValue = P_WEEK
        cmbTo3.Initialize(P_TCN, GL.clsGlobal.G_Gaki)

        ' Each combo offers a different set of sizes: A4/B4/B5, A4/B5, A4/B4, then A4/B4/A3. Index
        ' 0 makes A4 the starting choice in all of them.
        cmbPaper1.Items.Clear()
        cmbPaper1.Items.Add(New PaperSizeItem("A4", mdlSyuuanPrint.PaperSize.A4))
        cmbPaper1.Items.Add(New PaperSizeItem("B4", mdlSyuuanPrint.PaperSize.B4))
        cmbPaper1.Items.Add(New PaperSizeItem("B5", mdlSyuuanPrint.PaperSize.B5))
        cmbPaper1.SelectedIndex = 0
        cmbPaper2.Items.Clear()
        cmbPaper2.Items.Add(New PaperSizeItem("A4", mdlSyuuanPrint.PaperSize.A4))
        cmbPaper2.Items.Add(New PaperSizeItem("B5", mdlSyuuanPrint.PaperSize.B5))
        cmbPaper2.SelectedIndex = 0
        cmbPaper3.Items.Clear()
        cmbPaper3.Items.Add(New PaperSizeItem("A4", mdlSyuuanPrint.PaperSize.A4))
        cmbPaper3.Items.Add(New PaperSizeItem("B4", mdlSyuuanPrint.PaperSize.B4))
        cmbPaper3.SelectedIndex = 0

        cmbPaper4.Items.Clear()
        cmbPaper4.Items.Add(New PaperSizeItem("A4", mdlSyuuanPrint.PaperSize.A4))
        cmbPaper4.Items.Add(New PaperSizeItem("B4", mdlSyuuanPrint.PaperSize.B4))
        cmbPaper4.Items.Add(New PaperSizeItem("A3", mdlSyuuanPrint.PaperSize.A3))
        cmbPaper4.SelectedIndex = 0

        ' cmbPaper5 holds only A3 and sits exactly over cmbPaper3. It is hidden further down.
        cmbPaper5.Items.Clear()
        cmbPaper5.Items.Add(New PaperSizeItem("A3", mdlSyuuanPrint.PaperSize.A3))
        cmbPaper5.SelectedIndex = 0
        cmbPaper5.Location = cmbPaper3.Location

        cmbLayout1.Items.Clear()
        cmbLayout1.Items.Add("タテ")
        cmbLayout1.Items.Add("ヨコ")
        cmbLayout1.SelectedIndex = 0
        cmbLayout2.Items.Clear()
        cmbLayout2.Items.Add("タテ")
        cmbLayout2.Items.Add("ヨコ")
        cmbLayout2.SelectedIndex = 0
        ' cmbLayout3 gets no SelectedIndex, so it stays at -1 unless a saved default or the user
        ' picks a value.
        cmbLayout3.Items.Clear()
        cmbLayout3.Items.Add("タテ")
        cmbLayout3.Items.Add("ヨコ")

        cmbSyuuanFont1.Initialize()
        cmbMemoFont1.Initialize()
        cmbSyuuanFont2.Initialize()
        cmbMemoFont2.Initialize()

        ' The month comes from characters 5-6 of WeekF; for example "07" there yields 7. WeekF
        ' must therefore have at least six characters with digits in that slot. The even-numbered
        ' month combos always start at 4.
        cmbMonth1.Initialize(CInt(P_WEEK.WeekF.Substring(4, 2)))
        cmbMonth2.Initialize(4)
        cmbMonth3.Initialize(CInt(P_WEEK.WeekF.Substring(4, 2)))
        cmbMonth4.Initialize(4)
        cmbMonth5.Initialize(CInt(P_WEEK.WeekF.Substring(4, 2)))
        cmbMonth6.Initialize(4)
        cmbMonth7.Initialize(CInt(P_WEEK.WeekF.Substring(4, 2)))

        ArrangeKamoku()
        LoadKamoku()
        ' The group is placed 144 pixels below grpJisuu's top and stays hidden until shown
        ' elsewhere.
        grpKamoku.Location = New Point(grpJisuu.Left, grpJisuu.Top + 144)
        grpKamoku.Visible = False
        cmbPaper5.Visible = False

        If P_PRINT = False Then chkColor.Enabled = False

        ' Runs only for exports in 通常 mode by a user whose teacher type is not 事務. Administrators
        ' get the full option set, and other users get only rdbTusin4 and pnlOption4.
        If P_PRINT = False AndAlso GL.clsGlobal.G_TeacherKbn.ToString <> CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.事務) AndAlso Me.SyuuanMode = F_Syuuan2021.Enum起動モード.通常 Then

            If GL.clsGlobal.G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.管理者) Then
                ' All four option panels are stacked in one spot, and only pnlOption1 is visible
                ' at first.
                pnlOption2.Location = pnlOption1.Location
                pnlOption3.Location = pnlOption1.Location
                pnlOption4.Location = pnlOption1.Location

                cmbTuMonth1.Initialize(CInt(P_WEEK.WeekF.Substring(4, 2)))
                cmbTuMonth2.Initialize(CInt(P_WEEK.WeekF.Substring(4, 2)))
                cmbTuWeek.Initialize(P_TCN, GL.clsGlobal.G_Gaki)
                cmbTuWeek.SelectedValue = P_WEEK

                cmbRenkeiWeek1.Initialize(P_TCN, GL.clsGlobal.G_Gaki)
                cmbRenkeiWeek2.Initialize(P_TCN, GL.clsGlobal.G_Gaki)

                cmbRenkeiWeek1.SelectedValue = P_WEEK
                cmbRenkeiWeek2.SelectedValue = P_WEEK

                cmbRenkeiGaki.Initialize(P_TCN, False)


                If P_YJ = 0 Then
                    rdbC4Y.Checked = True
                Else
                    rdbC4J.Checked = True
                End If
                cmbRenkei.SelectedIndex = 0


                pnlOption1.Visible = True
                pnlOption2.Visible = False
                pnlOption3.Visible = False
                pnlOption4.Visible = False

                grpTangen.Visible = False

                cmbTuWeek.Enabled = False
                cmbTuMonth2.Enabled = False

                ' sprKamoku and sprTangen hold references to each other. Each grid's properties
                ' are assigned before its Initialize call.
                sprKamoku.P_CL = P_CL
                sprKamoku.P_TANGEN = sprTangen
                sprKamoku.Initialize()
                sprTangen.P_TCN = P_TCN
                sprTangen.P_CL = P_CL
                sprTangen.P_KYOKA = sprKamoku
                sprTangen.Initialize()
                grpTangen.Visible = False

                ' Calling both handlers directly applies the starting enabled states of the week
                ' and month combos.
                rdbTuGyojo1_CheckedChanged()
                rdbTusin_CheckedChanged()
            Else
                ' The first three tsushin radios are hidden, and rdbTusin4 moves into the first
                ' one's slot as the forced choice.
                rdbTusin1.Visible = False
                rdbTusin2.Visible = False
                rdbTusin3.Visible = False
                rdbTusin4.Location = rdbTusin1.Location
                rdbTusin4.Checked = True

                pnlOption4.Location = pnlOption1.Location
                Panel17.Visible = False

                cmbTuMonth1.Visible = False
                cmbTuWeek.Visible = False
                cmbTuMonth2.Visible = False

                cmbRenkei.Top = cmbTuMonth1.Top

                cmbRenkeiWeek1.Initialize(P_TCN, GL.clsGlobal.G_Gaki)
                cmbRenkeiWeek2.Initialize(P_TCN, GL.clsGlobal.G_Gaki)

                cmbRenkeiWeek1.SelectedValue = P_WEEK
                cmbRenkeiWeek2.SelectedValue = P_WEEK

                cmbRenkeiGaki.Initialize(P_TCN, False)


                If P_YJ = 0 Then
                    rdbC4Y.Checked = True
                Else
                    rdbC4J.Checked = True
                End If

                cmbRenkei.SelectedIndex = 0
            End If

        End If
        ' cmbGaki is disabled before defaults are loaded and only initialized afterwards.
        cmbGaki.Enabled = False

        ' Runs after every list above is filled; the handler call that follows re-applies the
        ' rdbOkinawa1-dependent state.
        LoadPrintDefault(Me.Controls)

        rdbOkinawa1_CheckedChanged()

        cmbGaki.Initialize(P_TCN, True)

        ' For a 担任 teacher the class fields are cleared and locked, and rdbTusin4 is checked.
        ' Because this runs after LoadPrintDefault, it overrides any restored values.
        If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.担任) Then
            txtKumi1.Enabled = False
            txtKumi2.Enabled = False
            txtKumi3.Enabled = False
            txtKumi1.Text = String.Empty
            txtKumi2.Text = String.Empty
            txtKumi3.Text = String.Empty

            rdbTusin4.Checked = True
        End If

        ' Each load replaces the shared G_Report with a new instance.
        ReportUtility.G_Report = New ReportUtility

        '自身のプロパティからフォームのプロパティへの値連携
        '親に対するプロパティの設定
        Dim L_ValueRen As New Dictionary(Of String, List(Of Windows.Forms.Control))
        ' Collects the controls grouped by their link key.
        SetValueRenkei(Me.Controls, L_ValueRen)

        '設定用プロパティ
        Dim L_Prp() As String = {"値連携１", "値連携２"}

        ' In each group, every control gets its peers, in list order, through 値連携１ and then 値連携２.
        ' For a group [A,B,C], A receives B and C, B receives A and C, and C receives A and B. If
        ' a control lacks the property, the index does not advance, so the next peer is tried with
        ' the same property name. A group of one assigns nothing.
        For Each L_Key As String In L_ValueRen.Keys
            Dim L_CtlList As List(Of Windows.Forms.Control) = L_ValueRen(L_Key)
            For L_Org_idx As Integer = 0 To L_CtlList.Count - 1
                Dim L_Org_Ctl As Windows.Forms.Control = L_CtlList(L_Org_idx)

                Dim L_PI_idx As Integer = 0
                For L_idx As Integer = 0 To L_CtlList.Count - 1
                    If L_Org_idx <> L_idx Then
                        Dim L_Ctl As Windows.Forms.Control = L_CtlList(L_idx)
                        Dim L_PI As System.Reflection.PropertyInfo
                        L_PI = L_Org_Ctl.GetType().GetProperty(L_Prp(L_PI_idx))
                        If L_PI IsNot Nothing Then
                            L_PI.SetValue(L_Org_Ctl, L_Ctl)
                            L_PI_idx += 1
                        End If
                    End If
                Next
            Next
        Next

    End Sub

    ''' <summary>
    ''' True for printing and false for Excel export; nearly every visibility choice in OnLoad
    ''' depends on it.
    ''' </summary>
    Public Property P_PRINT As Boolean
    Public Property P_TCN As TCN
    Public Property P_CL As CL
    Public Property P_WEEK As TC_PERIOD_WEEK
    ''' <summary>
    ''' 0 selects the rdbYotei and rdbC4Y radios, and any other value selects the Jissi ones.
    ''' </summary>
    Public Property P_YJ As Integer
    Public Property SyuuanMode As F_Syuuan2021.Enum起動モード

End Class
