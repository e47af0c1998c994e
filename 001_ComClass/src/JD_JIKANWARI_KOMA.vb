''' <summary>
''' 時間割の時限ごとの授業時間 (M_JIKANWARI_KOMA)。
''' </summary>
Public Class JD_JIKANWARI_KOMA
    Public Property Nen As Integer = -1
    Public Property RenNo As Integer = -1
    ''' <summary>時限 (1-7)</summary>
    Public Property Time As Integer = -1
    ''' <summary>授業の分数</summary>
    Public Property Minutes As Decimal = 0D

    ''' <summary>学年 prmNen の番号 prmRenNo の時間割へ写したもの</summary>
    Public Function CopyTo(ByVal prmNen As Integer, ByVal prmRenNo As Integer) As JD_JIKANWARI_KOMA
        ' The clone is fully independent because every field is a value type.
        Dim c As JD_JIKANWARI_KOMA = DirectCast(MemberwiseClone(), JD_JIKANWARI_KOMA)
        c.Nen = prmNen
        c.RenNo = prmRenNo
        Return c
    End Function
End Class

Public Class LIST_JD_JIKANWARI_KOMA
    Public Property LIST As New List(Of JD_JIKANWARI_KOMA)

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
        For Each dr As DataRow In prmDB.Fill("SELECT * FROM M_JIKANWARI_KOMA WHERE TeacherId = ? AND Nendo = ? ORDER BY Nen, RenNo, Time", prmTeacherId, ComShare.GL.G_Nendo).Rows
            ' CDec keeps fractional minutes from the column.
            LIST.Add(New JD_JIKANWARI_KOMA With {.Nen = CInt(dr("Nen")), .RenNo = CInt(dr("RenNo")), .Time = CInt(dr("Time")), .Minutes = CDec(dr("Minutes"))})
        Next
    End Sub

    ''' <summary>番号 prmRenNo の時間割の時限 (時限の順)。</summary>
    Public Function FindList(ByVal prmRenNo As Integer) As List(Of JD_JIKANWARI_KOMA)
        ' Only RenNo is matched, so the same number in several grades returns all their periods
        ' mixed, ordered by period.
        Return LIST.FindAll(Function(x) x.RenNo = prmRenNo).OrderBy(Function(x) x.Time).ToList()
    End Function

    ''' <summary>学年 prmNen の番号 prmRenNo の時間割の時限 prmTime。無ければ Nothing。</summary>
    Public Function FindData(ByVal prmNen As Integer, ByVal prmRenNo As Integer, ByVal prmTime As Integer) As JD_JIKANWARI_KOMA
        ' Unlike FindList, the grade must match too.
        Return LIST.Find(Function(x) x.Nen = prmNen AndAlso x.RenNo = prmRenNo AndAlso x.Time = prmTime)
    End Function

    ''' <summary>prmTeacherId の今年度の授業時間を G_DB (接続済み) に書き直す。</summary>
    Public Sub Save(ByVal prmTeacherId As String)
        ' All of the teacher's rows for the year are deleted before reinserting LIST, so LIST must
        ' be complete.
        ComDB.DBGlobal.G_DB.Execute("DELETE FROM M_JIKANWARI_KOMA WHERE TeacherId = ? AND Nendo = ?", False, prmTeacherId, ComShare.GL.G_Nendo)
        For Each k As JD_JIKANWARI_KOMA In LIST
            ComDB.DBGlobal.G_DB.Execute("INSERT INTO M_JIKANWARI_KOMA (TeacherId, Nendo, Nen, RenNo, Time, Minutes) VALUES (?, ?, ?, ?, ?, ?)", False,
                                        prmTeacherId, ComShare.GL.G_Nendo, k.Nen, k.RenNo, k.Time, k.Minutes)
        Next
    End Sub
End Class
