' Dialog that chooses whether automatic insertion also inserts the めあて. On load it picks a radio
' button from the S01 value of the 週案貼付け情報 print-default record. On OK it copies the choice into
' P_MEATE, sets S01 to "0" or "1", and saves the record in one database transaction.
Imports System.Windows.Forms
Imports ComTeacher
Imports ComDB
Imports ComControl

Public Class F_AutoInsert

    Public Property P_AUTO As Boolean = True

    ''' <summary>
    ''' 自動挿入でめあても挿入するかどうか
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property P_MEATE As Boolean = False


    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        Dim tPD As TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.週案貼付け情報

        ' A nonzero S01 selects mode 2, and zero selects mode 1.
        If tPD.GetIntValue("S01", 1) <> 0 Then
            rdbMode2.Checked = True
        Else
            rdbMode1.Checked = True
        End If

    End Sub

    Protected Overrides Function OnOkButton() As Boolean

        P_MEATE = rdbMode2.Checked

        Dim tPD As TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.週案貼付け情報

        If rdbMode1.Checked Then
            tPD.S01 = "0"
        Else
            tPD.S01 = "1"
        End If

        DBGlobal.G_DB.Connect()
        Try
            DBGlobal.G_DB.BeginTransaction()

            tPD.updateM_PRINT_DEFAULT(DBGlobal.G_DB)

            DBGlobal.G_DB.Commit()
        Catch ex As Exception
            ' On failure the update is rolled back and the exception rethrown, and the Finally
            ' block still disconnects.
            DBGlobal.G_DB.RollBack()
            Throw
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try

        Return True
    End Function
End Class
