' Stand-in for GrapeCity ActiveReports (section reports): SectionReport and its page settings.
' A report class inherits SectionReport, creates its sections and controls in code (adding the
' sections to Sections in print order: PageHeader, GroupHeaders, Detail, GroupFooters,
' PageFooter), sets DataSource and calls Run(), which lays the pages out into Document.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace GrapeCity.ActiveReports

    ''' <summary>Page margins in inches.</summary>
    Public Class Margins
        Public Property Top As Single = 1.0F
        Public Property Bottom As Single = 1.0F
        Public Property Left As Single = 1.0F
        Public Property Right As Single = 1.0F
    End Class

    Public Class PageSettings
        Public Property PaperKind As PaperKind = PaperKind.A4
        Public Property Orientation As PageOrientation = PageOrientation.Default
        Public ReadOnly Property Margins As New Margins

        ''' <summary>The paper size in inches, turned for Landscape. B4 and B5 are the Japanese (JIS) sizes.</summary>
        Public ReadOnly Property PaperSize As SizeF
            Get
                Dim mm As SizeF
                Select Case PaperKind
                    Case PaperKind.A3 : mm = New SizeF(297, 420)
                    Case PaperKind.A5 : mm = New SizeF(148, 210)
                    Case PaperKind.B4 : mm = New SizeF(257, 364)
                    Case PaperKind.B5 : mm = New SizeF(182, 257)
                    Case PaperKind.Letter : mm = New SizeF(215.9F, 279.4F)
                    Case Else : mm = New SizeF(210, 297)
                End Select
                If Orientation = PageOrientation.Landscape Then mm = New SizeF(mm.Height, mm.Width)
                Return New SizeF(mm.Width / 25.4F, mm.Height / 25.4F)
            End Get
        End Property
    End Class

    ''' <summary>An error raised while a report is laid out.</summary>
    Public Class ReportException
        Inherits Exception
    End Class

    Public Class SectionReport
        Inherits Component

        Public ReadOnly Property Document As New SectionDocument
        Public ReadOnly Property PageSettings As New PageSettings
        Public ReadOnly Property Sections As New SectionCollection
        ''' <summary>The width of the report body in inches (the width a section's BackColor fills).</summary>
        Public Property PrintWidth As Single = 6.5F
        ''' <summary>A DataTable or DataView; each row is one Detail.</summary>
        Public Property DataSource As Object

        ''' <summary>Raised by Run before anything is laid out.</summary>
        Public Event ReportStart As EventHandler

        Private _page As Page
        Private _y As Single
        Private _bottom As Single
        Private _bodyTop As Single
        Private _row As DataRow

        ''' <summary>Lays the report out into Document.Pages, replacing what an earlier Run left there.</summary>
        Public Sub Run()
            Document.Pages.Clear()
            _page = Nothing
            RaiseEvent ReportStart(Me, EventArgs.Empty)

            Dim rows As New List(Of DataRow)
            If TypeOf DataSource Is DataTable Then rows.AddRange(CType(DataSource, DataTable).Rows.Cast(Of DataRow))
            If TypeOf DataSource Is DataView Then rows.AddRange(CType(DataSource, DataView).Cast(Of DataRowView).Select(Function(v) v.Row))
            If DataSource Is Nothing Then rows.Add(Nothing)

            Dim heads As List(Of GroupHeader) = Sections.OfType(Of GroupHeader).ToList()
            ' Footers follow Detail innermost first; reversed, footer i closes header i.
            Dim foots As List(Of GroupFooter) = Sections.OfType(Of GroupFooter).Reverse().ToList()
            Dim detail As Detail = Sections.OfType(Of Detail).FirstOrDefault()
            Dim first As Boolean = True
            For Each r As DataRow In rows
                Dim level As Integer = 0
                If Not first Then
                    level = heads.FindIndex(Function(h) h.DataField <> "" AndAlso Not Equals(_row(h.DataField), r(h.DataField)))
                    If level >= 0 Then PrintFooters(foots, level)
                End If
                _row = r
                If level >= 0 Then
                    For i As Integer = level To heads.Count - 1
                        PrintSection(heads(i))
                    Next
                End If
                PrintSection(detail)
                first = False
            Next
            If Not first Then PrintFooters(foots, 0)
            If _page Is Nothing AndAlso Document.Pages.Count = 0 Then StartPage()
            If _page IsNot Nothing Then EndPage()
        End Sub

        Private Sub PrintFooters(foots As List(Of GroupFooter), level As Integer)
            For i As Integer = foots.Count - 1 To level Step -1
                PrintSection(foots(i))
            Next
        End Sub

        Private Sub Bind(s As Section)
            If _row Is Nothing Then Return
            For Each t In s.Controls.OfType(Of TextBox)()
                If t.DataField <> "" AndAlso _row.Table.Columns.Contains(t.DataField) Then
                    t.Text = Convert.ToString(_row(t.DataField))
                End If
            Next
        End Sub

        Private Sub PrintSection(s As Section)
            If s Is Nothing Then Return
            Bind(s)
            s.OnFormat()
            If Not s.Visible Then Return
            If _page IsNot Nothing AndAlso (s.NewPage = NewPage.Before OrElse s.NewPage = NewPage.BeforeAfter) Then EndPage()
            If _page Is Nothing Then StartPage()
            ' A section taller than the space left goes to a new page, unless the page is still empty.
            If _y + s.Height > _bottom AndAlso _y > _bodyTop Then
                EndPage()
                StartPage()
            End If
            Place(s, _y)
            _y += s.Height
            If s.NewPage = NewPage.After OrElse s.NewPage = NewPage.BeforeAfter Then EndPage()
        End Sub

        Private Sub StartPage()
            Dim size As SizeF = PageSettings.PaperSize
            _page = New Page(size.Width, size.Height)
            _y = PageSettings.Margins.Top
            Dim footer As PageFooter = Sections.OfType(Of PageFooter).FirstOrDefault()
            _bottom = size.Height - PageSettings.Margins.Bottom - If(footer IsNot Nothing AndAlso footer.Visible, footer.Height, 0.0F)
            Dim header As PageHeader = Sections.OfType(Of PageHeader).FirstOrDefault()
            If header IsNot Nothing Then
                Bind(header)
                header.OnFormat()
                If header.Visible Then
                    Place(header, _y)
                    _y += header.Height
                End If
            End If
            _bodyTop = _y
        End Sub

        Private Sub EndPage()
            Dim footer As PageFooter = Sections.OfType(Of PageFooter).FirstOrDefault()
            If footer IsNot Nothing Then
                Bind(footer)
                footer.OnFormat()
                If footer.Visible Then Place(footer, _page.Height - PageSettings.Margins.Bottom - footer.Height)
            End If
            Document.Pages.Add(_page)
            _page = Nothing
        End Sub

        ' Records the section's controls as they stand now onto the page, the section's top at y;
        ' what a control draws outside the section's height (beyond a hair's breadth) is cut off.
        Private Sub Place(s As Section, y As Single)
            Dim x As Single = PageSettings.Margins.Left
            If s.BackColor.A > 0 Then
                Dim r As New RectangleF(x, y, PrintWidth, s.Height), back As Color = s.BackColor
                _page.Steps.Add(Sub(g, dpi)
                                    Using b As New SolidBrush(back)
                                        g.FillRectangle(b, r.X * dpi, r.Y * dpi, r.Width * dpi, r.Height * dpi)
                                    End Using
                                End Sub)
            End If
            Dim steps = s.Controls.Where(Function(c) c.Visible).Select(Function(c) c.Snapshot(x, y)).ToList()
            Dim top As Single = y - 0.01F, height As Single = s.Height + 0.02F
            _page.Steps.Add(Sub(g, dpi)
                                Dim state As Drawing2D.GraphicsState = g.Save()
                                g.IntersectClip(New RectangleF(-10000, top * dpi, 20000, height * dpi))
                                For Each d In steps
                                    d(g, dpi)
                                Next
                                g.Restore(state)
                            End Sub)
        End Sub

    End Class

End Namespace
