' Extends the partial form class with a WithEvents ComHimaNenCombo field and four read-write
' auto-properties.
Partial Public Class F_TukiJisu
    Inherits PRJ_Syuuan.F_SyuuanMain

    Public WithEvents cmbJisuuNen As ComControl.ComHimaNenCombo

    Public Property P_JidoId As String
    Public Property 起動モード As F_TukiJisu.Enum起動モード
    Public Property P_FX As ComTangen.FX
    Public Property 学年 As Integer

End Class
