''' <summary>
''' 先生の学年・科目ごとの標準時数。科目は科目連番変換後の番号で引く。
''' </summary>
Public Class LIST_JD_JISUU

    Public Property LIST As New List(Of JD_JISUU)

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
        Using dt As DataTable = prmDB.Fill("SELECT * FROM M_JISUU WHERE TeacherId = ? AND Nendo = ?", prmTeacherId, ComShare.GL.G_Nendo)
            For Each dr As DataRow In dt.Rows
                Dim j As New JD_JISUU With {.TeacherId = prmTeacherId, .Nendo = CInt(dr("Nendo")), .Nen = CInt(dr("Nen")), .SubjectSeqNo = CInt(dr("SubjectSeqNo")),
                                            .Default1 = CDec(dr("Default1")), .Default2 = CDec(dr("Default2")), .Default3 = CDec(dr("Default3"))}
                For m As Integer = 1 To 12
                    CallByName(j, "Tuki" & m.ToString, CallType.Set, CDec(dr("Tuki" & m.ToString)))
                Next
                LIST.Add(j)
            Next
        End Using
    End Sub

    ''' <summary>学年・科目の標準時数。無ければ 0 の新しい行 (一覧には入れない)。</summary>
    Public Function FindData(ByVal prmNen As Integer, ByVal prmSeqNo As Integer) As JD_JISUU
        Dim j As JD_JISUU = LIST.Find(Function(x) x.Nen = prmNen AndAlso x.SubjectSeqNo = prmSeqNo)
        If j Is Nothing Then j = New JD_JISUU With {.Nen = prmNen, .SubjectSeqNo = prmSeqNo}
        Return j
    End Function

    ''' <summary>月 (1-12) の標準時数。</summary>
    Public Function GetTukiJisuu(ByVal prmNen As Integer, ByVal prmSeqNo As Integer, ByVal prmMonth As Integer) As Decimal
        Return FindData(prmNen, prmSeqNo).GetTuki(prmMonth)
    End Function

    ''' <summary>学期 (1-3) の標準時数。それ以外は年間。</summary>
    Public Function GetGakiJisuu(ByVal prmNen As Integer, ByVal prmSeqNo As Integer, ByVal prmGaki As Integer) As Decimal
        Dim j As JD_JISUU = FindData(prmNen, prmSeqNo)
        Select Case prmGaki
            Case 1 : Return j.Default1
            Case 2 : Return j.Default2
            Case 3 : Return j.Default3
        End Select
        Return GetNenkanJisuu(prmNen, prmSeqNo)
    End Function

    ''' <summary>年間の標準時数 (学期の合計)。</summary>
    Public Function GetNenkanJisuu(ByVal prmNen As Integer, ByVal prmSeqNo As Integer) As Decimal
        Dim j As JD_JISUU = FindData(prmNen, prmSeqNo)
        Return j.Default1 + j.Default2 + j.Default3
    End Function

End Class
