Imports Xunit
Imports PRJ_Syuuan

''' <summary>The dialogs of the weekly plan editor and of the hours screen a teacher opens from it.</summary>
Public Class DialogTests

    ''' <summary>Types prmText into a grid cell as the user does.</summary>
    Private Shared Sub Type(f As Form, grid As String, row As Integer, col As Integer, text As String)
        Dim spr = Ui.Find(Of ComSpread.ComSpread)(f, grid)
        spr.Focus()
        spr.ActiveSheet.SetActiveCell(row, col)
        spr.EditMode = True
        spr.EditingControl.Text = text
        spr.EditMode = False
    End Sub

    <Fact>
    Public Sub SchoolStandardGoesToTheTeachersSubjectMatchedByName()
        Using db As New TestDb
            Dim fx = db.Fix()
            db.Exec("INSERT INTO M_SUBJECT (TeacherId, Nendo, Nen, SubjectSeqNo, SubjectCd, SubjectNm, BaseFlg, Sort) VALUES " &
                    "('T001', 2026, 1, 101, 1, 'こくご', 0, 1), ('T001', 2026, 1, 3, 3, '算数', 1, 2)")
            db.Exec("INSERT INTO M_JISUU (TeacherId, Nendo, Nen, SubjectSeqNo, Default1, Default2) VALUES ('ZENKO', 2026, 1, 1, 120, 1), ('ZENKO', 2026, 1, 3, 100, 2)")
            ComShare.GL.G_Nen = 1
            ComDB.DBGlobal.G_TC = New ComTeacher.TC(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, "T001")
            ComShare.GL.G_TeacherKbn = ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn
            Dim got As String = Nothing
            Using f As New F_TukiJisu With {.起動モード = F_TukiJisu.Enum起動モード.週案から, .P_FX = fx, .MenuNo = ComShare.CS.clsCst.メニューNO.週案,
                                            .C_TCN = New ComTeacher.TCN(ComDB.DBGlobal.G_DB, "T001"), .C_CL = New ComClass.CL}
                f.C_CL.LoadData("T001", "C0101", ComShare.CS.clsCst.メニューNO.週案)
                AddHandler f.Shown, Sub()
                                        Ui.OnNextForm(Sub(m)
                                                          m.DialogResult = DialogResult.Yes
                                                          Ui.OnNextForm(Sub(d)
                                                                            Type(d, "sprGakutan", 1, 0, "国語")
                                                                            Ui.Click(Ui.Find(Of Control)(d, "btnOK"))
                                                                        End Sub)
                                                      End Sub)
                                        Ui.Click(Ui.Find(Of Control)(f, "btnZenko"))
                                        Dim s = Ui.Find(Of ComSpread.ComSpread)(f, "sprJisuList").ActiveSheet
                                        got = String.Join(" ", s.Cells(0, 0).Text, s.Cells(0, 2).Text, s.Cells(1, 0).Text, s.Cells(1, 2).Text)
                                        f.Close()
                                    End Sub
                f.ShowDialog()
            End Using
            ComDB.DBGlobal.G_DB.Connect()
            Assert.Equal("国語 120 算数 100", got)
        End Using
    End Sub

End Class
