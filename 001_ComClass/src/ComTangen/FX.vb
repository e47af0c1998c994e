Namespace Global.ComTangen

    ''' <summary>教科の教科書 (準拠) の発行者 (固定マスタ SY_JUNKYO)。</summary>
    Public Class FX_KYOKASHO
        ''' <summary>
        ''' The -1 defaults mark a row that was not filled from SY_JUNKYO.
        ''' </summary>
        Public Property SubjectCd As Integer = -1
        Public Property JunkyoCd As Integer = -1
        Public Property JunkyoNm As String = String.Empty

        Public Overrides Function ToString() As String
            Return JunkyoNm
        End Function
    End Class

    ''' <summary>教科書の単元 (固定マスタ FX_KYOKASHO_TANGEN)。Jisuu はその時数。</summary>
    Public Class FX_TANGEN
        Public Property TangenCd As String = String.Empty
        ''' <summary>
        ''' The -1 default is what a FindData miss carries, so callers can tell a real unit from a
        ''' miss by its Jisuu.
        ''' </summary>
        Public Property Jisuu As Integer = -1
    End Class

    Public Class LIST_FX_KYOKASHO_TANGEN
        Inherits List(Of FX_TANGEN)

        ''' <summary>単元 prmTangenCd (prmNendo は使わない)。無ければ TangenCd が空の新しい行。</summary>
        Public Function FindData(ByVal prmNendo As Integer, ByVal prmTangenCd As String) As FX_TANGEN
            ' The first match is returned; on a miss the new row has an empty TangenCd and Jisuu
            ' -1, never Nothing.
            Return If(Me.Find(Function(t) t.TangenCd = prmTangenCd), New FX_TANGEN)
        End Function
    End Class

    ''' <summary>単元のめあて (固定マスタ FX_MEATE)。</summary>
    Public Class FX_MEATE
        Public Property TangenCd As String = String.Empty
        Public Property Meate As String = String.Empty
    End Class

    Public Class LIST_FX_MEATE
        Inherits List(Of FX_MEATE)

        ''' <summary>単元 prmTangenCd のめあて (prmNendo は使わない)。</summary>
        Public Function FindList(ByVal prmNendo As Integer, ByVal prmTangenCd As String) As List(Of FX_MEATE)
            ' FindAll returns a new list in stored order, which the constructor's ORDER BY makes
            ' the Sort order; with no match it is an empty list, not Nothing.
            Return Me.FindAll(Function(m) m.TangenCd = prmTangenCd)
        End Function

        ''' <summary>教科書の単元 prmTangenCd のめあて。</summary>
        Public Function FindListKyokasyo(ByVal prmNendo As Integer, ByVal prmTangenCd As String) As List(Of FX_MEATE)
            ' Delegates to FindList, so both methods give the same goals.
            Return FindList(prmNendo, prmTangenCd)
        End Function
    End Class

    ''' <summary>
    ''' 固定マスタ (GL.Path.P_FixPass) の教科書の情報。
    ''' </summary>
    Public Class FX

        ''' <summary>教科・発行者の順</summary>
        Public Property L_FX_KYOKASHO As New List(Of FX_KYOKASHO)
        ''' <summary>教科書の単元 (時数) とめあて</summary>
        Public Property L_FX_TANGEN As New LIST_FX_KYOKASHO_TANGEN
        Public Property L_FX_MEATE As New LIST_FX_MEATE

        ''' <summary>prmDB は固定マスタに接続済みのもの。</summary>
        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmMenuNo As ComShare.CS.clsCst.メニューNO)
            ' Ordering by subject and publisher keeps each subject's publishers together. The CStr
            ' and CInt conversions throw on DBNull, so these columns must hold values.
            For Each dr As DataRow In prmDB.Fill("SELECT * FROM SY_JUNKYO ORDER BY SubjectCd, JunkyoCd").Rows
                L_FX_KYOKASHO.Add(New FX_KYOKASHO With {.SubjectCd = CInt(dr("SubjectCd")), .JunkyoCd = CInt(dr("JunkyoCd")), .JunkyoNm = CStr(dr("JunkyoNm"))})
            Next
            ' No ORDER BY is used, because lookups go through Find by code rather than by
            ' position.
            For Each dr As DataRow In prmDB.Fill("SELECT TangenCd, Jisuu FROM FX_KYOKASHO_TANGEN").Rows
                L_FX_TANGEN.Add(New FX_TANGEN With {.TangenCd = CStr(dr("TangenCd")), .Jisuu = CInt(dr("Jisuu"))})
            Next
            ' Sorting by Sort within each unit is what gives FindList its display order.
            For Each dr As DataRow In prmDB.Fill("SELECT * FROM FX_MEATE ORDER BY TangenCd, Sort").Rows
                L_FX_MEATE.Add(New FX_MEATE With {.TangenCd = CStr(dr("TangenCd")), .Meate = CStr(dr("Meate"))})
            Next
        End Sub

    End Class

End Namespace
