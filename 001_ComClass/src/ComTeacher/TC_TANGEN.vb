Namespace Global.ComTeacher

    ''' <summary>先生が自分で設定した単元 (M_TANGEN)。Gaki はその単元を教える学期。</summary>
    Public Class TC_TANGEN
        Public Property Gaki As Integer = 1
        Public Property TangenKbn As Integer = 0
        Public Property SubjectCd As Integer = -1
        Public Property TangenCd As String = String.Empty
        Public Property TangenNm As String = String.Empty
        Public Property JisakuFlg As Integer = 0
        Public Property Nen As Integer = -1
    End Class

    Public Class LIST_TC_TANGEN
        Public Property LIST As New List(Of TC_TANGEN)

        ''' <summary>先生 prmTeacherId の今年度の単元 (prmGaki が -1 なら全学期)。</summary>
        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String, ByVal prmGaki As Integer)
            ' prmGaki is bound twice. When it is -1 the first test is true for every row; when it
            ' is 2, only rows with Gaki = 2 pass. Results are ordered by subject code, then unit
            ' code.
            For Each dr As DataRow In prmDB.Fill("SELECT * FROM M_TANGEN WHERE TeacherId = ? AND Nendo = ? AND (? = -1 OR Gaki = ?) ORDER BY SubjectCd, TangenCd",
                                                 prmTeacherId, ComShare.GL.G_Nendo, prmGaki, prmGaki).Rows
                ' A NULL in any of these columns makes CInt or CStr throw while loading.
                LIST.Add(New TC_TANGEN With {.Gaki = CInt(dr("Gaki")), .TangenKbn = CInt(dr("TangenKbn")), .SubjectCd = CInt(dr("SubjectCd")), .TangenCd = CStr(dr("TangenCd")),
                                             .TangenNm = CStr(dr("TangenNm")), .JisakuFlg = CInt(dr("JisakuFlg")), .Nen = CInt(dr("Nen"))})
            Next
        End Sub

        ''' <summary>
        ''' This filters only what the constructor loaded. If that was a single term, any other term
        ''' gives an empty list. Load order is kept.
        ''' </summary>
        Public Function FindList(ByVal prmGaki As Integer) As List(Of TC_TANGEN)
            Return LIST.FindAll(Function(t) t.Gaki = prmGaki)
        End Function
    End Class

    ''' <summary>先生が設定した道徳の教材 (M_DOTOKU_TANGEN)。HoryuFlg 1 は保留。</summary>
    Public Class TC_DOTOKU_TANGEN
        Public Property Gaki As Integer = 1
        Public Property KyozaiCd As String = String.Empty
        Public Property KyozaiNm As String = String.Empty
        Public Property NaiyoNm As String = String.Empty
        Public Property HoryuFlg As Integer = 0
    End Class

    Public Class LIST_TC_DOTOKU_TANGEN
        Public Property LIST As New List(Of TC_DOTOKU_TANGEN)

        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
            ' All terms are loaded, ordered by material code, so PickupByGaki can split them
            ' afterwards.
            For Each dr As DataRow In prmDB.Fill("SELECT * FROM M_DOTOKU_TANGEN WHERE TeacherId = ? AND Nendo = ? ORDER BY KyozaiCd", prmTeacherId, ComShare.GL.G_Nendo).Rows
                LIST.Add(New TC_DOTOKU_TANGEN With {.Gaki = CInt(dr("Gaki")), .KyozaiCd = CStr(dr("KyozaiCd")), .KyozaiNm = CStr(dr("KyozaiNm")),
                                                    .NaiyoNm = CStr(dr("NaiyoNm")), .HoryuFlg = CInt(dr("HoryuFlg"))})
            Next
        End Sub

        ''' <summary>
        ''' Held materials (HoryuFlg 1) are not filtered out here.
        ''' </summary>
        Public Function PickupByGaki(ByVal prmGaki As Integer) As List(Of TC_DOTOKU_TANGEN)
            Return LIST.FindAll(Function(t) t.Gaki = prmGaki)
        End Function
    End Class

End Namespace
