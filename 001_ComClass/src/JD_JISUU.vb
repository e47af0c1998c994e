''' <summary>
''' 一科目の標準時数 (M_JISUU)。Default1-3 は学期ごと、Tuki1-12 は4月から3月の月ごと。
''' </summary>
Public Class JD_JISUU
    Public Property TeacherId As String = String.Empty
    Public Property Nendo As Integer = -1
    Public Property Nen As Integer = -1
    Public Property SubjectSeqNo As Integer = -1
    Public Property Default1 As Decimal = 0D
    Public Property Default2 As Decimal = 0D
    Public Property Default3 As Decimal = 0D
    Public Property Tuki1 As Decimal = 0D
    Public Property Tuki2 As Decimal = 0D
    Public Property Tuki3 As Decimal = 0D
    Public Property Tuki4 As Decimal = 0D
    Public Property Tuki5 As Decimal = 0D
    Public Property Tuki6 As Decimal = 0D
    Public Property Tuki7 As Decimal = 0D
    Public Property Tuki8 As Decimal = 0D
    Public Property Tuki9 As Decimal = 0D
    Public Property Tuki10 As Decimal = 0D
    Public Property Tuki11 As Decimal = 0D
    Public Property Tuki12 As Decimal = 0D

    ''' <summary>月 (1-12) の標準時数。4月が Tuki1。</summary>
    Public Function GetTuki(ByVal prmMonth As Integer) As Decimal
        Return CDec(CallByName(Me, "Tuki" & ((prmMonth + 8) Mod 12 + 1).ToString, CallType.Get))
    End Function
End Class
