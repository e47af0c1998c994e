''' <summary>
''' 週案の週ごとの時限の授業時間 (D_SYUUAN_KOMA)。週はその月曜日 (yyyyMMdd) で引く。
''' </summary>
Public Class JD_SYUUAN_KOMA
    Public Property Monday As String = String.Empty
    ''' <summary>0:予定 1:実施</summary>
    Public Property YojitsuKbn As Integer = -1
    ''' <summary>時限</summary>
    Public Property Time As Integer = -1
    ''' <summary>授業の分数</summary>
    Public Property Minutes As Decimal = 0D
End Class

Public Class LIST_JD_SYUUAN_KOMA
    Public Property LIST As New List(Of JD_SYUUAN_KOMA)

    ''' <summary>クラス週案は JidoId が空の行、児童週案は G_JidoId の行を読む。</summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String, ByVal prmType As LIST_JD_SYUUAN.Enum週案種別, ByVal prmClassId As String)
        ' A class weekly plan matches rows whose JidoId is empty. A child's plan matches G_JidoId,
        ' which must be set before construction.
        Dim jido As String = If(prmType = LIST_JD_SYUUAN.Enum週案種別.児童週案, ComShare.GL.G_JidoId, String.Empty)
        For Each dr As DataRow In prmDB.Fill("SELECT * FROM D_SYUUAN_KOMA WHERE TeacherId = ? AND Nendo = ? AND ClassId = ? AND JidoId = ?",
                                             prmTeacherId, ComShare.GL.G_Nendo, prmClassId, jido).Rows
            LIST.Add(New JD_SYUUAN_KOMA With {.Monday = CStr(dr("Monday")), .YojitsuKbn = CInt(dr("YojitsuKbn")), .Time = CInt(dr("Time")), .Minutes = CDec(dr("Minutes"))})
        Next
    End Sub

    ''' <summary>月曜日 prmMonday の週の予定/実施 prmYJ の時限の授業時間を、時間割の時限 prmKoma のものにする。</summary>
    Public Sub Copy(ByVal prmMonday As String, ByVal prmYJ As Integer, ByVal prmKoma As List(Of JD_JIKANWARI_KOMA))
        ' Every row for that week and prmYJ is dropped before the timetable rows are added. An
        ' empty prmKoma therefore clears the week, and any time not in prmKoma loses its minutes.
        LIST.RemoveAll(Function(x) x.Monday = prmMonday AndAlso x.YojitsuKbn = prmYJ)
        ' Each timetable koma becomes one row with its Time and Minutes, keyed by prmMonday and
        ' prmYJ; nothing is written to D_SYUUAN_KOMA here.
        LIST.AddRange(prmKoma.Select(Function(k) New JD_SYUUAN_KOMA With {.Monday = prmMonday, .YojitsuKbn = prmYJ, .Time = k.Time, .Minutes = k.Minutes}))
    End Sub

    ''' <summary>月曜日 prmMonday の週の予定/実施 prmYJ の時限 prmTime。無ければ Nothing。</summary>
    Public Function FindData(ByVal prmMonday As String, ByVal prmYJ As Integer, ByVal prmTime As Integer) As JD_SYUUAN_KOMA
        ' prmMonday must be the week's Monday in yyyyMMdd, exactly as stored, because the match is
        ' a plain string comparison.
        Return LIST.Find(Function(x) x.Monday = prmMonday AndAlso x.YojitsuKbn = prmYJ AndAlso x.Time = prmTime)
    End Function
End Class
