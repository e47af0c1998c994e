''' <summary>
''' Clips a standard button to the ellipse inside its client rectangle, so it paints and takes
''' clicks only within that oval, and rebuilds the region on each resize so the shape follows the
''' new size.
''' </summary>
Public Class CircleButton
    Inherits System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        Dim circle As System.Drawing.Drawing2D.GraphicsPath = New System.Drawing.Drawing2D.GraphicsPath()
        circle.AddEllipse(Me.ClientRectangle)
        Me.Region = New System.Drawing.Region(circle)
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)
        Dim oldRegion As System.Drawing.Region = Me.Region
        Using circle As System.Drawing.Drawing2D.GraphicsPath = New System.Drawing.Drawing2D.GraphicsPath()
            circle.AddEllipse(Me.ClientRectangle)
            Me.Region = New System.Drawing.Region(circle)
        End Using
        ' The old region is disposed only after the new one is assigned, so the control never
        ' holds a disposed region.
        If oldRegion IsNot Nothing Then oldRegion.Dispose()
    End Sub
End Class
