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
                    .ParentSeqNo = CInt(dr("ParentSeqNo")), .Sort = CInt(dr("Sort"))})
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

End Class
