Imports Xunit
Imports PRJ_Syuuan

Public Class PrintTests

    ''' <summary>
    ''' T001 (科目は登録せず、標準の教科の 国語 1・算数 3) の第2週 (2026/4/13 の週) の予定と実施:
    ''' 4/13 1時限 国語→国語、2時限 算数→国語、4/14 1時限 算数→算数 (各45分)。4/14 は行事 遠足。
    ''' </summary>
    Private Shared Sub Lessons(db As TestDb)
        db.Fix()
        ' Each slot has a YojitsuKbn 0 and 1 row, and 0 is the plan. At 4/13 period 2, kbn 0 has
        ' subject 3 (算数) and kbn 1 has subject 1 (国語), matching 算数→国語. Totals: planned 国語 1 and 算数
        ' 2, done 国語 2 and 算数 1.
        db.Exec("INSERT INTO D_SYUUAN (TeacherId, Nendo, ClassId, YmdDate, Time, YojitsuKbn, ModuleNo, SubjectCd, SubjectSeqNo, Minutes) VALUES " &
                "('T001', 2026, 'C0101', '20260413', 1, 0, 1, 1, 1, 45), ('T001', 2026, 'C0101', '20260413', 1, 1, 1, 1, 1, 45), " &
                "('T001', 2026, 'C0101', '20260413', 2, 0, 1, 3, 3, 45), ('T001', 2026, 'C0101', '20260413', 2, 1, 1, 1, 1, 45), " &
                "('T001', 2026, 'C0101', '20260414', 1, 0, 1, 3, 3, 45), ('T001', 2026, 'C0101', '20260414', 1, 1, 1, 3, 3, 45)")
        db.Exec("INSERT INTO M_YOTEI (TeacherId, Nendo, ClassId, YmdDate, Yotei) VALUES ('T001', 2026, 'C0101', '20260414', '遠足')")
    End Sub

    ''' <summary>
    ''' T001 の週案の作成で 1学期の第2週 (2026/4/13 の週) を出し、印刷 (prmExcel なら Excel) ボタンで開いた週案の印刷で prmRadio の表を選び、
    ''' prmSet のあと OK を押す (prmOk が偽なら閉じる)。プレビューなら開いたビューアーで prmView を行う。
    ''' </summary>
    Private Shared Sub Run(prmRadio As String, prmExcel As Boolean, prmSet As Action(Of Form), Optional prmView As Action(Of Form) = Nothing, Optional prmOk As Boolean = True)
        Using syu As F_Syuuan = Ui.Syuuan("T001", New Date(2026, 4, 13))
            ' All driving happens in Shown because ShowDialog blocks. The print dialog's callback
            ' is set up before the button click at the end opens it.
            AddHandler syu.Shown, Sub()
                                      Ui.OnNextForm(Sub(f)
                                                        If prmRadio <> "" Then Ui.Find(Of RadioButton)(f, prmRadio).Checked = True
                                                        prmSet(f)
                                                        ' The viewer callback must be in place before OK,
                                                        ' since a preview opens the viewer from that click.
                                                        If prmView IsNot Nothing Then Ui.OnNextForm(prmView)
                                                        If prmOk Then Ui.Click(Ui.Find(Of Control)(f, "btnOk"))
                                                        ' After a refusal message, or when prmOk is false,
                                                        ' the dialog may still be open, so it is closed only
                                                        ' if it is still visible.
                                                        If f.Visible Then f.Close()
                                                        ' Closing syu is what lets ShowDialog return.
                                                        ' Without it the test would hang.
                                                        syu.Close()
                                                    End Sub)
                                      ' Term 1, week 2 is selected before printing, so the output
                                      ' covers the 4/13 week.
                                      Ui.Find(Of ComboBox)(syu, "cmbGaki").SelectedValue = 1
                                      Ui.Find(Of ComboBox)(syu, "cmbWeek").SelectedValue = 2
                                      Ui.Click(Ui.Find(Of Control)(syu, If(prmExcel, "btnExcel", "btnPrint")))
                                  End Sub
            syu.ShowDialog()
        End Using
        ComDB.DBGlobal.G_DB.Connect()
    End Sub

    ''' <summary>ビューアーのページ数を prmPages に入れ、PDF ボタンで prmPdf に書き出して閉じる。</summary>
    Private Shared Function Preview(prmPdf As String, prmPages As List(Of Integer)) As Action(Of Form)
        Return Sub(v)
                   Dim rvw = Ui.Find(Of GrapeCity.ActiveReports.Viewer.Win.Viewer)(v, "rvwSyuuan")
                   ' The page count is recorded before export so the tests can check it later.
                   prmPages.Add(rvw.Document.Pages.Count)
                   ' The viewer is closed only after the PDF path has been answered, so the export
                   ' finishes first.
                   Ui.OnNextForm(Sub(fd)
                                     Ui.AnswerFileDialog(fd, prmPdf)
                                     v.Close()
                                 End Sub)
                   ' First throws if the toolbar has no button whose text is "PDF".
                   rvw.Toolbar.ToolStrip.Items.OfType(Of ToolStripButton).First(Function(b) b.Text = "PDF").PerformClick()
               End Sub
    End Function

    ''' <summary>Excel の保存先に prmPath を答え、出力のメッセージに OK で答える。</summary>
    Private Shared Sub SaveAs(prmPath As String)
        Ui.OnNextForm(Sub(fd)
                          ' The message answer is set up alongside the file path, so the notice
                          ' shown after writing is dismissed.
                          Ui.AnswerMessage(DialogResult.OK)
                          Ui.AnswerFileDialog(fd, prmPath)
                      End Sub)
    End Sub

    Private Shared Function Cells(prmPath As String, prmSheet As Integer, ParamArray prmCells As String()) As String
        Using p As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(prmPath))
            Dim ws = p.Workbook.Worksheets(prmSheet)
            ' Cell texts are read as displayed and joined by spaces.
            Return String.Join(" ", prmCells.Select(Function(c) ws.Cells(c).Text))
        End Using
    End Function

    <Fact>
    Public Sub WeeklyPlanOnOneSheetPreviewsAndWritesTheWeek()
        Using db As New TestDb
            Lessons(db)
            Dim pdf As String = IO.Path.ChangeExtension(db.Path, ".pdf"), xlsx As String = IO.Path.ChangeExtension(db.Path, ".xlsx")
            Dim pages As New List(Of Integer)
            Try
                Run("rbtSyuuan", False, Sub(f) Ui.Find(Of RadioButton)(f, "rbtPrintOne").Checked = True, Preview(pdf, pages))
                Assert.Equal({1}, pages)
                Assert.True(New IO.FileInfo(pdf).Length > 0)
                ' The same week goes to Excel through the save callback that SaveAs sets up before
                ' Run presses OK.
                Run("rbtSyuuan", True, Sub(f) SaveAs(xlsx))
                ' 5日の週: 曜日は H・T 列の10行目、行事は11行目、1時限は19行目、2時限は24行目。時数は56行目 (教科)・59行目 (週実施) の M 列から3列ごと
                Assert.Equal("4/13(月) 4/14(火) 遠足 国語 算数 算数" & vbLf & "→国語 / 国語 算数 生活 / 2 1 0",
                             Cells(xlsx, 1, "H10", "T10", "T11", "H19", "T19", "H24") & " / " & Cells(xlsx, 1, "M56", "P56", "S56") & " / " & Cells(xlsx, 1, "M59", "P59", "S59"))
            Finally
                IO.File.Delete(pdf)
                IO.File.Delete(xlsx)
            End Try
        End Using
    End Sub

    ''' <summary>prmRadio の表をプレビュー (ページ数を返し PDF を書く) と Excel に出し、Excel の prmCells の値を返す。</summary>
    Private Shared Function Output(db As TestDb, prmRadio As String, prmSet As Action(Of Form), prmSheet As Integer, ParamArray prmCells As String()) As String
        ' Both files sit next to the database file and are deleted in Finally, whether or not the
        ' runs succeed.
        Dim pdf As String = IO.Path.ChangeExtension(db.Path, ".pdf"), xlsx As String = IO.Path.ChangeExtension(db.Path, ".xlsx")
        Dim pages As New List(Of Integer)
        Try
            Run(prmRadio, False, prmSet, Preview(pdf, pages))
            Assert.True(New IO.FileInfo(pdf).Length > 0)
            ' The Excel run repeats prmSet so both outputs use the same choices. SaveAs runs after
            ' prmSet, before Run's OK.
            Run(prmRadio, True, Sub(f)
                                    prmSet(f)
                                    SaveAs(xlsx)
                                End Sub)
            ' Only the first preview's page count is reported, followed by the chosen cells.
            Return pages(0).ToString() & " / " & Cells(xlsx, prmSheet, prmCells)
        Finally
            IO.File.Delete(pdf)
            IO.File.Delete(xlsx)
        End Try
    End Function

    <Fact>
    Public Sub WeeklyPlanOnTwoSheetsGivesLessonAndHoursPages()
        Using db As New TestDb
            Lessons(db)
            ' 2枚: 授業案と時数のページ、Excel は授業案のシートと時数のシート (12行目から 教科・週予定 Q・週実施 W)
            Assert.Equal("2 / 教科 週予定 週実施 国語 1 2 算数 2 1",
                         Output(db, "rbtSyuuan", Sub(f) Ui.Find(Of RadioButton)(f, "rbtPrintTwo").Checked = True, 2, "F12", "Q12", "W12", "F13", "Q13", "W13", "F14", "Q14", "W14"))
        End Using
    End Sub

    <Fact>
    Public Sub MonthTableCountsEachDayOfTheMonth()
        Using db As New TestDb
            Lessons(db)
            ' 4月: 5行目が科目名、4/13 は 18行目 (国語 2、算数 0)、4/14 は 19行目、月計は 4/30 の後 (36行目)
            Assert.Equal("1 / 国語 算数 4/13 月 2 0 4/14 火 0 1 月計 2 1",
                         Output(db, "rbtJisuuGetudo", Sub(f) Ui.Find(Of ComboBox)(f, "cmbGetudo").SelectedIndex = 0, 1, "H5", "L5", "D18", "F18", "H18", "L18", "D19", "F19", "H19", "L19", "D36", "H36", "L36"))
        End Using
    End Sub

    <Fact>
    Public Sub MonthsAndTermsTableCountsTheYear()
        Using db As New TestDb
            Lessons(db)
            ' 4月 (6行目) と1学期 (18行目)、年間 (21行目)
            Assert.Equal("1 / 4月 2 1 1学期 2 1 年間 2 1",
                         Output(db, "rbtJisuuTukibetu", Sub(f) Return, 1, "D6", "H6", "L6", "D18", "H18", "L18", "D21", "H21", "L21"))
        End Using
    End Sub

    <Fact>
    Public Sub MonthRangeTableCountsTheChosenMonths()
        Using db As New TestDb
            Lessons(db)
            ' This standard is for 国語, SubjectSeqNo 1: 306 for the year and 10 for April.
            db.Exec("INSERT INTO M_JISUU (TeacherId, Nendo, Nen, SubjectSeqNo, Default1, Tuki1) VALUES ('T001', 2026, 1, 1, 306, 10)")
            ' R_JisuuTukisitei の一件 (月・計・年間) ごとの 標準・実施 (年間は累計)・残 の3行: Excel は 4月が 6-8行目、5月 9-11行目、計 12-14行目、年間 15-17行目
            Assert.Equal("1 / 4月 標準 10 0 実施 2 1 残 8 -1 5月 0 0 計 2 1 年間 累計 2 残 304",
                         Output(db, "rbtJisuuSitei", Sub(f)
                                                         Ui.Find(Of ComboBox)(f, "cmbSiteiFrom").SelectedIndex = 0
                                                         Ui.Find(Of ComboBox)(f, "cmbSiteiTo").SelectedIndex = 1
                                                     End Sub, 1, "D6", "F6", "H6", "L6", "F7", "H7", "L7", "F8", "H8", "L8", "D9", "H10", "L10",
                                "D12", "H13", "L13", "D15", "F16", "H16", "F17", "H17"))
        End Using
    End Sub

    <Fact>
    Public Sub WeekRangeTableCountsPlanAndLessonsOfEachWeek()
        Using db As New TestDb
            Lessons(db)
            ' Week 1 has no lessons. Week 2 shows planned 1 and 2 and done 2 and 1, per Lessons.
            Assert.Equal("1 / 第1週 予定 0 0 第2週 予定 1 2 実施 2 1",
                         Output(db, "rbtJisuuSyuuSitei", Sub(f)
                                                             Ui.Find(Of RadioButton)(f, "rbtAssignWeek").Checked = True
                                                             Ui.Find(Of ComboBox)(f, "cmbWeekFrom").SelectedIndex = 0
                                                             Ui.Find(Of ComboBox)(f, "cmbWeekTo").SelectedIndex = 1
                                                         End Sub, 1, "D6", "F6", "H6", "L6", "D8", "F8", "H8", "L8", "F9", "H9", "L9"))
        End Using
    End Sub

    <Fact>
    Public Sub ChoicesComeBackWhenTheScreenOpensAgain()
        Using db As New TestDb
            Lessons(db)
            Dim pdf As String = IO.Path.ChangeExtension(db.Path, ".pdf")
            Try
                Run("rbtJisuuTukibetu", False, Sub(f)
                                                   ' The first run makes its choices and finishes with
                                                   ' OK and a preview, so they are in place before the
                                                   ' second run reads them.
                                                   Ui.Find(Of ComboBox)(f, "cmbPaperSizeJisuuTukibetu").SelectedValue = CInt(mdlSyuuanPrint.PaperSize.B4)
                                                   Ui.Find(Of ComboBox)(f, "cmbPaperLayoutJisuuTukibetu").SelectedValue = CInt(mdlSyuuanPrint.PaperLayout.Tate)
                                                   Ui.Find(Of CheckBox)(f, "chkKenin").Checked = True
                                                   Ui.Find(Of ComboBox)(f, "cmbKeninSu").SelectedIndex = 2
                                                   Ui.Find(Of TextBox)(f, "txtKenin1").Text = "校長"
                                                   Ui.Find(Of TextBox)(f, "txtTannin").Text = "山田"
                                               End Sub, Preview(pdf, New List(Of Integer)))
            Finally
                IO.File.Delete(pdf)
            End Try
            Dim got As String = Nothing
            ' The second run passes no radio and prmOk false, so it only reads the controls and
            ' Run closes the dialog.
            Run("", False, Sub(f) got = String.Join(" ", Ui.Find(Of RadioButton)(f, "rbtJisuuTukibetu").Checked, Ui.Find(Of ComboBox)(f, "cmbPaperSizeJisuuTukibetu").Text,
                                                   Ui.Find(Of ComboBox)(f, "cmbPaperLayoutJisuuTukibetu").Text, Ui.Find(Of CheckBox)(f, "chkKenin").Checked,
                                                   Ui.Find(Of ComboBox)(f, "cmbKeninSu").Text, Ui.Find(Of TextBox)(f, "txtKenin1").Text, Ui.Find(Of TextBox)(f, "txtTannin").Text),
                prmOk:=False)
            Assert.Equal("True B4 タテ True 2 校長 山田", got)
        End Using
    End Sub

    ''' <summary>次のメッセージに OK で答える。その文 (Mono のメッセージの窓は文を文字列の欄に持つ) を返す関数を返す。</summary>
    Private Shared Function AnswerMessage() As Func(Of String)
        ' text is filled only when the message appears, so the caller gets a function that reads
        ' it later.
        Dim text As String = Nothing
        Ui.OnNextForm(Sub(m)
                          text = String.Join(" ", m.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                                    Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(m))))
                          ' Setting DialogResult closes the message with OK.
                          m.DialogResult = DialogResult.OK
                      End Sub)
        Return Function() text
    End Function

    <Fact>
    Public Sub MoreThanTwentySubjectsDoNotFitOneA4PortraitSheet()
        Using db As New TestDb
            Lessons(db)
            ' 21 subjects, 101 through 121, exceed the limit of 20 in the expected message. The
            ' "?" placeholders take seq, the name, then seq as the sort.
            For seq As Integer = 101 To 121
                db.Exec("INSERT INTO M_SUBJECT (TeacherId, Nendo, Nen, SubjectSeqNo, SubjectCd, SubjectNm, Sort) VALUES ('T001', 2026, 1, ?, 0, ?, ?)", seq, "科目" & seq.ToString(), seq)
            Next
            Dim text As Func(Of String) = Nothing
            Run("rbtSyuuan", False, Sub(f)
                                        Ui.Find(Of RadioButton)(f, "rbtPrintOne").Checked = True
                                        ' The message answer is set up before Run presses OK, and
                                        ' text() is read after Run returns.
                                        text = AnswerMessage()
                                    End Sub)
            Assert.Contains("Ａ４タテは科目の登録数が20を上回っている為、印刷できません。", text())
        End Using
    End Sub

    <Fact>
    Public Sub MonthRangeEndingBeforeItStartsIsRefused()
        Using db As New TestDb
            Lessons(db)
            Dim text As Func(Of String) = Nothing
            Run("rbtJisuuSitei", False, Sub(f)
                                            ' From index 1 with To index 0 makes a range that ends
                                            ' before it starts.
                                            Ui.Find(Of ComboBox)(f, "cmbSiteiFrom").SelectedIndex = 1
                                            Ui.Find(Of ComboBox)(f, "cmbSiteiTo").SelectedIndex = 0
                                            text = AnswerMessage()
                                        End Sub)
            Assert.Contains("月の範囲が正しくありません。", text())
        End Using
    End Sub

End Class
