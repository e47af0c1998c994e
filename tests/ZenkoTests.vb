Imports Xunit
Imports PRJ_Syuuan

Public Class ZenkoTests

    <Theory>
    <InlineData("1,2,3,6", "４年生、５年生の時間割が設定されていません。")>
    <InlineData("1,2,3,4,5,6", "")>
    Public Sub HubNamesTheGradesWithoutATimetable(grades As String, expected As String)
        Using db As New TestDb
            For Each nen In grades.Split(","c)
                db.Exec("INSERT INTO M_JIKANWARI_NAME (TeacherId, Nendo, Nen, RenNo, Name) VALUES ('ZENKO', 2026, ?, 1, '通常')", CInt(nen))
            Next
            db.Fix()
            ComShare.GL.G_TeacherId = "ZENKO"
            Dim label As String = Nothing
            Using f As New F_ZenkoSyuuan With {.C_TCN = New ComTeacher.TCN(ComDB.DBGlobal.G_DB, "ZENKO"), .C_CL = New ComClass.CL}
                f.C_CL.LoadData("ZENKO", "", ComShare.CS.clsCst.メニューNO.全校学習活動)
                AddHandler f.Shown, Sub()
                                        label = Ui.Find(Of Label)(f, "lblJikanwari").Text
                                        f.Close()
                                    End Sub
                f.ShowDialog()
            End Using
            Assert.Equal(expected, label)
        End Using
    End Sub

End Class
