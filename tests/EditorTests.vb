Imports Xunit
Imports PRJ_Syuuan

Public Class EditorTests

    ''' <summary>Opens F_Syuuan as the start does for prmTeacher on Wednesday 2026/5/13, runs prmAct once it is shown.</summary>
    Private Shared Sub Run(db As TestDb, prmAct As Action(Of F_Syuuan), Optional teacher As String = "T001")
        db.Fix()
        ' The flag belongs to this call, so a second Run on the same TestDb starts with it false
        ' again.
        Dim shown As Boolean = False
        Using f As F_Syuuan = Ui.Syuuan(teacher, #5/13/2026#)
            AddHandler f.Shown, Sub()
                                    If shown Then Return ' Mono raises Shown again when a settings screen gives the editor back
                                    shown = True
                                    prmAct(f)
                                    ' Clicking btnClose while the editor is still visible ends
                                    ' ShowDialog, which saves the entries the later queries read.
                                    If f.Visible Then Ui.Click(Ui.Find(Of Control)(f, "btnClose"))
                                End Sub
            f.ShowDialog()
        End Using
        ' The test reconnects so that callers can query the database after Run returns.
        ComDB.DBGlobal.G_DB.Connect()
    End Sub

    <Fact>
    Public Sub OpensOnTheWeekOfTheDayAndKeepsWhatWasEnteredAfterClosing()
        Using db As New TestDb
            Run(db, Sub(f)
                        ' Wednesday 5/13 opens the week from Monday 5/11 to Sunday 5/17, shown
                        ' both in cmbWeek and in the Monday and Sunday date labels.
                        Assert.Equal("第6週 5/11～5/17 2026/05/11 2026/05/17", Ui.Find(Of ComboBox)(f, "cmbWeek").Text & " " & Text(f, "lblGetuDB", "lblNitiDB"))
                        Enter(f, "cmbGetuT1_1", "国語")
                        Enter(f, "cmbGetuT1_2", "算数")
                        Enter(f, "txtGetuT1", "ひらがな")
                        Enter(f, "txtGetuE", "遠足")
                        Enter(f, "cmbKaM_1", "音楽")
                        Enter(f, "txtMemo", "持ち物")
                        Enter(f, "txtYobi", "クラブ")
                    End Sub)
            ' Two subjects in Monday period 1 give two modules of 22.5 minutes each (45 together),
            ' and both carry the period's comment.
            Assert.Equal("1/22.5/ひらがな 3/22.5/ひらがな", Rows("SELECT SubjectCd || '/' || Minutes || '/' || Comment FROM D_SYUUAN WHERE YmdDate = '20260511' AND Time = 1 ORDER BY ModuleNo"))
            ' On the next start everything comes back. The double space is the unused third
            ' module, cmbGetuT1_3.
            Run(db, Sub(f) Assert.Equal("国語 算数  ひらがな 遠足 音楽 持ち物 クラブ", Text(f, "cmbGetuT1_1", "cmbGetuT1_2", "cmbGetuT1_3", "txtGetuT1", "txtGetuE", "cmbKaM_1", "txtMemo", "txtYobi")))
        End Using
    End Sub

    ''' <summary>Right-clicks prmBox as the user does; returns the editor's menu that opens.</summary>
    Private Shared Function RightClick(f As F_Syuuan, prmBox As Control) As ContextMenuStrip
        ' The protected OnMouseDown is raised with the right button at (5, 5). The menu is then
        ' read from the editor's non-public cms field.
        Raise(prmBox, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Return DirectCast(GetType(F_Syuuan).GetField("cms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), ContextMenuStrip)
    End Function

    ''' <summary>Clicks the editor's menu item prmName (tsmCat, tsmPaste, tsmClear).</summary>
    Private Shared Sub ClickItem(f As F_Syuuan, prmName As String)
        ' The menu items are looked up by reflection as non-public instance properties.
        ' PerformClick raises their Click the way a user's click does.
        DirectCast(GetType(F_Syuuan).GetProperty(prmName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), ToolStripMenuItem).PerformClick()
    End Sub

    ''' <summary>The right-click menu of a lesson box offers the units (and goals) of the textbook chosen for its subject, in the term of the week.</summary>
    <Fact>
    Public Sub RightClickInsertsAUnitOfTheChosenTextbookAndAGoal()
        Using db As New TestDb
            Run(db, Sub(f)
                        Enter(f, "cmbGetuT1_1", "算数")
                        Dim box = Ui.Find(Of ComControl.ComEdit)(f, "txtGetuT1")
                        Dim cms = RightClick(f, box)
                        ' The first four items are the edit commands. The fifth is named after the
                        ' box's subject and holds the units of that subject's textbook.
                        Assert.Equal("切り取り コピー 貼り付け クリア 算数", String.Join(" ", cms.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text)))
                        Dim units = DirectCast(cms.Items(4), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripMenuItem).ToList()
                        Assert.Equal("「なんばんめ」  /4 「たしざん」  /10", String.Join(" ", units.Select(Function(i) i.Text)))
                        ' Each unit has its own submenu. Item 0 inserts the unit's title line, and
                        ' item 2 of unit 1 inserts one of its goals, as the expected text shows.
                        units(1).DropDownItems(0).PerformClick()
                        cms = RightClick(f, box)
                        DirectCast(DirectCast(cms.Items(4), ToolStripMenuItem).DropDownItems(1), ToolStripMenuItem).DropDownItems(2).PerformClick()
                        cms.Close()
                        Assert.Equal("「たしざん」  /10" & vbCrLf & "「たしざん」  /10" & vbCrLf & "ふえると いくつかを かんがえる" & vbCrLf, box.Text)
                        ' OnValidated is raised by hand because the text changed through the menu
                        ' without the box losing focus. The saved comment is then checked by its
                        ' first 11 characters.
                        Raise(box, "OnValidated", EventArgs.Empty)
                    End Sub)
            Assert.Equal("「たしざん」  /10", Rows("SELECT substr(Comment, 1, 11) FROM D_SYUUAN WHERE YmdDate = '20260511' AND Time = 1"))
        End Using
    End Sub

    ''' <summary>A unit picked from the right-click menu of a box not clicked before is kept after 右, 左 and on the next start, shown there by the 管理職's view, whose 切り取り/貼り付け change nothing.</summary>
    <Fact>
    Public Sub UnitPickedByRightClickOnlyIsKept()
        Using db As New TestDb
            ' The box is right-clicked without being clicked first. The picked unit survives
            ' moving to the next week and back.
            Run(db, Sub(f)
                        Enter(f, "cmbGetuT1_1", "算数")
                        Dim cms = RightClick(f, Ui.Find(Of Control)(f, "txtGetuT1"))
                        DirectCast(DirectCast(cms.Items(4), ToolStripMenuItem).DropDownItems(1), ToolStripMenuItem).DropDownItems(0).PerformClick()
                        cms.Close()
                        For Each b In {"btnNextWeek", "btnBeforeWeek"}   ' a click selects the button, then clicks it
                            Ui.Find(Of Control)(f, b).Select()
                            Ui.Click(Ui.Find(Of Control)(f, b))
                        Next
                        Assert.Equal("「たしざん」  /10", Text(f, "txtGetuT1").Trim())
                    End Sub)
            ' K001 opens on class 1年1組 with the same unit. Cutting the first three characters and
            ' pasting "貼" leave the text unchanged.
            Run(db, Sub(f)
                        Dim box = Ui.Find(Of ComControl.ComEdit)(f, "txtGetuT1")
                        RightClick(f, box)
                        Clipboard.SetText("貼")
                        box.Select(0, 3) : ClickItem(f, "tsmCat") : ClickItem(f, "tsmPaste")
                        Assert.Equal("1年1組 「たしざん」  /10", Text(f, "cmbClass", "txtGetuT1").Trim())
                    End Sub, "K001")
        End Using
    End Sub

    ''' <summary>標準時数の設定 → 戻る keeps the lessons entered before it, on screen and after closing.</summary>
    <Fact>
    Public Sub StandardHoursVisitKeepsTheLessons()
        Using db As New TestDb
            ' Tuesday period 4 is filled, then the standard hours screen is opened and closed
            ' through btnClose. The lesson is still shown and is saved as Comment for 20260512,
            ' period 4.
            Run(db, Sub(f)
                        Enter(f, "cmbKaT4_1", "道徳")
                        Enter(f, "txtKaT4", "moral")
                        Ui.OnNextForm(Sub(t) Ui.Click(Ui.Find(Of Control)(t, "btnClose")))
                        Ui.Click(Ui.Find(Of Control)(f, "btnTukiJisuu"))
                        Assert.Equal("道徳 moral", Text(f, "cmbKaT4_1", "txtKaT4"))
                    End Sub)
            Assert.Equal("moral", Rows("SELECT Comment FROM D_SYUUAN WHERE YmdDate = '20260512' AND Time = 4"))
        End Using
    End Sub

    <Fact>
    Public Sub CutCopyPasteAndClearActOnTheBox()
        Using db As New TestDb
            Run(db, Sub(f)
                        Dim a = Ui.Find(Of ComControl.ComEdit)(f, "txtKaT2")
                        Dim b = Ui.Find(Of ComControl.ComEdit)(f, "txtKaT3")
                        a.Text = "たしざん"
                        ' OnGotFocus is raised to make a box the one the menu acts on. Cut takes
                        ' the selected text from a, and paste puts it into b after b gets focus.
                        Raise(a, "OnGotFocus", EventArgs.Empty)
                        a.SelectAll()
                        ClickItem(f, "tsmCat")
                        Raise(b, "OnGotFocus", EventArgs.Empty)
                        ClickItem(f, "tsmPaste")
                        Assert.Equal("/たしざん", a.Text & "/" & b.Text)
                        ' Clear acts on b, the box that got focus last.
                        ClickItem(f, "tsmClear")
                        Assert.Equal("", b.Text)
                    End Sub)
        End Using
    End Sub

    ''' <summary>A ticked day header makes the day a holiday: its boxes are locked, and the flag is saved with the events.</summary>
    <Fact>
    Public Sub HolidayLocksTheDayAndIsSaved()
        Using db As New TestDb
            Run(db, Sub(f)
                        ' Ticking 水 disables Wednesday's boxes but leaves Thursday's enabled. The
                        ' flag is saved as KyujitsuFlg 1 on 20260513 and is ticked again on the
                        ' next start.
                        Ui.Find(Of CheckBox)(f, "chkSui").Checked = True
                        Assert.False(Ui.Find(Of Control)(f, "txtSuiT1").Enabled)
                        Assert.True(Ui.Find(Of Control)(f, "txtMokuT1").Enabled)
                    End Sub)
            Assert.Equal("20260513 1", Rows("SELECT YmdDate || ' ' || KyujitsuFlg FROM M_YOTEI"))
            Run(db, Sub(f) Assert.True(Ui.Find(Of CheckBox)(f, "chkSui").Checked))
        End Using
    End Sub

    ''' <summary>予定 and 実施 hold their own lessons and memo; 予定の貼付 shows for 実施 only.</summary>
    <Fact>
    Public Sub PlanAndActualKeepTheirOwnLessons()
        Using db As New TestDb
            Run(db, Sub(f)
                        ' Switching to 実施 shows an empty box; the actual text and memo are entered
                        ' separately.
                        Enter(f, "txtGetuT1", "予定の文")
                        Ui.Find(Of RadioButton)(f, "rdbResult").Checked = True
                        Assert.Equal("", Text(f, "txtGetuT1"))
                        Assert.True(Ui.Find(Of Control)(f, "btnPlanPaste").Visible)
                        Enter(f, "txtGetuT1", "実施の文")
                        Enter(f, "txtMemo", "実施のメモ")
                        Ui.Find(Of RadioButton)(f, "rdbPlan").Checked = True
                        ' Back on 予定 the plan text returns and the memo is empty, which gives the
                        ' trailing space.
                        Assert.Equal("予定の文 ", Text(f, "txtGetuT1", "txtMemo"))
                    End Sub)
            ' One row is kept for each kind: YojitsuKbn 0 holds the plan, 1 holds the actual. The
            ' actual memo goes to JMemo and YMemo stays empty.
            Assert.Equal("0 予定の文 1 実施の文", Rows("SELECT YojitsuKbn || ' ' || Comment FROM D_SYUUAN ORDER BY YojitsuKbn"))
            Assert.Equal("/実施のメモ", Rows("SELECT YMemo || '/' || JMemo FROM M_SYUUAN_SAVE"))
        End Using
    End Sub

    ''' <summary>The week buttons move a week, and past the term's last week into the next term; entries stay.</summary>
    <Fact>
    Public Sub WeekButtonsMoveAcrossTheTermAndKeepEntries()
        Using db As New TestDb
            Run(db, Sub(f)
                        ' The next week (Monday 2026/05/18) starts empty, and going back shows the
                        ' Monday entry again.
                        Enter(f, "txtGetuT1", "5月11日")
                        Ui.Click(Ui.Find(Of Control)(f, "btnNextWeek"))
                        Assert.Equal("2026/05/18 ", Text(f, "lblGetuDB", "txtGetuT1"))
                        Ui.Click(Ui.Find(Of Control)(f, "btnBeforeWeek"))
                        Assert.Equal("2026/05/11 5月11日", Text(f, "lblGetuDB", "txtGetuT1"))
                        Dim week = Ui.Find(Of ComboBox)(f, "cmbWeek")
                        ' Picking the last week of the term first puts the next click at the end
                        ' of 1学期.
                        week.SelectedIndex = week.Items.Count - 1
                        Ui.Click(Ui.Find(Of Control)(f, "btnNextWeek"))
                        ' Past the last week the editor moves to 2学期, week 17, which starts on
                        ' Tuesday 9/1. The Monday box is asserted disabled.
                        Assert.Equal("2学期 第17週 9/1～9/6", Ui.Find(Of ComboBox)(f, "cmbGaki").Text & " " & week.Text)
                        Assert.False(Ui.Find(Of Control)(f, "txtGetuT1").Enabled)
                    End Sub)
        End Using
    End Sub

    ''' <summary>The events and morning rows hide (the rows below move up), are renamed, and keep both on the next start.</summary>
    <Fact>
    Public Sub EventAndMorningRowsHideAndAreRenamed()
        Using db As New TestDb
            Run(db, Sub(f)
                        Ui.Find(Of CheckBox)(f, "chkEvent").Checked = False
                        Ui.Find(Of CheckBox)(f, "chkMorning").Checked = False
                        ' The period-1 combo and label are compared with lblEvent's top, read
                        ' after both rows are hidden, so they have moved up into its place.
                        Dim top = Ui.Find(Of Control)(f, "lblEvent").Top
                        Assert.Equal("False False True True", String.Join(" ", Ui.Find(Of Control)(f, "txtGetuE").Visible, Ui.Find(Of Control)(f, "txtGetuM").Visible,
                                                                      Ui.Find(Of Control)(f, "cmbGetuT1_1").Top = top, Ui.Find(Of Control)(f, "lbl1").Top = top))
                        ' Typing in txtMorning renames the morning row's label.
                        Enter(f, "txtMorning", "朝読書")
                        Assert.Equal("朝読書", Text(f, "lblMorning"))
                    End Sub)
            ' M_PLANS keeps both rows hidden (flags 0) and the new morning name.
            Assert.Equal("行事 0 朝読書 0", Rows("SELECT GyoujiNm || ' ' || GyoujiFlg || ' ' || AsaKatudouNm || ' ' || AsaKatudouFlg FROM M_PLANS WHERE TeacherId = 'T001'"))
            Run(db, Sub(f) Assert.Equal("False 朝読書", Ui.Find(Of Control)(f, "txtGetuM").Visible & " " & Text(f, "lblMorning")))
        End Using
    End Sub

    ''' <summary>A teacher whose term record says JidoSyuuan = 1 chooses a pupil; each pupil and the class keep their own plan.</summary>
    <Fact>
    Public Sub EachPupilHasItsOwnPlan()
        Using db As New TestDb
            Run(db, Sub(f)
                        Dim jido = Ui.Find(Of ComboBox)(f, "cmbJido")
                        ' The pupil list starts with クラス全体, the whole class, followed by the
                        ' pupils.
                        Assert.Equal("クラス全体 青木 太郎 井上 咲", String.Join(" ", jido.Items.Cast(Of Object)))
                        Enter(f, "txtGetuT1", "学級")
                        ' Choosing a pupil shows an empty plan and the class-load button. Going
                        ' back to the class shows the class text again.
                        jido.SelectedIndex = 1
                        Assert.True(Ui.Find(Of Control)(f, "btnLoadClass").Visible)
                        Assert.Equal("", Text(f, "txtGetuT1"))
                        Enter(f, "txtGetuT1", "青木")
                        jido.SelectedIndex = 0
                        Assert.Equal("学級", Text(f, "txtGetuT1"))
                    End Sub, "T002")
            ' The class plan is saved with an empty JidoId and the pupil's plan with J001, so they
            ' do not overwrite each other.
            Assert.Equal("/学級 J001/青木", Rows("SELECT JidoId || '/' || Comment FROM D_SYUUAN ORDER BY JidoId"))
        End Using
    End Sub

    ''' <summary>A 管理職 opens the all-school view: any class's plan, with its teacher's rows, read-only, not saved.</summary>
    <Fact>
    Public Sub ManagerSeesAnyClassReadOnly()
        Using db As New TestDb
            db.Exec("INSERT INTO D_SYUUAN (TeacherId, Nendo, ClassId, JidoId, YmdDate, Time, YojitsuKbn, ModuleNo, SubjectCd, SubjectSeqNo, Comment) VALUES ('T002', 2026, 'C0201', '', '20260511', 1, 0, 0, 1, 1, '二年の国語')")
            ' This changes T001's row names and flags. The view opens on 1年1組 and shows them,
            ' although K001 is the one viewing.
            db.Exec("UPDATE M_PLANS SET GyoujiNm = '学年行事', AsaKatudouFlg = 0 WHERE TeacherId = 'T001'")
            Run(db, Sub(f)
                        ' the rows as the shown class's teacher set them, not the 管理職's own
                        Assert.Equal("学年行事 False", Text(f, "lblEvent") & " " & Ui.Find(Of Control)(f, "txtGetuM").Visible)
                        Dim cls = Ui.Find(Of ComboBox)(f, "cmbClass")
                        Assert.Equal("週案【クラス別】 1年1組 2年1組", f.Text & " " & String.Join(" ", cls.Items.Cast(Of Object)))
                        ' The second class shows T002's stored Monday lesson. The box is read-only
                        ' and the subject combo is disabled.
                        cls.SelectedIndex = 1
                        Assert.Equal("1学期 国語 二年の国語", Text(f, "cmbGaki", "cmbGetuT1_1", "txtGetuT1"))
                        Assert.True(Ui.Find(Of ComControl.ComEdit)(f, "txtGetuT1").ReadOnly)
                        Assert.False(Ui.Find(Of Control)(f, "cmbGetuT1_1").Enabled)
                    End Sub, "K001")
        End Using
    End Sub

    ''' <summary>In the 管理職's view, the open 時数の表示 follows the class combo: each class's own lessons are counted.</summary>
    <Fact>
    Public Sub ManagerHoursWindowFollowsTheClass()
        Using db As New TestDb
            ' C0101 gets 国語 on Monday and Tuesday, 45 minutes each, which the hours row counts as
            ' 2.
            db.Exec("INSERT INTO D_SYUUAN (TeacherId, Nendo, ClassId, JidoId, YmdDate, Time, YojitsuKbn, ModuleNo, SubjectCd, SubjectSeqNo, Minutes) VALUES ('T001', 2026, 'C0101', '', '20260511', 1, 0, 0, 1, 1, 45), ('T001', 2026, 'C0101', '', '20260512', 1, 0, 0, 1, 1, 45)")
            Run(db, Sub(f)
                        Ui.Click(Ui.Find(Of Control)(f, "btnCallJisuu"))
                        Dim cls = Ui.Find(Of ComboBox)(f, "cmbClass")
                        Dim got As New List(Of String) From {Ui.HoursRow(f)}
                        ' Switching to the second class gives 0 0 0; switching back gives 2 2 2
                        ' again, so the window recounts for each class chosen.
                        cls.SelectedIndex = 1 : got.Add(Ui.HoursRow(f))
                        cls.SelectedIndex = 0 : got.Add(Ui.HoursRow(f))
                        Assert.Equal("国語 2 2 2 / 国語 0 0 0 / 国語 2 2 2", String.Join(" / ", got))
                    End Sub, "K001")
        End Using
    End Sub

    ''' <summary>The scroll bars move the grid with its day headers and period labels; resizing refits their range.</summary>
    <Fact>
    Public Sub ScrollBarsMoveTheGridAndResizeRefitsThem()
        Using db As New TestDb
            Run(db, Sub(f)
                        ' With a 900x600 window, the vertical bar's Maximum is the panel height
                        ' and its LargeChange is the bar's own height.
                        f.Size = New Size(900, 600)
                        Dim v = Ui.Find(Of ScrollBar)(f, "vsbTime")
                        Dim h = Ui.Find(Of ScrollBar)(f, "hsbDate")
                        Assert.Equal(Ui.Find(Of Control)(f, "PnlSyuuan").Height & " " & v.Height, v.Maximum & " " & v.LargeChange)
                        Dim lbl1 = Ui.Find(Of Control)(f, "lbl1").Top
                        ' Scrolling 100 down and 144 across moves the grid to -100 and -144. The
                        ' day headers move 144 left and the period labels move 100 up with it.
                        v.Value = 100
                        h.Value = 144
                        Assert.Equal("-100 -144 -144 -100", String.Join(" ", Ui.Find(Of Control)(f, "PnlSyuuan").Top, Ui.Find(Of Control)(f, "PnlSyuuan").Left,
                                                                   Ui.Find(Of Control)(f, "pnlGetu").Left, Ui.Find(Of Control)(f, "lbl1").Top - lbl1))
                    End Sub)
        End Using
    End Sub

End Class
