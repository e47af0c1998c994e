Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生一人の登録情報 (M_TEACHER)。
    ''' </summary>
    Public Class TC_INFO
        Public Property TeacherId As String = String.Empty
        Public Property TeacherNm As String = String.Empty
        ''' <summary>先生区分 (clsCst.先生区分 の ToID)</summary>
        Public Property TeacherKbn As String = String.Empty
    End Class

    ''' <summary>
    ''' 先生一人の情報一式。
    ''' </summary>
    Public Class TC
        Public Property D_TC_INFO As TC_INFO
        Public Property L_TC_CLASS As LIST_TC_CLASS
        Public Property L_TC_PERIOD As LIST_TC_PERIOD
        Public Property L_TC_PRINT_DEFAULT As LIST_TC_PRINT_DEFAULT

        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmSY As ComSys.SY, ByVal prmTeacherId As String)
            D_TC_INFO = New TC_INFO With {.TeacherId = prmTeacherId}
            Using dt As DataTable = prmDB.Fill("SELECT * FROM M_TEACHER WHERE TeacherId = ?", prmTeacherId)
                If dt.Rows.Count > 0 Then
                    D_TC_INFO.TeacherNm = CStr(dt.Rows(0)("TeacherNm"))
                    D_TC_INFO.TeacherKbn = CStr(dt.Rows(0)("TeacherKbn"))
                End If
            End Using
            L_TC_CLASS = New LIST_TC_CLASS(prmDB, prmTeacherId)
            L_TC_PERIOD = New LIST_TC_PERIOD(prmDB, prmTeacherId)
            L_TC_PRINT_DEFAULT = New LIST_TC_PRINT_DEFAULT(prmDB, prmTeacherId)
        End Sub
    End Class

End Namespace
