Namespace Global.ComTeacher

    ''' <summary>
    ''' 学級 (M_CLASS)。
    ''' </summary>
    Public Class TC_CLASS
        Public Property ClassId As String = String.Empty
        Public Property TeacherId As String = String.Empty
        Public Property Nen As Integer = -1
        Public Property Kumi As String = String.Empty
        ''' <summary>児童の学級 (児童週案) のときの児童、学級全体なら Nothing</summary>
        Public Property JD_BASE As ComClass.JD_BASE
        ''' <summary>clsCst.クラス区分 (1:通常の学級、2:教科の学級。M_CLASS には無く、通常の学級)</summary>
        Public Property ClassKbn As Integer = 1
        ''' <summary>教科の学級 (クラス2) の教科コード</summary>
        Public Property SubjectCd As Integer = -1

        Public Overrides Function ToString() As String
            ' Example: Nen 3 and Kumi "2" give "3年2組".
            Return Nen.ToString() & "年" & Kumi & "組"
        End Function
    End Class

    ''' <summary>
    ''' 今年度の学級。全校管理アカウント ("ZENKO") は学校の全学級、先生は担任の学級。
    ''' </summary>
    Public Class LIST_TC_CLASS
        Public Property LIST As New List(Of TC_CLASS)

        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
            ' The teacher id is passed twice: when it equals 'ZENKO' the OR clause is true for
            ' every row, so all classes of the year are returned.
            Using dt As DataTable = prmDB.Fill("SELECT * FROM M_CLASS WHERE Nendo = ? AND (TeacherId = ? OR ? = 'ZENKO') ORDER BY Nen, Kumi",
                                               ComShare.GL.G_Nendo, prmTeacherId, prmTeacherId)
                For Each dr As DataRow In dt.Rows
                    ' JD_BASE, ClassKbn and SubjectCd keep their defaults, so every loaded class
                    ' is a normal class with no child.
                    LIST.Add(New TC_CLASS With {.ClassId = CStr(dr("ClassId")), .TeacherId = CStr(dr("TeacherId")), .Nen = CInt(dr("Nen")), .Kumi = CStr(dr("Kumi"))})
                Next
            End Using
        End Sub

        ''' <summary>
        ''' 学級コンボに並べる学級。全校管理は学年 prmNen (0 以下なら全学年) の学級、それ以外は持っている学級すべて。
        ''' </summary>
        Public Function FindList(ByVal prmTeacherKbn As String, ByVal prmClassKbn As String, ByVal prmNen As Integer) As List(Of TC_CLASS)
            ' Only the school-wide kind with a positive year filters; any other kind, or a year of
            ' 0 or below, gets the whole list.
            If prmTeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.全校) AndAlso prmNen > 0 Then
                Return LIST.FindAll(Function(c) c.Nen = prmNen)
            End If
            ' A new list is returned, so adding or removing items does not change LIST, although
            ' the TC_CLASS objects are shared.
            Return New List(Of TC_CLASS)(LIST)
        End Function

        ''' <summary>学級のある学年 (昇順)</summary>
        Public Function GetGakunen() As List(Of Integer)
            ' Example: classes in years 3, 1, 3 give [1, 3].
            Return LIST.Select(Function(c) c.Nen).Distinct().OrderBy(Function(n) n).ToList()
        End Function

        ''' <summary>先生 prmTeacherId の学級 prmClassId (無ければ Nothing)。</summary>
        Public Function FindData(ByVal prmTeacherId As String, ByVal prmClassId As String) As TC_CLASS
            ' Rows keep the TeacherId stored on the class, so a lookup with a different teacher id
            ' finds nothing even when the class is in LIST.
            Return LIST.Find(Function(c) c.TeacherId = prmTeacherId AndAlso c.ClassId = prmClassId)
        End Function
    End Class

End Namespace
