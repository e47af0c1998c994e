' Stand-in for GrapeCity ActiveReports (section reports): the sections of a report and the
' controls placed on them. Positions and sizes are Single, in inches from the section's top left.
Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section

Namespace GrapeCity.ActiveReports.SectionReportModel

    ''' <summary>When a section starts a new page: Before it, After it, or both.</summary>
    Public Enum NewPage
        None
        Before
        After
        BeforeAfter
    End Enum

    Public Enum LineStyle
        Solid
        Dash
        Dot
        DashDot
        Transparent
    End Enum

    Public MustInherit Class Section
        Public Property Name As String = ""
        Public Property Height As Single = 0.25F
        Public Property Visible As Boolean = True
        Public Property BackColor As Color = Color.Transparent
        Public Property NewPage As NewPage = NewPage.None
        Public ReadOnly Property Controls As New ControlCollection

        ''' <summary>Raised each time the section is about to be laid out, after its DataFields are bound.</summary>
        Public Event Format As EventHandler

        Friend Sub OnFormat()
            RaiseEvent Format(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class PageHeader
        Inherits Section
    End Class

    Public Class PageFooter
        Inherits Section
    End Class

    ''' <summary>Laid out once for each row of the report's DataSource.</summary>
    Public Class Detail
        Inherits Section
    End Class

    ''' <summary>
    ''' Opens a group: laid out before the first row and again whenever the value of DataField
    ''' changes (once only when DataField is empty). Group headers placed before Detail nest from
    ''' the outermost; the group footers after Detail close them from the innermost.
    ''' </summary>
    Public Class GroupHeader
        Inherits Section
        Public Property DataField As String = ""
    End Class

    Public Class GroupFooter
        Inherits Section
    End Class

    Public Class SectionCollection
        Inherits Collection(Of Section)

        Default Public Overloads ReadOnly Property Item(name As String) As Section
            Get
                Return Me.FirstOrDefault(Function(s) s.Name = name)
            End Get
        End Property
    End Class

    Public Class ControlCollection
        Inherits Collection(Of ARControl)

        ''' <summary>The control with this Name, or Nothing.</summary>
        Default Public Overloads ReadOnly Property Item(name As String) As ARControl
            Get
                Return Me.FirstOrDefault(Function(c) c.Name = name)
            End Get
        End Property

        Public Sub AddRange(controls As ARControl())
            For Each c In controls
                Add(c)
            Next
        End Sub
    End Class

    Public MustInherit Class ARControl
        Public Property Name As String = ""
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single = 1.0F
        Public Property Height As Single = 0.2F
        Public Property Visible As Boolean = True
        Public Property Tag As Object

        ''' <summary>The drawing of the control as it stands now, with its section placed at (x, y) inches.</summary>
        Friend MustOverride Function Snapshot(x As Single, y As Single) As Action(Of Graphics, Single)
    End Class

    Public Class Border
        Public Property TopStyle As BorderLineStyle
        Public Property BottomStyle As BorderLineStyle
        Public Property LeftStyle As BorderLineStyle
        Public Property RightStyle As BorderLineStyle
        Public Property Color As Color = Color.Black

        Friend Function Copy() As Border
            Return CType(MemberwiseClone(), Border)
        End Function

        Friend Sub Draw(g As Graphics, r As RectangleF, dpi As Single)
            DrawSide(g, TopStyle, r.Left, r.Top, r.Right, r.Top, dpi)
            DrawSide(g, BottomStyle, r.Left, r.Bottom, r.Right, r.Bottom, dpi)
            DrawSide(g, LeftStyle, r.Left, r.Top, r.Left, r.Bottom, dpi)
            DrawSide(g, RightStyle, r.Right, r.Top, r.Right, r.Bottom, dpi)
        End Sub

        Private Sub DrawSide(g As Graphics, style As BorderLineStyle, x1 As Single, y1 As Single, x2 As Single, y2 As Single, dpi As Single)
            If style = BorderLineStyle.None Then Return
            Dim dash As DashStyle = DashStyle.Solid
            If style = BorderLineStyle.Dash Then dash = DashStyle.Dash
            If style = BorderLineStyle.Dot Then dash = DashStyle.Dot
            If style = BorderLineStyle.DashDot Then dash = DashStyle.DashDot
            Using p As Pen = MakePen(Color, If(style = BorderLineStyle.ThickSolid, 2.0F, 1.0F), dash, dpi)
                g.DrawLine(p, x1, y1, x2, y2)
            End Using
        End Sub
    End Class

    ''' <summary>Text in a box: the common part of TextBox and Label.</summary>
    Public MustInherit Class TextControl
        Inherits ARControl

        Public Property Text As String = ""
        Public Property Font As Font = New Font("ＭＳ ゴシック", 9.0F)
        Public Property ForeColor As Color = Color.Black
        Public Property BackColor As Color = Color.Transparent
        Public Property Alignment As TextAlignment = TextAlignment.Left
        Public Property VerticalAlignment As VerticalTextAlignment = VerticalTextAlignment.Top
        Public Property WordWrap As Boolean = True
        Public ReadOnly Property Border As New Border

        Friend Overrides Function Snapshot(x As Single, y As Single) As Action(Of Graphics, Single)
            Dim r As New RectangleF(x + Left, y + Top, Width, Height)
            Dim txt As String = Text, fnt As Font = Font, fore As Color = ForeColor, back As Color = BackColor
            Dim bd As Border = Border.Copy()
            Dim sf As New StringFormat With {
                .Alignment = CType(Alignment, StringAlignment),
                .LineAlignment = CType(VerticalAlignment, StringAlignment)}
            If Not WordWrap Then sf.FormatFlags = StringFormatFlags.NoWrap
            Return Sub(g, dpi)
                       Dim pr As RectangleF = Px(r, dpi)
                       If back.A > 0 Then
                           Using b As New SolidBrush(back)
                               g.FillRectangle(b, pr)
                           End Using
                       End If
                       If Not String.IsNullOrEmpty(txt) Then
                           Using f As Font = PixelFont(fnt, dpi), b As New SolidBrush(fore)
                               g.DrawString(txt, f, b, pr, sf)
                           End Using
                       End If
                       bd.Draw(g, pr, dpi)
                   End Sub
        End Function
    End Class

    ''' <summary>Text that Run fills from the DataSource column named by DataField, when one is set.</summary>
    Public Class TextBox
        Inherits TextControl
        Public Property DataField As String = ""
    End Class

    Public Class Label
        Inherits TextControl
    End Class

    ''' <summary>A line from (X1, Y1) to (X2, Y2); LineWeight 1 is 1/96 inch. Left/Top/Width/Height are not used.</summary>
    Public Class Line
        Inherits ARControl

        Public Property X1 As Single
        Public Property Y1 As Single
        Public Property X2 As Single
        Public Property Y2 As Single
        Public Property LineWeight As Single = 1.0F
        Public Property LineStyle As LineStyle = LineStyle.Solid
        Public Property LineColor As Color = Color.Black

        Friend Overrides Function Snapshot(x As Single, y As Single) As Action(Of Graphics, Single)
            Dim a As New PointF(x + X1, y + Y1), b As New PointF(x + X2, y + Y2)
            Dim weight As Single = LineWeight, color As Color = LineColor, style As LineStyle = LineStyle
            Return Sub(g, dpi)
                       If style = LineStyle.Transparent Then Return
                       Using p As Pen = MakePen(color, weight, CType(style, DashStyle), dpi)
                           g.DrawLine(p, a.X * dpi, a.Y * dpi, b.X * dpi, b.Y * dpi)
                       End Using
                   End Sub
        End Function
    End Class

    ''' <summary>
    ''' Another report shown inside this one: its page PageIndex (after its own Run), scaled to fit
    ''' the box and kept in proportion.
    ''' </summary>
    Public Class SubReport
        Inherits ARControl

        Public Property Report As SectionReport
        Public Property PageIndex As Integer

        Friend Overrides Function Snapshot(x As Single, y As Single) As Action(Of Graphics, Single)
            Dim r As New RectangleF(x + Left, y + Top, Width, Height)
            Dim p As Page = Nothing
            If Report IsNot Nothing AndAlso PageIndex < Report.Document.Pages.Count Then p = Report.Document.Pages(PageIndex)
            Return Sub(g, dpi)
                       If p Is Nothing Then Return
                       Dim scale As Single = Math.Min(r.Width / p.Width, r.Height / p.Height)
                       Dim state As GraphicsState = g.Save()
                       g.TranslateTransform(r.X * dpi, r.Y * dpi)
                       g.ScaleTransform(scale, scale)
                       p.Draw(g, dpi)
                       g.Restore(state)
                   End Sub
        End Function
    End Class

End Namespace
