''' <summary>
''' 先生の学年・科目ごとの標準時数。科目は科目連番変換後の番号で引く。
''' </summary>
Public Class LIST_JD_JISUU

    Public Property LIST As New List(Of JD_JISUU)

    Private _TeacherId As String

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
        _TeacherId = prmTeacherId
        Using dt As DataTable = prmDB.Fill("SELECT * FROM M_JISUU WHERE TeacherId = ? AND Nendo = ?", prmTeacherId, ComShare.GL.G_Nendo)
            For Each dr As DataRow In dt.Rows
                Dim j As New JD_JISUU With {.TeacherId = prmTeacherId, .Nendo = CInt(dr("Nendo")), .Nen = CInt(dr("Nen")), .SubjectSeqNo = CInt(dr("SubjectSeqNo")),
                                            .Default1 = CDec(dr("Default1")), .Default2 = CDec(dr("Default2")), .Default3 = CDec(dr("Default3"))}
                For m As Integer = 1 To 12
                    ' Tuki1 to Tuki12 are set by name through late binding, so JD_JISUU needs
                    ' properties and the table needs columns with exactly those names.
                    CallByName(j, "Tuki" & m.ToString, CallType.Set, CDec(dr("Tuki" & m.ToString)))
                Next
                LIST.Add(j)
            Next
        End Using
    End Sub

    ''' <summary>学年・科目の標準時数。無ければ 0 の新しい行 (一覧には入れない)。</summary>
    Public Function FindData(ByVal prmNen As Integer, ByVal prmSeqNo As Integer) As JD_JISUU
        Dim j As JD_JISUU = LIST.Find(Function(x) x.Nen = prmNen AndAlso x.SubjectSeqNo = prmSeqNo)
        ' The new row is not added to LIST; pass it to SetData after editing, or Save will not
        ' write it.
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
        ' Example: with Default1 34, Default2 35 and Default3 31, gaki 2 gives 35, while 0 or 4
        ' falls through to the year total of 100.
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

    ''' <summary>FindData で得た行を一覧に入れる (同じ学年・科目の行と置き換える)。</summary>
    Public Sub SetData(ByVal prmData As JD_JISUU)
        ' A row that came from LIST through FindData is already there, and edits made to it are
        ' already in the list, so nothing needs to change.
        If LIST.Contains(prmData) Then Return
        ' Otherwise any row with the same Nen and SubjectSeqNo is replaced, which keeps one row
        ' per pair.
        LIST.RemoveAll(Function(x) x.Nen = prmData.Nen AndAlso x.SubjectSeqNo = prmData.SubjectSeqNo)
        LIST.Add(prmData)
    End Sub

    ''' <summary>一覧を、この先生の今年度の標準時数として G_DB (接続済み) に書き直す。</summary>
    Public Sub Save()
        Dim months As String = String.Join(", ", Enumerable.Range(1, 12).Select(Function(m) "Tuki" & m.ToString()))
        ComDB.DBGlobal.G_DB.Execute("DELETE FROM M_JISUU WHERE TeacherId = ? AND Nendo = ?", False, _TeacherId, ComShare.GL.G_Nendo)
        For Each j As JD_JISUU In LIST
            Dim values As New List(Of Object) From {_TeacherId, ComShare.GL.G_Nendo, j.Nen, j.SubjectSeqNo}
            ' After the four key values, the GetJisuuList values with index 3 left out must match
            ' Default1 to Default3 and Tuki1 to Tuki12 in order: fifteen values that fill the
            ' nineteen placeholders.
            values.AddRange(j.GetJisuuList().Where(Function(v, i) i <> 3).Cast(Of Object))
            ComDB.DBGlobal.G_DB.Execute("INSERT INTO M_JISUU (TeacherId, Nendo, Nen, SubjectSeqNo, Default1, Default2, Default3, " & months & ")" &
                                        " VALUES (" & String.Join(", ", Enumerable.Repeat("?", 19)) & ")", False, values.ToArray())
        Next
    End Sub

    ''' <summary>この先生の今年度の標準時数を G_DB (接続済み) から読み直す。</summary>
    Public Sub Reload()
        ' Replaces LIST with a new list, so rows handed out earlier by FindData are no longer part
        ' of it.
        LIST = New LIST_JD_JISUU(ComDB.DBGlobal.G_DB, _TeacherId).LIST
    End Sub

    ''' <summary>
    ''' 学年 prmNen (-1 は全学年) の時数表 (印刷・Excel) の行の時数を、科目連番変換の番号で引く表にする。
    ''' 子科目を持つ科目はその子科目の合計、計の科目 (KeiHyojiFlg = 1) は一つ前の計からの科目の合計、
    ''' 0 は計を除く全科目の合計。
    ''' </summary>
    Public Function 標準時数表作成(ByVal prmCL As CL, ByVal prmNen As Integer) As Dictionary(Of Integer, JD_JISUU)
        ' Key 0 holds the grand total; every other key is a number from 科目連番変換.
        Dim dic As New Dictionary(Of Integer, JD_JISUU) From {{0, New JD_JISUU}}
        Dim block As New JD_JISUU
        For Each s As JD_MSUBJECT In prmCL.L_JD_MSUBJECT.FindListByNen(prmNen)
            Dim j As JD_JISUU
            ' A subtotal subject takes everything accumulated since the previous subtotal (or
            ' since the start), and a new accumulation begins.
            If s.KeiHyojiFlg = 1 Then
                j = block
                block = New JD_JISUU
            ElseIf s.GetSubKamokuCount() > 0 Then
                j = New JD_JISUU
                For Each c As JD_MSUBJECT In s.SubKamoku
                    Dim cj As JD_JISUU = FindData(c.Nen, ComShare.clsUtil.科目連番変換(c.SubjectCd, c.SubjectSeqNo, c.BaseFlg))
                    dic(ComShare.clsUtil.科目連番変換(c.SubjectCd, c.SubjectSeqNo, c.BaseFlg)) = cj
                    AddTo(j, cj)
                Next
            Else
                ' For a plain subject this is the row in LIST when one exists, so changing the
                ' dictionary entry changes the stored figures.
                j = FindData(s.Nen, ComShare.clsUtil.科目連番変換(s.SubjectCd, s.SubjectSeqNo, s.BaseFlg))
            End If
            ' Subtotals stay out of block and key 0 so nothing is counted twice, and children
            ' count only through their parent's sum. Example in Default1: A 10, B with children 3
            ' and 4, subtotal K, then C 5 gives A 10, B 7, K 17, C 5 and key 0 22.
            If s.KeiHyojiFlg <> 1 Then
                AddTo(block, j)
                AddTo(dic(0), j)
            End If
            dic(ComShare.clsUtil.科目連番変換(s.SubjectCd, s.SubjectSeqNo, s.BaseFlg)) = j
        Next
        Return dic
    End Function

    Private Shared Sub AddTo(ByVal prmTotal As JD_JISUU, ByVal prmData As JD_JISUU)
        prmTotal.Default1 += prmData.Default1
        prmTotal.Default2 += prmData.Default2
        prmTotal.Default3 += prmData.Default3
        For m As Integer = 1 To 12
            Dim name As String = "Tuki" & m.ToString
            ' Both month values are read by name, added as Decimal and written back into prmTotal;
            ' prmData is left unchanged.
            CallByName(prmTotal, name, CallType.Set, CDec(CallByName(prmTotal, name, CallType.Get)) + CDec(CallByName(prmData, name, CallType.Get)))
        Next
    End Sub

End Class
