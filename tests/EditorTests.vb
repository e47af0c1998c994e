Imports Xunit
Imports PRJ_Syuuan

Public Class EditorTests

    ''' <summary>Opens F_Syuuan as the start does for prmTeacher on Wednesday 2026/5/13, runs prmAct once it is shown.</summary>
    Private Shared Sub Run(db As TestDb, prmAct As Action(Of F_Syuuan), Optional teacher As String = "T001")
        db.Fix()
        ComShare.GL.G_TeacherId = teacher
        ComShare.GL.G_JidoId = String.Empty
        ComDB.DBGlobal.G_TC = New ComTeacher.TC(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, teacher)
        ComShare.GL.G_TeacherKbn = ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn
        Dim cls = ComDB.DBGlobal.G_TC.L_TC_CLASS.LIST.FirstOrDefault()
        ComShare.GL.G_ClassId = If(cls Is Nothing, "", cls.ClassId)
        ComShare.GL.G_Nen = If(cls Is Nothing, -1, cls.Nen)
        Dim kanri As Boolean = teacher = "K001"
        Using f As New F_Syuuan With {.SyuuanMode = If(kanri, F_Syuuan.起動モード.全校, F_Syuuan.起動モード.通常), .ExecDate = #5/13/2026#}
            f.C_TCN = New ComTeacher.TCN(f.MenuNo, ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, ComDB.DBGlobal.G_TC, teacher, ComShare.GL.G_Nen, False, True)
            f.C_CL = New ComClass.CL
            f.C_CL.LoadData(teacher, ComShare.GL.G_ClassId, f.MenuNo)
            ComDB.DBGlobal.G_DB.DisConnect(True)
            AddHandler f.Shown, Sub()
                                    prmAct(f)
                                    If f.Visible Then Ui.Click(Ui.Find(Of Control)(f, "btnClose"))
                                End Sub
            f.ShowDialog()
        End Using
        ComDB.DBGlobal.G_DB.Connect()
    End Sub

    ''' <summary>Enters prmText into a box (a subject name into a combo) and leaves it, as the user does.</summary>
    Private Shared Sub Enter(f As Form, name As String, text As String)
        Dim c = Ui.Find(Of Control)(f, name)
        c.Text = text
        Raise(c, "OnValidated", EventArgs.Empty)
    End Sub

    Private Shared Sub Raise(c As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>The first column of the rows of prmSQL, joined by spaces.</summary>
    Private Shared Function Rows(sql As String) As String
        Return String.Join(" ", ComDB.DBGlobal.G_DB.Fill(sql).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
    End Function

    Private Shared Function Text(f As Form, ParamArray names As String()) As String
        Return String.Join(" ", names.Select(Function(n) Ui.Find(Of Control)(f, n).Text))
    End Function

    <Fact>
    Public Sub OpensOnTheWeekOfTheDayAndKeepsWhatWasEnteredAfterClosing()
        Using db As New TestDb
            Run(db, Sub(f)
                        Assert.Equal("第6週 5/11～5/17 2026/05/11 2026/05/17", Ui.Find(Of ComboBox)(f, "cmbWeek").Text & " " & Text(f, "lblGetuDB", "lblNitiDB"))
                        Enter(f, "cmbGetuT1_1", "国語")
                        Enter(f, "cmbGetuT1_2", "算数")
                        Enter(f, "txtGetuT1", "ひらがな")
                        Enter(f, "txtGetuE", "遠足")
                        Enter(f, "cmbKaM_1", "音楽")
                        Enter(f, "txtMemo", "持ち物")
                        Enter(f, "txtYobi", "クラブ")
                    End Sub)
            Assert.Equal("1/22.5/ひらがな 3/22.5/ひらがな", Rows("SELECT SubjectCd || '/' || Minutes || '/' || Comment FROM D_SYUUAN WHERE YmdDate = '20260511' AND Time = 1 ORDER BY ModuleNo"))
            Run(db, Sub(f) Assert.Equal("国語 算数  ひらがな 遠足 音楽 持ち物 クラブ", Text(f, "cmbGetuT1_1", "cmbGetuT1_2", "cmbGetuT1_3", "txtGetuT1", "txtGetuE", "cmbKaM_1", "txtMemo", "txtYobi")))
        End Using
    End Sub

End Class
