''' <summary>
''' 内容を pnlBase に置く、OK・閉じるボタン付きの子画面。
''' </summary>
Public Class ComHimaSubFormW
    Inherits ComHimaSubFormA

    Protected Friend WithEvents pnlBase As Panel

    Public Sub New()
        ' Fills the space between the title band and pnlBottom: it runs from 38 to 176, leaving 8
        ' pixels before y 184.
        pnlBase = New Panel With {.Name = "pnlBase", .Location = New Point(4, 38), .Size = New Size(362, 138), .BackColor = Color.White}
        Me.Controls.Add(pnlBase)
    End Sub

End Class
