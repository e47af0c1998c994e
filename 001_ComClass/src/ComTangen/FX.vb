Namespace Global.ComTangen

    ''' <summary>教科の教科書 (準拠) の発行者 (固定マスタ SY_JUNKYO)。</summary>
    Public Class FX_KYOKASHO
        Public Property SubjectCd As Integer = -1
        Public Property JunkyoCd As Integer = -1
        Public Property JunkyoNm As String = String.Empty

        Public Overrides Function ToString() As String
            Return JunkyoNm
        End Function
    End Class

    ''' <summary>
    ''' 固定マスタ (GL.Path.P_FixPass) の教科書の情報。
    ''' </summary>
    Public Class FX

        ''' <summary>教科・発行者の順</summary>
        Public Property L_FX_KYOKASHO As New List(Of FX_KYOKASHO)

        ''' <summary>prmDB は固定マスタに接続済みのもの。</summary>
        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmMenuNo As ComShare.CS.clsCst.メニューNO)
            For Each dr As DataRow In prmDB.Fill("SELECT * FROM SY_JUNKYO ORDER BY SubjectCd, JunkyoCd").Rows
                L_FX_KYOKASHO.Add(New FX_KYOKASHO With {.SubjectCd = CInt(dr("SubjectCd")), .JunkyoCd = CInt(dr("JunkyoCd")), .JunkyoNm = CStr(dr("JunkyoNm"))})
            Next
        End Sub

    End Class

End Namespace
