' Stand-in for FarPoint Spread (grid control): printing a sheet through PrintDocument. Pages are cut
' from the paper size, margins (1/100 inch), zoom and column page breaks; frozen rows and columns
' repeat on every page; each page is drawn by the same cell painter as the screen (96 px = 1 inch).
Imports System.Drawing.Printing

Namespace FarPoint.Win.Spread

    Public Class PrintMargin
        Public Property Top As Integer = 50
        Public Property Left As Integer = 50
        Public Property Right As Integer = 50
        Public Property Bottom As Integer = 50
    End Class

    Public Class PrintInfo
        ''' <summary>Nothing prints on the default printer's paper.</summary>
        Public Property PaperSize As PaperSize
        Public Property Printer As String = ""
        Public Property ZoomFactor As Single = 1
        Public Property Orientation As PrintOrientation
        ''' <summary>Without Preview, asks for the printer first.</summary>
        Public Property ShowPrintDialog As Boolean
        Public Property Preview As Boolean
        ''' <summary>Kept as set.</summary>
        Public Property Colors As Color()
        ''' <summary>Printed centred in the top and bottom margins.</summary>
        Public Property Header As String = ""
        Public Property Footer As String = ""
        Public ReadOnly Property Margin As New PrintMargin
    End Class

    Partial Public Class FpSpread

        Public Event PrintPreviewShowing(ByVal sender As Object, ByVal e As PrintPreviewShowingEventArgs)

        Private Const PrintDpi As Integer = 200
        Private _previewDialog As PrintPreviewDialog

        ''' <summary>The dialog PrintSheet shows when PrintInfo.Preview is set.</summary>
        Public Sub SetPrintPreview(ByVal dialog As PrintPreviewDialog)
            _previewDialog = dialog
        End Sub

        ''' <summary>First column of every page after the first.</summary>
        Public Function GetColumnPageBreaks(ByVal sheet As Integer) As Integer()
            Return Breaks(Sheets(sheet), False).ToArray()
        End Function

        ''' <summary>First row of every page after the first.</summary>
        Public Function GetRowPageBreaks(ByVal sheet As Integer) As Integer()
            Return Breaks(Sheets(sheet), True).ToArray()
        End Function

        Public Function GetPrintPageCount(ByVal sheet As Integer) As Integer
            Return Pages(Sheets(sheet)).Count
        End Function

        Public Sub PrintSheet(ByVal sheet As SheetView)
            If Not EndEdit(True) Then EndEdit(False)
            Dim pi = sheet.PrintInfo
            Dim pages = Me.Pages(sheet)
            Dim n As Integer = 0
            Using doc As New PrintDocument With {.DocumentName = sheet.SheetName}
                If pi.Printer <> "" Then doc.PrinterSettings.PrinterName = pi.Printer
                If pi.PaperSize IsNot Nothing Then doc.DefaultPageSettings.PaperSize = pi.PaperSize
                doc.DefaultPageSettings.Landscape = pi.Orientation = PrintOrientation.Landscape
                doc.DefaultPageSettings.Margins = New Margins(pi.Margin.Left, pi.Margin.Right, pi.Margin.Top, pi.Margin.Bottom)
                AddHandler doc.BeginPrint, Sub() n = 0
                AddHandler doc.PrintPage,
                    Sub(o, e)
                        PrintPage(e, sheet, pages(n))
                        n += 1
                        e.HasMorePages = n < pages.Count
                    End Sub
                If pi.Preview Then
                    Dim dialog = If(_previewDialog, New PrintPreviewDialog)
                    dialog.Document = doc
                    RaiseEvent PrintPreviewShowing(Me, New PrintPreviewShowingEventArgs(dialog, dialog.PrintPreviewControl))
                    dialog.ShowDialog(FindForm())
                ElseIf pi.ShowPrintDialog Then
                    Using pd As New PrintDialog With {.Document = doc, .UseEXDialog = True}
                        If pd.ShowDialog(FindForm()) = DialogResult.OK Then doc.Print()
                    End Using
                Else
                    doc.Print()
                End If
            End Using
        End Sub

        ''' <summary>Draws the page into a bitmap (PrintDpi) and puts that on the paper, so that the
        ''' page looks the same on every printing back end (Mono's misplaces text drawn directly).</summary>
        Private Sub PrintPage(ByVal e As PrintPageEventArgs, ByVal s As SheetView, ByVal page As Integer()())
            Dim pi = s.PrintInfo
            Dim mb = e.MarginBounds, pb = e.PageBounds
            Dim k As Single = PrintDpi / 100.0F
            Using bmp As New Bitmap(CInt(pb.Width * k), CInt(pb.Height * k))
                bmp.SetResolution(PrintDpi, PrintDpi)
                Using g = Graphics.FromImage(bmp), sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                    g.Clear(Color.White)
                    If pi.Header <> "" Then g.DrawString(pi.Header, Font, Brushes.Black, New RectangleF(mb.Left * k, 0, mb.Width * k, mb.Top * k), sf)
                    If pi.Footer <> "" Then g.DrawString(pi.Footer, Font, Brushes.Black, New RectangleF(mb.Left * k, mb.Bottom * k, mb.Width * k, (pb.Height - mb.Bottom) * k), sf)
                    ' A screen pixel (1/96 inch) becomes zoom * PrintDpi / 96 bitmap pixels.
                    Dim rows = page(0), cols = page(1)
                    Dim scale As Single = Zoom(pi) * PrintDpi / 96.0F
                    PaintCells(g, s, rows, Positions(rows, AddressOf s.RowHeight, mb.Top * k, scale),
                               cols, Positions(cols, AddressOf s.ColumnWidth, mb.Left * k, scale), Font, False, scale, Zoom(pi))
                End Using
                e.Graphics.DrawImage(bmp, New RectangleF(-e.PageSettings.HardMarginX, -e.PageSettings.HardMarginY, pb.Width, pb.Height))
            End Using
        End Sub

        Private Shared Function Positions(ByVal index As Integer(), ByVal size As Func(Of Integer, Integer), ByVal start As Single, ByVal scale As Single) As Single()
            Dim pos(index.Length - 1) As Single
            For k As Integer = 0 To index.Length - 1
                pos(k) = If(k = 0, start, pos(k - 1) + size(index(k - 1)) * scale)
            Next
            Return pos
        End Function

        Private Shared Function Zoom(ByVal pi As PrintInfo) As Single
            Return If(pi.ZoomFactor > 0, pi.ZoomFactor, 1)
        End Function

        ''' <summary>The printable width and height of a page in screen pixels at the zoom.</summary>
        Private Shared Function PageArea(ByVal pi As PrintInfo) As SizeF
            Dim paper = pi.PaperSize
            If paper Is Nothing Then
                Try
                    paper = New PrinterSettings().DefaultPageSettings.PaperSize
                Catch ex As Exception
                    paper = New PaperSize("A4", 827, 1169)
                End Try
            End If
            Dim w As Single = paper.Width, h As Single = paper.Height
            If pi.Orientation = PrintOrientation.Landscape Then
                Dim t = w : w = h : h = t
            End If
            Dim f As Single = 0.96F / Zoom(pi)
            Return New SizeF((w - pi.Margin.Left - pi.Margin.Right) * f, (h - pi.Margin.Top - pi.Margin.Bottom) * f)
        End Function

        ''' <summary>Where pages start after the first: when the next line no longer fits beside the
        ''' frozen lines, or (columns) at a page break set on the sheet.</summary>
        Private Shared Function Breaks(ByVal s As SheetView, ByVal isRow As Boolean) As List(Of Integer)
            Dim area = PageArea(s.PrintInfo)
            Dim limit As Single = If(isRow, area.Height, area.Width)
            Dim count As Integer = If(isRow, s.RowCount, s.ColumnCount)
            Dim frozen As Integer = Math.Min(count, If(isRow, s.FrozenRowCount, s.FrozenColumnCount))
            Dim size As Func(Of Integer, Integer) = If(isRow, New Func(Of Integer, Integer)(AddressOf s.RowHeight), AddressOf s.ColumnWidth)
            Dim frozenSize As Integer = Enumerable.Range(0, frozen).Sum(size)
            Dim result As New List(Of Integer)
            Dim used As Integer = frozenSize, onPage As Integer = 0
            For i As Integer = frozen To count - 1
                If size(i) = 0 Then Continue For
                If onPage > 0 AndAlso ((Not isRow AndAlso s.ColumnBreaks.Contains(i)) OrElse used + size(i) > limit) Then
                    result.Add(i)
                    used = frozenSize : onPage = 0
                End If
                used += size(i) : onPage += 1
            Next
            Return result
        End Function

        ''' <summary>Every page as {rows, columns}: down the rows first, then across.</summary>
        Private Shared Function Pages(ByVal s As SheetView) As List(Of Integer()())
            Dim result As New List(Of Integer()())
            Dim rowPages = Split(s.RowCount, s.FrozenRowCount, Breaks(s, True), AddressOf s.RowHeight)
            Dim colPages = Split(s.ColumnCount, s.FrozenColumnCount, Breaks(s, False), AddressOf s.ColumnWidth)
            For Each cols In colPages
                For Each rows In rowPages
                    result.Add({rows, cols})
                Next
            Next
            Return result
        End Function

        Private Shared Function Split(ByVal count As Integer, ByVal frozen As Integer, ByVal breaks As List(Of Integer),
                                      ByVal size As Func(Of Integer, Integer)) As List(Of Integer())
            Dim shown = Enumerable.Range(0, count).Where(Function(i) size(i) > 0)
            Dim heads = shown.Where(Function(i) i < frozen)
            Dim starts As New List(Of Integer) From {frozen}
            starts.AddRange(breaks)
            starts.Add(count)
            Dim result As New List(Of Integer())
            For k As Integer = 0 To starts.Count - 2
                Dim a = starts(k), b = starts(k + 1)
                result.Add(heads.Concat(shown.Where(Function(i) i >= a AndAlso i < b)).ToArray())
            Next
            Return result
        End Function

    End Class

End Namespace
