' Stand-in for GrapeCity ActiveReports (section reports): exports of a run document. PDF goes
' through PDFsharp 6.2.4, one PDF page per report page, each page drawn in as an image.
Imports System.Drawing.Imaging
Imports System.IO
Imports GrapeCity.ActiveReports.Document
Imports PdfSharp.Drawing

Namespace GrapeCity.ActiveReports.Export.Pdf.Section

    Public Class PdfExport
        ''' <summary>Resolution at which the pages are drawn into the PDF.</summary>
        Public Property Dpi As Single = 200

        Public Sub Export(document As SectionDocument, filePath As String)
            Using pdf As New PdfSharp.Pdf.PdfDocument()
                For Each p As Page In document.Pages
                    Dim pp As PdfSharp.Pdf.PdfPage = pdf.AddPage()
                    pp.Width = XUnit.FromInch(p.Width)
                    pp.Height = XUnit.FromInch(p.Height)
                    Using bmp As Bitmap = p.Render(Dpi), ms As New MemoryStream()
                        bmp.Save(ms, ImageFormat.Png)
                        ms.Position = 0
                        Using img As XImage = XImage.FromStream(ms), g As XGraphics = XGraphics.FromPdfPage(pp)
                            g.DrawImage(img, 0, 0, pp.Width.Point, pp.Height.Point)
                        End Using
                    End Using
                Next
                pdf.Save(filePath)
            End Using
        End Sub
    End Class

End Namespace

Namespace GrapeCity.ActiveReports.Export.Image.Section

    Public Class ImageExport
        Public Property Dpi As Single = 150

        ''' <summary>Writes each page as PNG: filePath itself for one page, else name_1.png, name_2.png …</summary>
        Public Sub Export(document As SectionDocument, filePath As String)
            Dim n As Integer = document.Pages.Count
            For i As Integer = 0 To n - 1
                Dim f As String = filePath
                If n > 1 Then f = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(filePath)), Path.GetFileNameWithoutExtension(filePath) & "_" & (i + 1) & Path.GetExtension(filePath))
                Using bmp As Bitmap = document.Pages(i).Render(Dpi)
                    bmp.Save(f, ImageFormat.Png)
                End Using
            Next
        End Sub
    End Class

End Namespace

Namespace GrapeCity.ActiveReports.Export.Excel.Section

    ''' <summary>Holds the settings the form designer writes; nothing in this program exports to Excel through it.</summary>
    Public Class XlsExport
        Public Property Pagination As Boolean
        Public Property Tweak As Integer
    End Class

End Namespace
