Namespace Global.ComTeacher

    ''' <summary>専科の先生が受け持つ学年と教科の一つ。</summary>
    Public Class TC_SENKA
        Public Property Nen As Integer
        Public Property SubjectCd As Integer
    End Class

    ''' <summary>
    ''' 専科の先生が受け持つ学年と教科。先生の今年度の科目 (M_SUBJECT) のうち基本科目から読む。
    ''' </summary>
    Public Class LIST_TC_SENKA

        ''' <summary>(学年, 教科コード) の組</summary>
        Private ReadOnly _List As New List(Of KeyValuePair(Of Integer, Integer))

        ''' <summary>受け持つ学年と教科すべて (教科コード順)</summary>
        Public ReadOnly Property LIST As List(Of TC_SENKA)
            Get
                ' A new list of new TC_SENKA objects is built on every read. Changing or adding
                ' items in the result does not affect this object.
                Return _List.Select(Function(x) New TC_SENKA With {.Nen = x.Key, .SubjectCd = x.Value}).ToList()
            End Get
        End Property

        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
            ' 主キー (科目連番まで) を選ぶ: 一部の列だけでは、読み込みが主キーの一部 (学年) の同じ行を一つにまとめてしまう
            For Each dr As DataRow In prmDB.Fill("SELECT Nen, SubjectCd, SubjectSeqNo FROM M_SUBJECT WHERE TeacherId = ? AND Nendo = ? AND BaseFlg = 1 ORDER BY SubjectCd, Nen",
                                                 prmTeacherId, ComShare.GL.G_Nendo).Rows
                ' KeyValuePair is a value type and compares by value, so Contains drops repeated
                ' (grade, subject) pairs. The rows differ by SubjectSeqNo but produce the same
                ' pair. The query order (subject, then grade) is preserved.
                Dim kv As New KeyValuePair(Of Integer, Integer)(CInt(dr("Nen")), CInt(dr("SubjectCd")))
                If Not _List.Contains(kv) Then _List.Add(kv)
            Next
        End Sub

        ''' <summary>学年 prmNen (-1 は全学年) で受け持つ教科のコード (教科コード順)。</summary>
        Public Function TantoSubject(ByVal prmNen As Integer) As List(Of Integer)
            ' -1 takes every grade, and Distinct then removes subject codes repeated across
            ' grades. With pairs (3,10), (4,10), (4,20): -1 gives [10, 20], 3 gives [10].
            Return _List.Where(Function(x) prmNen = -1 OrElse x.Key = prmNen).Select(Function(x) x.Value).Distinct().ToList()
        End Function

        ''' <summary>学年 prmNen で受け持つ教科 (prmSubjectCd が -1 ならすべて)。</summary>
        Public Function FindList(ByVal prmNen As Integer, ByVal prmSubjectCd As Integer) As List(Of TC_SENKA)
            ' Unlike TantoSubject, prmNen must match exactly here; only the subject code accepts
            ' -1 as a wildcard.
            Return _List.Where(Function(x) x.Key = prmNen AndAlso (prmSubjectCd = -1 OrElse x.Value = prmSubjectCd)).Select(Function(x) New TC_SENKA With {.Nen = x.Key, .SubjectCd = x.Value}).ToList()
        End Function

        ''' <summary>学年 prmNen で教科 prmSubjectCd を受け持つか。</summary>
        Public Function CheckTantoSubjectNen(ByVal prmNen As Integer, ByVal prmSubjectCd As Integer) As Boolean
            ' True only when the exact (grade, subject code) pair was loaded.
            Return _List.Contains(New KeyValuePair(Of Integer, Integer)(prmNen, prmSubjectCd))
        End Function

    End Class

End Namespace
