Namespace Global.ComTeacher

    ''' <summary>
    ''' 年度の学期 (M_PERIOD)。日付は yyyyMMdd。
    ''' </summary>
    Public Class TC_PERIOD
        Public Property TeacherId As String = String.Empty
        Public Property Nendo As Integer = -1
        ''' <summary>1:三学期制 2:二学期制</summary>
        Public Property Gakisei As Integer = 1
        Public Property Period1F As String = String.Empty
        Public Property Period1T As String = String.Empty
        Public Property Period2F As String = String.Empty
        Public Property Period2T As String = String.Empty
        Public Property Period3F As String = String.Empty
        Public Property Period3T As String = String.Empty
        Public Property JidoSyuuan As Integer = 0
        Public Property KanryoFlg As Integer = 0
    End Class

    Public Class LIST_TC_PERIOD
        Public Property LIST As New List(Of TC_PERIOD)

        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
            Using dt As DataTable = prmDB.Fill("SELECT * FROM M_PERIOD WHERE TeacherId = ? AND Nendo = ?", prmTeacherId, ComShare.GL.G_Nendo)
                For Each dr As DataRow In dt.Rows
                    LIST.Add(New TC_PERIOD With {
                        .TeacherId = prmTeacherId, .Nendo = CInt(dr("Nendo")), .Gakisei = CInt(dr("Gakisei")),
                        .Period1F = CStr(dr("Period1F")), .Period1T = CStr(dr("Period1T")),
                        .Period2F = CStr(dr("Period2F")), .Period2T = CStr(dr("Period2T")),
                        .Period3F = CStr(dr("Period3F")), .Period3T = CStr(dr("Period3T")),
                        .JidoSyuuan = CInt(dr("JidoSyuuan")), .KanryoFlg = CInt(dr("KanryoFlg"))})
                Next
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' 学期の中の一週 (M_PERIOD_WEEK)。WeekF-WeekT は yyyyMMdd。
    ''' </summary>
    Public Class TC_PERIOD_WEEK
        Public Property Week As Integer = -1
        Public Property Gaki As Integer = -1
        Public Property WeekF As String = String.Empty
        Public Property WeekT As String = String.Empty
    End Class

    Public Class LIST_TC_PERIOD_WEEK
        Public Property LIST As New List(Of TC_PERIOD_WEEK)

        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
            Using dt As DataTable = prmDB.Fill("SELECT * FROM M_PERIOD_WEEK WHERE TeacherId = ? AND Nendo = ? ORDER BY Week", prmTeacherId, ComShare.GL.G_Nendo)
                For Each dr As DataRow In dt.Rows
                    LIST.Add(New TC_PERIOD_WEEK With {.Week = CInt(dr("Week")), .Gaki = CInt(dr("Gaki")), .WeekF = CStr(dr("WeekF")), .WeekT = CStr(dr("WeekT"))})
                Next
            End Using
        End Sub
    End Class

End Namespace
