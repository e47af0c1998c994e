''' <summary>
''' 見出し (Title) 付きの枠。
''' </summary>
Public Class ComHimaSubPanel
    Inherits Panel

    ''' <summary>画面の設計で決める並べ方の値 (この部品では保持するだけ)</summary>
    Public Property ArrangeValue As Integer

    Private _Title As String = String.Empty
    Public Property Title As String
        Get
            Return _Title
        End Get
        Set(value As String)
            _Title = value
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' Without a title, only the plain panel is drawn.
        If String.IsNullOrEmpty(_Title) Then Return
        TextRenderer.DrawText(e.Graphics, _Title, Me.Font, New Point(Me.Padding.Left, Me.Padding.Top), Color.FromArgb(60, 60, 60))
        ' The underline sits 2 pixels below the measured text height, offset by the top padding.
        ' It runs from the left padding to the width minus the right padding.
        Dim y As Integer = Me.Padding.Top + TextRenderer.MeasureText(_Title, Me.Font).Height + 2
        e.Graphics.DrawLine(Pens.DarkOrange, Me.Padding.Left, y, Me.Width - Me.Padding.Right, y)
    End Sub

End Class
