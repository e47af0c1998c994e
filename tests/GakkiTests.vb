Imports Xunit
Imports PRJ_Syuuan

Public Class GakkiTests

    ''' <summary>Opens F_Gakki as the school-wide hub does, runs prmAct once it is shown, returns the reloaded terms.</summary>
    Private Shared Function RunGakki(db As TestDb, prmAct As Action(Of F_Gakki)) As ComTeacher.TCN
        ' RunGakki signs in as ZENKO and opens the terms screen from the school-wide menu. It then
        ' returns a TCN built after reconnecting, so the assertions read what was saved rather
        ' than the form's copy.
        Dim fx = db.Fix()
        ComShare.GL.G_TeacherId = "ZENKO"
        Using f As New F_Gakki With {.起動モード = F_Gakki.Enum起動モード.全校メニューから, .P_FX = fx, .MenuNo = ComShare.CS.clsCst.メニューNO.勤務校設定,
                                     .C_TCN = New ComTeacher.TCN(ComDB.DBGlobal.G_DB, "ZENKO"), .C_CL = New ComClass.CL}
            f.C_CL.LoadData("ZENKO", "", ComShare.CS.clsCst.メニューNO.全校学習活動)
            AddHandler f.Shown, Sub() prmAct(f)
            f.ShowDialog()
        End Using
        ComDB.DBGlobal.G_DB.Connect()
        Return New ComTeacher.TCN(ComDB.DBGlobal.G_DB, "ZENKO")
    End Function

    Private Shared Sub SetTerms(f As F_Gakki, ParamArray days As Date())
        ' rdbGaki2 selects two terms, and the four pickers take the start and end of each term in
        ' order.
        Ui.Find(Of RadioButton)(f, "rdbGaki2").Checked = True
        Dim names = {"dtpFrom1", "dtpTo1", "dtpFrom2", "dtpTo2"}
        For i As Integer = 0 To 3
            Ui.Find(Of DateTimePicker)(f, names(i)).Value = days(i)
        Next
    End Sub

    <Fact>
    Public Sub SavedTermsGiveTheirWeeksAndTextbooks()
        Using db As New TestDb
            Dim tcn = RunGakki(db, Sub(f)
                                       ' 前期は水曜に始まる: 第1週は 4/8 (水)～4/12 (日)
                                       SetTerms(f, #4/8/2026#, #10/9/2026#, #10/13/2026#, #3/24/2027#)
                                       Ui.Find(Of ComControl.ComHimaNenCombo)(f, "cmbNen").SelectedValue = 2
                                       ' The textbook combo is the first ComboBox in pnlKyokasho
                                       ' that is not the grade combo, and it is chosen by its
                                       ' text.
                                       Dim kokugo = f.Controls.Find("pnlKyokasho", True)(0).Controls.OfType(Of ComboBox).First(Function(c) TypeOf c IsNot ComControl.ComHimaNenCombo)
                                       kokugo.SelectedIndex = kokugo.Items.Cast(Of Object).ToList().FindIndex(Function(i) i.ToString() = "光村図書")
                                       Ui.Click(Ui.Find(Of Control)(f, "btnClose"))
                                   End Sub)
            Assert.Equal(2, tcn.L_TC_PERIOD.LIST(0).Gakisei)
            Dim w = tcn.L_TC_PERIOD_WEEK.LIST
            Assert.Equal({27, 24}, {w.Where(Function(x) x.Gaki = 1).Count(), w.Where(Function(x) x.Gaki = 2).Count()})
            Assert.Equal("1 20260408 20260412", String.Join(" ", w(0).Week, w(0).WeekF, w(0).WeekT))
            Assert.Equal("27 20261005 20261009", String.Join(" ", w(26).Week, w(26).WeekF, w(26).WeekT))
            ' Numbering continues into term 2 at week 28. That week starts on Tuesday 10/13 while
            ' Monday still records 10/12. From 10/12 to 3/22 is 161 days, 23 steps, which gives 24
            ' weeks.
            Assert.Equal("28 20261013 20261018 20261012", String.Join(" ", w(27).Week, w(27).WeekF, w(27).WeekT, w(27).Monday))
            Assert.Equal("20270322 20270324", w.Last().WeekF & " " & w.Last().WeekT)

            Dim cl As New ComClass.CL
            cl.LoadData("ZENKO", "", ComShare.CS.clsCst.メニューNO.全校学習活動)
            ' After the textbook was chosen with cmbNen at 2, Pickup(2, 1) finds a record and
            ' Pickup(1, 1) finds none.
            Assert.Equal(38, cl.L_JD_SYUUAN_JUNKYO.Pickup(2, 1).JunkyoCd)
            Assert.Null(cl.L_JD_SYUUAN_JUNKYO.Pickup(1, 1))
        End Using
    End Sub

    <Fact>
    Public Sub OverlappingTermsAreRefusedAndNotSaved()
        Using db As New TestDb
            Dim message As Func(Of String) = Nothing
            Dim tcn = RunGakki(db, Sub(f)
                                       ' Term 2 starts on 10/1, before term 1 ends on 10/9. The
                                       ' refusal message is answered OK, the screen stays open,
                                       ' and it is then closed directly.
                                       SetTerms(f, #4/8/2026#, #10/9/2026#, #10/1/2026#, #3/24/2027#)
                                       message = Ui.AnswerMessage(DialogResult.OK)
                                       Ui.Click(Ui.Find(Of Control)(f, "btnClose"))
                                       Assert.True(f.Visible)
                                       f.Close()
                                   End Sub)
            ' Nothing is saved: the reloaded terms keep Gakisei 1, and M_PERIOD has no ZENKO row.
            Assert.Equal(1, tcn.L_TC_PERIOD.LIST(0).Gakisei)
            Assert.Equal(0, ComDB.DBGlobal.G_DB.Fill("SELECT * FROM M_PERIOD WHERE TeacherId = 'ZENKO'").Rows.Count)
        End Using
    End Sub

End Class
