' Stand-in for GrapeCity ActiveReports (section reports): the run document, its pages and the
' enums of Document.Section. A page keeps its content as drawing steps placed in inches, so it
' can be drawn with System.Drawing at any resolution (viewer, PDF, PNG, printer).
Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Namespace GrapeCity.ActiveReports.Document.Section

    Public Enum TextAlignment
        Left
        Center
        Right
    End Enum

    Public Enum VerticalTextAlignment
        Top
        Middle
        Bottom
    End Enum

    Public Enum PageOrientation
        [Default]
        Portrait
        Landscape
    End Enum

    Public Enum BorderLineStyle
        None
        Solid
        Dash
        Dot
        DashDot
        ThickSolid
    End Enum

End Namespace

Namespace GrapeCity.ActiveReports.Document

    ''' <summary>One laid-out page; Width and Height are in inches.</summary>
    Public Class Page
        Friend ReadOnly Steps As New List(Of Action(Of Graphics, Single))

        Public Sub New(width As Single, height As Single)
            Me.Width = width
            Me.Height = height
        End Sub

        Public ReadOnly Property Width As Single
        Public ReadOnly Property Height As Single

        ''' <summary>Draws the page onto g at dpi pixels per inch, its top left at g's origin.</summary>
        Public Sub Draw(g As Graphics, dpi As Single)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.TextRenderingHint = TextRenderingHint.AntiAliasGridFit
            For Each s In Steps
                s(g, dpi)
            Next
        End Sub

        ''' <summary>The page as a white bitmap at dpi pixels per inch.</summary>
        Public Function Render(dpi As Single) As Bitmap
            Dim bmp As New Bitmap(Math.Max(1, CInt(Width * dpi)), Math.Max(1, CInt(Height * dpi)))
            bmp.SetResolution(dpi, dpi)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                Draw(g, dpi)
            End Using
            Return bmp
        End Function
    End Class

    ''' <summary>The pages of a document; Changed is raised on every change.</summary>
    Public Class PagesCollection
        Inherits Collection(Of Page)

        Public Event Changed As EventHandler

        Protected Overrides Sub InsertItem(index As Integer, item As Page)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As Page)
            MyBase.SetItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class SectionDocument
        Public ReadOnly Property Pages As New PagesCollection
        ''' <summary>The printer settings the document is printed with.</summary>
        Public ReadOnly Property Printer As New System.Drawing.Printing.PrintDocument
    End Class

    ' Pens and text layout shared by the report controls; sizes are turned into pixels at dpi.
    Friend Module Ink
        ''' <summary>A pen weight of 1 is 1/96 inch.</summary>
        Function MakePen(color As Color, weight As Single, dash As DashStyle, dpi As Single) As Pen
            Return New Pen(color, Math.Max(1.0F, weight * dpi / 96.0F)) With {.DashStyle = dash}
        End Function

        Function Px(r As RectangleF, dpi As Single) As RectangleF
            Return New RectangleF(r.X * dpi, r.Y * dpi, r.Width * dpi, r.Height * dpi)
        End Function

        Function PixelFont(f As Font, dpi As Single) As Font
            Return New Font(f.FontFamily, f.SizeInPoints * dpi / 72.0F, f.Style, GraphicsUnit.Pixel)
        End Function
    End Module

End Namespace
