''' <summary>
''' A fixed-size, single-bordered label that, after base painting, draws a BlueViolet rectangle
''' inset by one pixel on its right and bottom client edges.
''' </summary>
Public Class SyuuanLabel
    Inherits Label

    Public Sub New()
        AutoSize=False
        BorderStyle = BorderStyle.FixedSingle
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        Dim g As Graphics = e.Graphics
        ' 枠を描画する
        Dim p As Pen = New Pen(Color.BlueViolet)
        g.DrawRectangle(p, New Rectangle(0, 0, Me.ClientSize.Width - 1, Me.ClientSize.Height - 1))
        p.Dispose()
    End Sub
End Class
