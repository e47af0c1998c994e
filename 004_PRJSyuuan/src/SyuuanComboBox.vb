''' <summary>
''' 週案の画面のコンボ。項目の文字と色を GetDrawText / GetForeColor で決めて自分で描く。
''' </summary>
Public Class SyuuanComboBox
    Inherits ComControl.ComClassicComboBox

    Public Sub New()
        ' OwnerDrawFixed gives every item the same height and routes all painting, including the
        ' closed box, through OnDrawItem.
        Me.DrawMode = DrawMode.OwnerDrawFixed
    End Sub

    ''' <summary>項目 (e.Index = -1 は選択中の項目) の表示文字</summary>
    Protected Overridable Function GetDrawText(ByVal e As DrawItemEventArgs) As String
        Dim itm As Object = If(e.Index > -1, Me.Items(e.Index), Me.SelectedItem)
        ' When nothing is selected or the list is empty, nothing is drawn.
        Return If(itm Is Nothing, String.Empty, itm.ToString())
    End Function

    ''' <summary>項目の文字の色</summary>
    Protected Overridable Function GetForeColor(ByVal e As DrawItemEventArgs) As Color
        Return e.ForeColor
    End Function

    Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
        ' Steps in order: background, then text, then the focus rectangle. The base call comes
        ' last, so DrawItem subscribers draw on top.
        e.DrawBackground()
        TextRenderer.DrawText(e.Graphics, GetDrawText(e), Me.Font, e.Bounds, GetForeColor(e), TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        e.DrawFocusRectangle()
        MyBase.OnDrawItem(e)
    End Sub

End Class
