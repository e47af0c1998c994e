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
        ' (prmMonth + 8) Mod 12 + 1 maps April (4) to Tuki1, January (1) to Tuki10 and March (3)
        ' to Tuki12. The property is then read by that name.
        Return CDec(CallByName(Me, "Tuki" & ((prmMonth + 8) Mod 12 + 1).ToString, CallType.Get))
    End Function

    ''' <summary>時数表の一行: 学期1-3、年間 (学期の合計)、4月から3月の12か月。</summary>
    Public Function GetJisuuList() As List(Of Decimal)
        ' The list has 16 values. Index 3 is the sum of the three terms only; the twelve monthly
        ' values follow it.
        Return New List(Of Decimal) From {Default1, Default2, Default3, Default1 + Default2 + Default3,
                                          Tuki1, Tuki2, Tuki3, Tuki4, Tuki5, Tuki6, Tuki7, Tuki8, Tuki9, Tuki10, Tuki11, Tuki12}
    End Function
End Class
