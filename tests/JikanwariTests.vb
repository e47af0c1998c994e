Imports Xunit
Imports PRJ_Syuuan

Public Class JikanwariTests

    ''' <summary>
    ''' Opens F_WeekPlan as the school-wide hub does, runs prmAct once it is shown, closes it with 戻る (which saves),
    ''' and returns the school-wide data read back from the data file.
    ''' </summary>
    Private Shared Function RunWeekPlan(db As TestDb, prmAct As Action(Of F_WeekPlan)) As ComClass.CL
        ' Some tests call RunWeekPlan twice on one TestDb, and each call repeats Fix and the
        ' global setup before opening a new form.
        db.Fix()
        ' The teacher id and kind are shared globals, so they are set before the form is built;
        ' the id matches the one passed to TCN and LoadData.
        ComShare.GL.G_TeacherId = "ZENKO"
        ComShare.GL.G_TeacherKbn = "9"
        ComDB.DBGlobal.G_DB.Connect()
        Using f As New F_WeekPlan With {.起動モード = F_WeekPlan.Enum起動モード.全校メニューから, .MenuNo = ComShare.CS.clsCst.メニューNO.勤務校設定,
                                        .C_TCN = New ComTeacher.TCN(ComDB.DBGlobal.G_DB, "ZENKO"), .C_CL = New ComClass.CL}
            ' The form's data is loaded with an empty class id and the 全校学習活動 menu, the same
            ' arguments used for the read-back below.
            f.C_CL.LoadData("ZENKO", "", ComShare.CS.clsCst.メニューNO.全校学習活動)
            ' ShowDialog blocks until the form closes, so the form is driven from the Shown
            ' handler, and the click on btnClose there is what ends the dialog.
            AddHandler f.Shown, Sub()
                                    prmAct(f)
                                    Ui.Click(Ui.Find(Of Control)(f, "btnClose"))
                                End Sub
            f.ShowDialog()
        End Using
        ' A freshly loaded object is returned, so the result shows what was written and not what
        ' the form held in memory.
        ComDB.DBGlobal.G_DB.Connect()
        Dim cl As New ComClass.CL
        cl.LoadData("ZENKO", "", ComShare.CS.clsCst.メニューNO.全校学習活動)
        Return cl
    End Function

    ''' <summary>In the F_KomaEdit that prmButton opens, names the timetable, puts prmSubject on Monday period 1 and presses OK.</summary>
    Private Shared Sub KomaEdit(f As F_WeekPlan, prmButton As String, prmName As String, prmSubject As String)
        ' The editor's callback is set up before the click on prmButton below that opens it.
        Ui.OnNextForm(Sub(k)
                          Ui.Find(Of ComControl.ComEdit)(k, "txtName").Text = prmName
                          ' row 0 holds the weekdays and row 1 the morning, so row 2 is period 1; column 1 is Monday
                          Ui.Find(Of KomaSpread)(k, "sprKoma").ActiveSheet.Cells(2, 1).Text = prmSubject
                          Ui.Click(Ui.Find(Of Control)(k, "btnOK"))
                      End Sub)
        Ui.Click(Ui.Find(Of Control)(f, prmButton))
    End Sub

    Private Shared Function ListText(f As F_WeekPlan) As String
        ' Each item gives its text and first subitem, and items are joined by " / ". The first
        ' test expects "１ 通常日課 / ２ 短縮": the number, then the name.
        Return String.Join(" / ", Ui.Find(Of ListView)(f, "lvwJikanwari").Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text))
    End Function

    <Fact>
    Public Sub TimetableMadeInKomaEditIsSavedNamedAndListedAgain()
        Using db As New TestDb
            Dim cl = RunWeekPlan(db, Sub(f)
                                         ' Grade 2 is chosen first, so both timetables go under
                                         ' Nen 2 and grade 1 stays empty.
                                         Ui.Find(Of ComControl.ComHimaNenCombo)(f, "cmbNen").SelectedValue = 2
                                         KomaEdit(f, "btnNew", "通常", "算数")
                                         ' The second timetable has no subject, so only the first
                                         ' leaves a period row, and Single at FindList(1, -1, -1)
                                         ' can succeed.
                                         KomaEdit(f, "btnNew", "短縮", "")
                                         ' In the rename dialog opened by btnName, cell (0, 1) is
                                         ' the first timetable, renamed here from 通常 to 通常日課.
                                         Ui.OnNextForm(Sub(n)
                                                           Ui.Find(Of ComSpread.ComSpread)(n, "sprWeekPlanName").ActiveSheet.Cells(0, 1).Text = "通常日課"
                                                           Ui.Click(Ui.Find(Of Control)(n, "btnOK"))
                                                       End Sub)
                                         Ui.Click(Ui.Find(Of Control)(f, "btnName"))
                                     End Sub)
            ' FindData takes the grade, then the number within the grade.
            Assert.Equal("通常日課 短縮", cl.L_JD_JIKANWARI_NAME.FindData(2, 1).Name & " " & cl.L_JD_JIKANWARI_NAME.FindData(2, 2).Name)
            Assert.Null(cl.L_JD_JIKANWARI_NAME.FindData(1, 1))
            Dim koma = cl.L_JD_JIKANWARI.FindList(1, -1, -1).Single()
            ' The one cell typed, row 2 column 1 of the editor, comes back as grade 2, Monday,
            ' period 1, 算数.
            Assert.Equal("2 Mon 1 算数", String.Join(" ", koma.Nen, koma.Weekday, koma.Time, cl.L_JD_MSUBJECT.FindData(koma.SubjectSeqNo).SubjectNm))
            Assert.Equal(45D, cl.L_JD_JIKANWARI_KOMA.FindData(2, 1, 7).Minutes)

            Dim listed As String = Nothing
            ' This second run only reads the grade 2 list, which shows that names and order
            ' survive reopening.
            RunWeekPlan(db, Sub(f)
                                Ui.Find(Of ComControl.ComHimaNenCombo)(f, "cmbNen").SelectedValue = 2
                                listed = ListText(f)
                            End Sub)
            Assert.Equal("１ 通常日課 / ２ 短縮", listed)
        End Using
    End Sub

    <Fact>
    Public Sub SameNameInTheGradeIsRefusedButAllowedInAnother()
        Using db As New TestDb
            Dim message As Func(Of String) = Nothing
            Dim stayed As Boolean
            Dim cl = RunWeekPlan(db, Sub(f)
                                         ' With no grade chosen, this timetable lands in grade 1,
                                         ' as the final assertion shows.
                                         KomaEdit(f, "btnNew", "通常", "国語")
                                         Ui.OnNextForm(Sub(k)
                                                           Ui.Find(Of ComControl.ComEdit)(k, "txtName").Text = "通常"
                                                           message = Ui.AnswerMessage(DialogResult.OK)
                                                           Ui.Click(Ui.Find(Of Control)(k, "btnOK"))
                                                           ' Had OK been accepted, the editor would have
                                                           ' closed, so still being visible means the duplicate
                                                           ' was refused; the test then closes it itself.
                                                           stayed = k.Visible
                                                           k.Close()
                                                       End Sub)
                                         Ui.Click(Ui.Find(Of Control)(f, "btnNew"))
                                         Ui.Find(Of ComControl.ComHimaNenCombo)(f, "cmbNen").SelectedValue = 3
                                         ' In grade 3 the same name is accepted and takes number
                                         ' 1, because numbering restarts per grade.
                                         KomaEdit(f, "btnNew", "通常", "国語")
                                     End Sub)
            Assert.True(stayed)
            Assert.NotNull(message())
            Assert.Equal({"1 1 通常", "3 1 通常"}, cl.L_JD_JIKANWARI_NAME.Select(Function(n) n.Nen & " " & n.RenNo & " " & n.Name).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub DeletedTimetableLeavesItsNumberFreeAndTheOthersKept()
        Using db As New TestDb
            Dim listed As String = Nothing
            Dim cl = RunWeekPlan(db, Sub(f)
                                         KomaEdit(f, "btnNew", "A", "国語")
                                         KomaEdit(f, "btnNew", "B", "算数")
                                         ' Item 0 is A. The Yes answer is set up before btnDelete
                                         ' asks.
                                         Ui.Find(Of ListView)(f, "lvwJikanwari").Items(0).Selected = True
                                         Ui.AnswerMessage(DialogResult.Yes)
                                         Ui.Click(Ui.Find(Of Control)(f, "btnDelete"))
                                         listed = ListText(f)
                                     End Sub)
            Assert.Equal("２ B", listed)
            ' After the delete, number 1 has no name and no period rows, while B keeps number 2
            ' and its subject instead of being renumbered.
            Assert.Null(cl.L_JD_JIKANWARI_NAME.FindData(1, 1))
            Assert.Empty(cl.L_JD_JIKANWARI.FindList(1, -1, -1))
            Assert.Equal(7, ComDB.DBGlobal.G_DB.Fill("SELECT * FROM M_JIKANWARI_KOMA").Rows.Count)
            Assert.Equal("B 算数", cl.L_JD_JIKANWARI_NAME.FindData(1, 2).Name & " " & cl.L_JD_MSUBJECT.FindData(cl.L_JD_JIKANWARI.FindList(2, -1, -1).Single().SubjectSeqNo).SubjectNm)

            ' Reopening and making C reuses the free number 1.
            cl = RunWeekPlan(db, Sub(f) KomaEdit(f, "btnNew", "C", "国語"))
            Assert.Equal("C", cl.L_JD_JIKANWARI_NAME.FindData(1, 1).Name)
        End Using
    End Sub

    <Fact>
    Public Sub CopyTakesTheNextNumberAndLeavesTheSourceAsItWas()
        Using db As New TestDb
            ' the timetable just made stays selected, so 「コピーして作成」 copies it
            Dim cl = RunWeekPlan(db, Sub(f)
                                         KomaEdit(f, "btnNew", "A", "国語")
                                         ' btnCopy starts from the still-selected A. Typing 算数
                                         ' changes only the copy, which takes number 2.
                                         KomaEdit(f, "btnCopy", "B", "算数")
                                     End Sub)
            Assert.Equal("1 A 国語 / 2 B 算数", String.Join(" / ", cl.L_JD_JIKANWARI_NAME.Select(
                Function(n) n.RenNo & " " & n.Name & " " & cl.L_JD_MSUBJECT.FindData(cl.L_JD_JIKANWARI.FindList(n.RenNo, -1, -1).Single().SubjectSeqNo).SubjectNm)))
        End Using
    End Sub

End Class
