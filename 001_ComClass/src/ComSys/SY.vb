Namespace Global.ComSys

    ''' <summary>固定マスタの教科 (SY_SUBJECT)。</summary>
    Public Class SY_SUBJECT
        Public Property SubjectCd As Integer = -1
        Public Property SubjectNm As String = String.Empty
    End Class

    ''' <summary>固定マスタの年間標準授業時数 (SY_JISUU)。</summary>
    Public Class SY_JISUU
        Public Property Nen As Integer = -1
        Public Property SubjectCd As Integer = -1
        Public Property Jisuu As Decimal = 0D
    End Class

    ''' <summary>
    ''' 固定マスタ (GL.Path.P_FixPass) の共通情報。
    ''' </summary>
    Public Class SY
        Public Property L_SY_SUBJECT As New List(Of SY_SUBJECT)
        Public Property L_SY_JISUU As New List(Of SY_JISUU)

        ''' <summary>prmDB は固定マスタに接続済みのもの。</summary>
        Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
            For Each dr As DataRow In prmDB.Fill("SELECT * FROM SY_SUBJECT ORDER BY Sort").Rows
                L_SY_SUBJECT.Add(New SY_SUBJECT With {.SubjectCd = CInt(dr("SubjectCd")), .SubjectNm = CStr(dr("SubjectNm"))})
            Next
            For Each dr As DataRow In prmDB.Fill("SELECT * FROM SY_JISUU").Rows
                L_SY_JISUU.Add(New SY_JISUU With {.Nen = CInt(dr("Nen")), .SubjectCd = CInt(dr("SubjectCd")), .Jisuu = CDec(dr("Jisuu"))})
            Next
        End Sub
    End Class

End Namespace
