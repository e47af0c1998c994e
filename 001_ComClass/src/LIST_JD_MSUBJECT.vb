''' <summary>
''' 先生の科目一覧。LIST は親科目 (ParentSeqNo = 0) を並び順に持ち、子科目は親の SubKamoku に入る。
''' </summary>
Public Class LIST_JD_MSUBJECT

    Public Property LIST As New List(Of JD_MSUBJECT)

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
        Dim all As New List(Of JD_MSUBJECT)
        Using dt As DataTable = prmDB.Fill("SELECT * FROM M_SUBJECT WHERE TeacherId = ? AND Nendo = ? ORDER BY Nen, Sort, SubjectSeqNo",
                                           prmTeacherId, ComShare.GL.G_Nendo)
            For Each dr As DataRow In dt.Rows
                all.Add(New JD_MSUBJECT With {
                    .TeacherId = CStr(dr("TeacherId")), .Nendo = CInt(dr("Nendo")), .Nen = CInt(dr("Nen")),
                    .SubjectSeqNo = CInt(dr("SubjectSeqNo")), .SubjectCd = CInt(dr("SubjectCd")),
                    .SubjectNm = CStr(dr("SubjectNm")), .PrintSubNm = CStr(dr("PrintSubNm")),
                    .BaseFlg = CInt(dr("BaseFlg")), .KeiHyojiFlg = CInt(dr("KeiHyojiFlg")),
                    .ParentSeqNo = CInt(dr("ParentSeqNo")), .Sort = CInt(dr("Sort")), .Kumi = CStr(dr("Kumi"))})
            Next
        End Using
        For Each s As JD_MSUBJECT In all
            If s.ParentSeqNo = 0 Then
                LIST.Add(s)
            Else
                all.Find(Function(p) p.Nen = s.Nen AndAlso p.SubjectSeqNo = s.ParentSeqNo).SubKamoku.Add(s)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 学年 prmNen (-1 は全学年) の親科目を並び順に。その学年 (-1 は G_Nen) の科目が登録されていなければ、
    ''' 固定マスタで標準時数のある教科を、基本科目 (BaseFlg = 1、科目連番は教科コード) として返す。
    ''' </summary>
    Public Function FindListByNen(ByVal prmNen As Integer) As List(Of JD_MSUBJECT)
        Dim ls As List(Of JD_MSUBJECT) = LIST.FindAll(Function(s) prmNen = -1 OrElse s.Nen = prmNen)
        If ls.Count > 0 Then Return ls
        Dim nen As Integer = If(prmNen = -1, ComShare.GL.G_Nen, prmNen)
        Dim sy As ComSys.SY = ComDB.DBGlobal.G_SY
        Return sy.L_SY_SUBJECT.Where(Function(y) sy.L_SY_JISUU.Exists(Function(j) j.Nen = nen AndAlso j.SubjectCd = y.SubjectCd)).
            Select(Function(y) New JD_MSUBJECT With {.Nen = nen, .SubjectCd = y.SubjectCd, .SubjectSeqNo = y.SubjectCd, .SubjectNm = y.SubjectNm, .BaseFlg = 1}).ToList()
    End Function

    ''' <summary>G_Nen の科目 (FindListByNen と同じく) で名前が prmName のもの。無ければ空の新しい科目。</summary>
    Public Function FindData2(ByVal prmName As String) As JD_MSUBJECT
        Return If(FindListByNen(-1).Find(Function(s) s.SubjectNm = prmName), New JD_MSUBJECT)
    End Function

    ''' <summary>教科 prmSubjectCd の親科目 (prmKumi が空でなければその組のもの)</summary>
    Public Function FindList(ByVal prmSubjectCd As Integer, ByVal prmKumi As String) As List(Of JD_MSUBJECT)
        Return LIST.FindAll(Function(s) s.SubjectCd = prmSubjectCd AndAlso (String.IsNullOrEmpty(prmKumi) OrElse s.Kumi = prmKumi))
    End Function

    ''' <summary>学年 prmNen の科目の数 (子科目も数える)</summary>
    Public Function GetKamokuCount(ByVal prmNen As Integer) As Integer
        Return LIST.Where(Function(s) s.Nen = prmNen).Sum(Function(s) 1 + s.SubKamoku.Count)
    End Function

    ''' <summary>科目連番 prmSeqNo の科目 (子科目も探す)。無ければ Nothing。</summary>
    Public Function FindData(ByVal prmSeqNo As Integer) As JD_MSUBJECT
        Return LIST.Concat(LIST.SelectMany(Function(p) p.SubKamoku)).FirstOrDefault(Function(s) s.SubjectSeqNo = prmSeqNo)
    End Function

    ''' <summary>prmTeacherId の今年度の科目 (子科目も) を G_DB (接続済み) に書き直す。</summary>
    Public Sub Save(ByVal prmTeacherId As String)
        ComDB.DBGlobal.G_DB.Execute("DELETE FROM M_SUBJECT WHERE TeacherId = ? AND Nendo = ?", False, prmTeacherId, ComShare.GL.G_Nendo)
        For Each s As JD_MSUBJECT In LIST.Concat(LIST.SelectMany(Function(p) p.SubKamoku))
            ComDB.DBGlobal.G_DB.Execute("INSERT INTO M_SUBJECT (TeacherId, Nendo, Nen, SubjectSeqNo, SubjectCd, SubjectNm, PrintSubNm, BaseFlg, KeiHyojiFlg, ParentSeqNo, Sort, Kumi)" &
                                        " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False, prmTeacherId, ComShare.GL.G_Nendo, s.Nen, s.SubjectSeqNo, s.SubjectCd,
                                        s.SubjectNm, s.PrintSubNm, s.BaseFlg, s.KeiHyojiFlg, s.ParentSeqNo, s.Sort, If(s.Kumi, ""))
        Next
    End Sub

End Class
