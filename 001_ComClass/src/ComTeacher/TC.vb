Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生一人の登録情報 (M_TEACHER)。
    ''' </summary>
    Public Class TC_INFO
        Public Property TeacherId As String = String.Empty
        Public Property TeacherNm As String = String.Empty
        ''' <summary>先生区分 (clsCst.先生区分 の ToID)</summary>
        Public Property TeacherKbn As String = String.Empty
        ''' <summary>学期制 (clsCst.学期制。この先生の今年度の学期から)</summary>
        Public Property Gakisei As Integer = 1
    End Class

    ''' <summary>
    ''' 先生一人の情報一式。
    ''' </summary>
    Public Class TC
        Public Property D_TC_INFO As TC_INFO
        Public Property L_TC_CLASS As LIST_TC_CLASS
        Public Property L_TC_PERIOD As LIST_TC_PERIOD
        Public Property L_TC_PRINT_DEFAULT As LIST_TC_PRINT_DEFAULT
        ''' <summary>専科として受け持つ教科</summary>
        Public Property L_TC_SENKA As LIST_TC_SENKA
        ''' <summary>日ごとの行事予定と休日</summary>
        Public Property L_TC_YOTEI As LIST_TC_YOTEI

        ''' <summary>全校の設定をする管理アカウントか</summary>
        Public ReadOnly Property 全校管理アカウント As Boolean
            Get
                ' TeacherKbn stays empty when the teacher has no M_TEACHER row, so such a teacher
                ' is never the school-wide account.
                Return D_TC_INFO.TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.全校)
            End Get
        End Property

        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmSY As ComSys.SY, ByVal prmTeacherId As String)
            ' The info object is built before the query, so an unknown teacher id still yields an
            ' object with that id and an empty name and kind.
            D_TC_INFO = New TC_INFO With {.TeacherId = prmTeacherId}
            ' Using disposes the table; only the first matching row is read.
            Using dt As DataTable = prmDB.Fill("SELECT * FROM M_TEACHER WHERE TeacherId = ?", prmTeacherId)
                If dt.Rows.Count > 0 Then
                    D_TC_INFO.TeacherNm = CStr(dt.Rows(0)("TeacherNm"))
                    D_TC_INFO.TeacherKbn = CStr(dt.Rows(0)("TeacherKbn"))
                End If
            End Using
            L_TC_CLASS = New LIST_TC_CLASS(prmDB, prmTeacherId)
            L_TC_PERIOD = New LIST_TC_PERIOD(prmDB, prmTeacherId)
            L_TC_PRINT_DEFAULT = New LIST_TC_PRINT_DEFAULT(prmDB, prmTeacherId)
            L_TC_SENKA = New LIST_TC_SENKA(prmDB, prmTeacherId)
            L_TC_YOTEI = New LIST_TC_YOTEI(prmDB, prmTeacherId)
            ' This must follow the construction of L_TC_PERIOD; LIST(0) always exists because
            ' LIST_TC_PERIOD adds a default three-term period when none is stored.
            D_TC_INFO.Gakisei = L_TC_PERIOD.LIST(0).Gakisei
        End Sub
    End Class

End Namespace
