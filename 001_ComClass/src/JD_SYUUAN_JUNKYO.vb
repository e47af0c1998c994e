''' <summary>
''' 学年・教科ごとに使う教科書 (準拠) (M_SYUUAN_JUNKYO)。
''' </summary>
Public Class JD_SYUUAN_JUNKYO
    Public Property Nen As Integer = -1
    Public Property SubjectCd As Integer = -1
    Public Property JunkyoCd As Integer = -1
End Class

Public Class LIST_JD_SYUUAN_JUNKYO
    ''' <summary>
    ''' Holds at most one entry per Nen and SubjectCd, as long as every change goes through SetData.
    ''' </summary>
    Public Property LIST As New List(Of JD_SYUUAN_JUNKYO)

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
        ' Only G_Nendo rows are loaded, so GL.G_Nendo must be set before construction; Save writes
        ' the same year.
        For Each dr As DataRow In prmDB.Fill("SELECT * FROM M_SYUUAN_JUNKYO WHERE TeacherId = ? AND Nendo = ?", prmTeacherId, ComShare.GL.G_Nendo).Rows
            LIST.Add(New JD_SYUUAN_JUNKYO With {.Nen = CInt(dr("Nen")), .SubjectCd = CInt(dr("SubjectCd")), .JunkyoCd = CInt(dr("JunkyoCd"))})
        Next
    End Sub

    ''' <summary>学年・教科の教科書。決めていなければ Nothing。</summary>
    Public Function Pickup(ByVal prmNen As Integer, ByVal prmSubjectCd As Integer) As JD_SYUUAN_JUNKYO
        Return LIST.Find(Function(j) j.Nen = prmNen AndAlso j.SubjectCd = prmSubjectCd)
    End Function

    ''' <summary>学年・教科の教科書を決める。prmJunkyoCd が -1 なら決めていない状態に戻す。</summary>
    Public Sub SetData(ByVal prmNen As Integer, ByVal prmSubjectCd As Integer, ByVal prmJunkyoCd As Integer)
        ' Removing first keeps the one-entry-per-pair rule, so a second call for the same grade
        ' and subject replaces the entry instead of duplicating it.
        LIST.RemoveAll(Function(j) j.Nen = prmNen AndAlso j.SubjectCd = prmSubjectCd)
        If prmJunkyoCd <> -1 Then LIST.Add(New JD_SYUUAN_JUNKYO With {.Nen = prmNen, .SubjectCd = prmSubjectCd, .JunkyoCd = prmJunkyoCd})
    End Sub

    ''' <summary>prmTeacherId の今年度の教科書を G_DB (接続済み) に書き直す。</summary>
    Public Sub Save(ByVal prmTeacherId As String)
        ' Every row of the teacher for the year is deleted and the list is inserted afresh, so a
        ' pair cleared with SetData(..., -1) also leaves the table. Writes through G_DB, not
        ' through the connection given to New.
        ComDB.DBGlobal.G_DB.Execute("DELETE FROM M_SYUUAN_JUNKYO WHERE TeacherId = ? AND Nendo = ?", False, prmTeacherId, ComShare.GL.G_Nendo)
        For Each j As JD_SYUUAN_JUNKYO In LIST
            ComDB.DBGlobal.G_DB.Execute("INSERT INTO M_SYUUAN_JUNKYO (TeacherId, Nendo, Nen, SubjectCd, JunkyoCd) VALUES (?, ?, ?, ?, ?)", False,
                                        prmTeacherId, ComShare.GL.G_Nendo, j.Nen, j.SubjectCd, j.JunkyoCd)
        Next
    End Sub
End Class
