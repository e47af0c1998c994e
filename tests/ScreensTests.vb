Imports Xunit
Imports PRJ_Syuuan

''' <summary>The settings dialogs that the example program opens: each screen's job through its own buttons.</summary>
Public Class ScreensTests

    ''' <summary>T001's grade-1 subjects 国語 (with the child 書写), 算数, 生活; returns T001's data as the screens get it.</summary>
    Private Shared Function Subjects(db As TestDb) As ComClass.CL
        ' Fix has to come before the G_TC construction below, because that constructor takes G_SY,
        ' which Fix sets.
        db.Fix()
        ' Each array is SubjectSeqNo, SubjectCd, name and ParentSeqNo. The name fills both
        ' SubjectNm and PrintSubNm, and the sequence number doubles as Sort. So {4, 1, "書写", 1}
        ' becomes subject 4 with Sort 4 under ParentSeqNo 1, the sequence number of 国語.
        For Each s In {({1, 1, "国語", 0}), ({2, 3, "算数", 0}), ({3, 5, "生活", 0}), ({4, 1, "書写", 1})}
            db.Exec("INSERT INTO M_SUBJECT (TeacherId, Nendo, Nen, SubjectSeqNo, SubjectCd, SubjectNm, PrintSubNm, BaseFlg, ParentSeqNo, Sort, Kumi) VALUES ('T001', 2026, 1, ?, ?, ?, ?, 1, ?, ?, '1')",
                    s(0), s(1), s(2), s(2), s(3), s(0))
        Next
        ' G_TC is rebuilt on this test's G_DB and G_SY. Readers of it, such as the hours viewer's
        ' C_TC_SENKA, then see T001 of the fresh file.
        ComDB.DBGlobal.G_TC = New ComTeacher.TC(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, "T001")
        Dim cl As New ComClass.CL
        ' Loads class C0101 of T001 for the 週案 menu. Callers pass the returned object to the
        ' screens as P_CL or take its subject list.
        cl.LoadData("T001", "C0101", ComShare.CS.clsCst.メニューNO.週案)
        Return cl
    End Function

    ''' <summary>Shows prmForm, runs prmAct once it is up, and returns how it closed.</summary>
    Private Shared Function Run(prmForm As Form, prmAct As Action) As DialogResult
        ' BeginInvoke queues prmAct on the dialog's own message loop, so it runs after Shown has
        ' returned and the form is fully up. prmAct must end the dialog, for example by clicking
        ' OK or Close, or ShowDialog never returns and the test hangs.
        AddHandler prmForm.Shown, Sub() prmForm.BeginInvoke(prmAct)
        Return prmForm.ShowDialog()
    End Function

    <Fact>
    Public Sub KamokuMovesTheSecondSubjectDownAndUpAndOkStoresTheOrder()
        Using db As New TestDb
            Dim cl = Subjects(db)
            Using f As New F_Kamoku With {.P_CL = cl}
                Dim shown As String = Nothing
                Dim res = Run(f, Sub()
                                     Dim spr = Ui.Find(Of SenkaKamokuSpread)(f, "sprKamoku")
                                     ' The four cells of rows 1 to 3 are joined with no separator,
                                     ' so the first row reads "1年1国語国語".
                                     shown = String.Join(",", Enumerable.Range(1, 3).Select(Function(r) spr.ActiveSheet.Cells(r, 0).Text & spr.ActiveSheet.Cells(r, 1).Text & spr.ActiveSheet.Cells(r, 2).Text & spr.ActiveSheet.Cells(r, 3).Text))
                                     ' Row 2 holds 算数. After two Down clicks and one Up, the
                                     ' assertion below expects it last and 生活 second.
                                     spr.ActiveSheet.SetActiveCell(2, 3)
                                     Ui.Click(Ui.Find(Of Control)(f, "btnDown"))
                                     Ui.Click(Ui.Find(Of Control)(f, "btnDown"))
                                     Ui.Click(Ui.Find(Of Control)(f, "btnUp"))
                                     Ui.Click(Ui.Find(Of Control)(f, "btnOk"))
                                 End Sub)
                Assert.Equal("1年1国語国語,1年1算数算数,1年1生活生活", shown)
                Assert.Equal(DialogResult.OK, res)
            End Using
            ' This is read after the form is gone. OK has rewritten the shared cl in place, so
            ' Sort runs 1 to 3 in the new order, with 生活 moving from 3 to 2. The list holds just
            ' these three subjects, not 書写.
            Assert.Equal("1:国語 2:生活 3:算数", String.Join(" ", cl.L_JD_MSUBJECT.LIST.Select(Function(s) s.Sort & ":" & s.SubjectNm)))
        End Using
    End Sub

    <Fact>
    Public Sub Kamoku2EditOkKeepsTheEditedChildrenAndCloseRestoresThem()
        Using db As New TestDb
            ' Entry 0 is 国語, the parent of 書写.
            Dim parent = Subjects(db).L_JD_MSUBJECT.LIST(0)
            ' Both passes work on the same parent object: OK first, then Close on a fresh form.
            ' The final assertions therefore show what OK kept and that Close left it unchanged.
            For Each button In {"btnOK", "btnClose"}
                ' The screen gets its own new CL with a LIST_JD_MSUBJECT on G_DB for T001, not the
                ' one Subjects returned. Only PARENT_KAMOKU ties it to the data checked below.
                Using f As New F_Kamoku2Edit With {.PARENT_KAMOKU = parent, .P_CL = New ComClass.CL With {.L_JD_MSUBJECT = New ComClass.LIST_JD_MSUBJECT(ComDB.DBGlobal.G_DB, "T001")}, .P_NEN = 1}
                    Run(f, Sub()
                               Dim spr = Ui.Find(Of Kamoku2Spread)(f, "sprKamoku")
                               ' Row 1 gets 硬筆 on the OK pass and 毛筆 on the Close pass. Up then
                               ' moves it above 書写, which is why 硬筆 is expected with Sort 1 and 書写
                               ' with Sort 2.
                               spr.ActiveSheet.Cells(1, 0).Text = If(button = "btnOK", "硬筆", "毛筆")
                               spr.ActiveSheet.SetActiveCell(1, 0)
                               Ui.Click(Ui.Find(Of Control)(f, "btnUp"))
                               Ui.Click(Ui.Find(Of Control)(f, button))
                           End Sub)
                End Using
            Next
            Assert.Equal("1:硬筆 2:書写", String.Join(" ", parent.SubKamoku.Select(Function(s) s.Sort & ":" & s.SubjectNm)))
            ' The new child carries ParentSeqNo 1, the SubjectSeqNo of 国語.
            Assert.Equal(1, parent.SubKamoku(0).ParentSeqNo)
        End Using
    End Sub

    <Fact>
    Public Sub BunruiKomokuOkStoresTheCategoryNamesOfTheGrade()
        Using db As New TestDb
            ' Grade 1 starts with two names, under IDs 1 and 2.
            db.Exec("INSERT INTO M_BUNRUI_KOMOKU (TeacherId, Nendo, Nen, ID, NAME) VALUES ('T001', 2026, 1, 1, '読む'), ('T001', 2026, 1, 2, '書く')")
            Dim tcn As New ComTeacher.TCN(ComDB.DBGlobal.G_DB, "T001")
            Using f As New F_BunruiKomoku With {.P_TCN = tcn, .P_Nen = 1}
                Dim res = Run(f, Sub()
                                     ' The name typed in row 3 is expected back under ID 3, after
                                     ' 読む and 書く.
                                     Ui.Find(Of BunruiSpread)(f, "sprBunrui").ActiveSheet.Cells(3, 1).Text = "話す"
                                     Ui.Click(Ui.Find(Of Control)(f, "btnOK"))
                                 End Sub)
                Assert.Equal(DialogResult.OK, res)
            End Using
            ' Entries with an empty NAME are filtered out, so only named IDs take part in the
            ' comparison.
            Assert.Equal("1読む 2書く 3話す", String.Join(" ", tcn.L_TC_BUNRUI_KOMOKU.Where(Function(b) b.NAME <> "").Select(Function(b) b.ID & b.NAME)))
        End Using
    End Sub

    <Fact>
    Public Sub SetteiOpenOkSavesWhichGradesArePublished()
        Using db As New TestDb
            ' One M_PERIOD row for ZENKO in 2026, with KanryoFlg 1.
            db.Exec("INSERT INTO M_PERIOD (TeacherId, Nendo, KanryoFlg) VALUES ('ZENKO', 2026, 1)")
            ' G_DB stays closed while the screen runs. It is opened again only after the form is
            ' disposed, before the result is read.
            ComDB.DBGlobal.G_DB.DisConnect(True)
            Using f As New F_SetteiOpen
                Run(f, Sub()
                           ' Ticking row 2, column 1 is expected to publish grade 2 alone: OpenFlg
                           ' 1 for grade 2 and 0 for grades 1 and 3 to 6.
                           Ui.Find(Of OpenSpread)(f, "sprOpen").ActiveSheet.Cells(2, 1).Value = True
                           Ui.Click(Ui.Find(Of Control)(f, "btnOK"))
                       End Sub)
            End Using
            ComDB.DBGlobal.G_DB.Connect()
            ' A new LIST_JD_SYUUAN_OPEN on the reopened G_DB reads what OK saved, one entry per
            ' grade from 1 to 6.
            Assert.Equal("1:0 2:1 3:0 4:0 5:0 6:0", String.Join(" ", New ComClass.LIST_JD_SYUUAN_OPEN(ComDB.DBGlobal.G_DB).LIST.Select(Function(o) o.Nen & ":" & o.OpenFlg)))
        End Using
    End Sub

    <Fact>
    Public Sub AutoInsertOkSavesUnitsOnly()
        Using db As New TestDb
            ' Called only to set up the fix file, the subjects and G_TC; the returned object is
            ' not needed here.
            Subjects(db)
            ComDB.DBGlobal.G_DB.DisConnect(True)
            Using f As New F_AutoInsert
                Run(f, Sub()
                           Ui.Find(Of RadioButton)(f, "rdbMode1").Checked = True
                           Ui.Click(Ui.Find(Of Control)(f, "btnOK"))
                       End Sub)
                ' Choosing rdbMode1 is expected to leave P_MEATE False after OK.
                Assert.False(f.P_MEATE)
            End Using
            ComDB.DBGlobal.G_DB.Connect()
            ' The choice is also saved: S01 of T001's M_PRINT_DEFAULT row titled 週案貼付け情報 reads
            ' "0".
            Assert.Equal("0", CStr(ComDB.DBGlobal.G_DB.Fill("SELECT S01 FROM M_PRINT_DEFAULT WHERE TeacherId = 'T001' AND Title = '週案貼付け情報'").Rows(0)(0)))
        End Using
    End Sub

    <Fact>
    Public Sub InsertTabgenOkGivesTheChosenUnitsAndHours()
        Using f As New F_InsertTabgen
            Run(f, Sub()
                       Ui.Find(Of ComboBox)(f, "cmbTangen").SelectedIndex = 2
                       Ui.Find(Of ComboBox)(f, "cmbJisuu").SelectedIndex = 4
                       Ui.Click(Ui.Find(Of Control)(f, "btnOK"))
                   End Sub)
            ' Each property is the selected index plus one, so index 2 gives 3 units and index 4
            ' gives 5 hours.
            Assert.Equal({3, 5}, {f.P_TangenCount, f.P_Jisuu})
        End Using
    End Sub

    <Fact>
    Public Sub JisuViewerPreviewsTheHoursAndExportsThemToExcel()
        Using db As New TestDb
            Dim cl = Subjects(db)
            cl.L_JD_MSUBJECT.LIST(1).KeiHyojiFlg = 1 ' 算数 as a 計 row: its standard hours stay out of the 総時数
            ' G_Nen is set to grade 1, the grade of the subjects and of intNen.
            ComShare.GL.G_Nen = 1
            ' The workbook is written next to the test database. The Finally below removes it even
            ' when an assertion fails.
            Dim path As String = IO.Path.ChangeExtension(db.Path, ".xlsx")
            ' the hours grids of 標準時数の設定: 国語 with 10 hours in the first term and in April, 算数 with 5
            Dim gj As New ComSpread.ComSpread, mj As New ComSpread.ComSpread
            ' gj has 6 columns and mj has 16, which is why the loop writes gj only for columns up
            ' to 5.
            gj.Sheets.Add(New FarPoint.Win.Spread.SheetView With {.RowCount = 2, .ColumnCount = 6})
            mj.Sheets.Add(New FarPoint.Win.Spread.SheetView With {.RowCount = 2, .ColumnCount = 16})
            For r As Integer = 0 To 1
                gj.ActiveSheet.Cells(r, 0).Value = cl.L_JD_MSUBJECT.LIST(r).SubjectNm
                ' Column 0 carries the subject object in Tag as well as its name.
                gj.ActiveSheet.Cells(r, 0).Tag = cl.L_JD_MSUBJECT.LIST(r)
                For c As Integer = 2 To 15
                    ' 10 \ (r + 1) gives 10 for 国語 in row 0 and 5 for 算数 in row 1. gj gets that
                    ' value in columns 2 and 5, with "0" in 3 and 4. mj gets it in column 2, with
                    ' "0" in columns 3 to 15.
                    If c <= 5 Then gj.ActiveSheet.Cells(r, c).Text = If(c = 3 OrElse c = 4, "0", (10 \ (r + 1)).ToString())
                    mj.ActiveSheet.Cells(r, c).Text = If(c = 2, (10 \ (r + 1)).ToString(), "0")
                Next
            Next
            ' labels(n) makes n labels with Text "0", used here as four and thirteen total boxes.
            Dim labels = Function(n As Integer) Enumerable.Range(0, n).Select(Function(i) New Label With {.Text = "0"}).ToArray()
            Using f As New F_JisuViewer With {.strTitle = "1年1組", .intNen = 1, .P_GJisuu = gj, .P_MJisuu = mj, .P_GTotal = labels(4), .P_MTotal = labels(13),
                                              .C_SY_DEFAULT_JISUU = New ComSys.LIST_SY_DEFAULT_JISUU(ComDB.DBGlobal.G_SY), .C_SY_SUBJECT = New ComSys.LIST_SY_SUBJECT(ComDB.DBGlobal.G_SY),
                                              .C_TC_SENKA = ComDB.DBGlobal.G_TC.L_TC_SENKA, .C_JD_MSUBJECT = cl.L_JD_MSUBJECT, .C_CL = cl}
                Dim pages As Integer
                AddHandler f.Shown, Sub()
                                        ' The report viewer's page count is taken once the form is
                                        ' up, before the export runs.
                                        pages = Ui.Find(Of GrapeCity.ActiveReports.Viewer.Win.Viewer)(f, "rvwJisuu").Document.Pages.Count
                                        ' The watcher is armed before subExcelExport because the
                                        ' dialogs it catches are modal. It treats the first new
                                        ' form as the file dialog and fills in path. Before
                                        ' clicking Save, it arms AnswerMessage, so the next box to
                                        ' appear is answered OK.
                                        Ui.OnNextForm(Sub(fd)
                                                          Ui.AnswerMessage(DialogResult.OK)
                                                          Ui.AnswerFileDialog(fd, path)
                                                      End Sub)
                                        ' The export runs inside ShowDialog's loop, where the
                                        ' watchers' timers keep ticking.
                                        f.subExcelExport()
                                        ' Closing the form ends ShowDialog; without it the test
                                        ' would hang.
                                        f.Close()
                                    End Sub
                f.ShowDialog()
                Assert.Equal(1, pages)
            End Using
            Try
                Using p As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(path))
                    Dim ws = p.Workbook.Worksheets(1)
                    ' E1 holds the title. Rows 3 and 4 hold 国語 and 算数, each followed by the hours
                    ' set in the grids, in columns D and G.
                    Assert.Equal("1年1組 / 国語 10 10 / 算数 5 5", String.Join(" / ", {"E1", "B3 D3 G3", "B4 D4 G4"}.Select(Function(a) String.Join(" ", a.Split(" "c).Select(Function(c) ws.Cells(c).Text)))))
                    ' 初期値: 固定マスタの 1年 国語 306 時間
                    Dim dft = p.Workbook.Worksheets(2)
                    ' The 総時数 row is found by searching column B from row 3 to 60, so the check
                    ' does not depend on how many subject rows the fixed master yields. Start.Row
                    ' then addresses that row's columns 2 (B) and 18 (R).
                    Dim total = dft.Cells("B3:B60").First(Function(c) c.Text = "総時数").Start.Row
                    Assert.Equal("国語 306 総時数 408", String.Join(" ", dft.Cells("B3").Text, dft.Cells("R3").Text, dft.Cells(total, 2).Text, dft.Cells(total, 18).Text))
                End Using
            Finally
                IO.File.Delete(path)
            End Try
        End Using
    End Sub

End Class
