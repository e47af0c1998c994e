Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生の週案の設定 (学期と週)。
    ''' </summary>
    Public Class TCN
        Public Property L_TC_PERIOD As LIST_TC_PERIOD
        Public Property L_TC_PERIOD_WEEK As LIST_TC_PERIOD_WEEK
        ''' <summary>教科書の単元の学期 (Reload で読む)</summary>
        Public Property L_TC_KYOUKASHO_TANGEN As New LIST_TC_KYOUKASHO_TANGEN

        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
            L_TC_PERIOD = New LIST_TC_PERIOD(prmDB, prmTeacherId)
            L_TC_PERIOD_WEEK = New LIST_TC_PERIOD_WEEK(prmDB, prmTeacherId, L_TC_PERIOD.LIST(0))
        End Sub
    End Class

End Namespace
