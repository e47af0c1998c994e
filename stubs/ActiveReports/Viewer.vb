' Stand-in for GrapeCity ActiveReports (section reports): the WinForms viewer of a run document,
' one page at a time, with a toolbar for paging, zoom, printing and export.
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Export.Image.Section
Imports GrapeCity.ActiveReports.Export.Pdf.Section

Namespace GrapeCity.Viewer.Common.Model

    Public Enum TouchModeButtonVisibility
        Auto
        Hidden
        Never
    End Enum

End Namespace

Namespace GrapeCity.ActiveReports.Viewer.Win

    Public Class ViewerToolbar
        Friend Sub New(strip As ToolStrip)
            ToolStrip = strip
        End Sub

        Public ReadOnly Property ToolStrip As ToolStrip
    End Class

    ''' <summary>Zoom: a factor (1 = 100%), -1 for the whole page, -2 for the page width.</summary>
    Public Class ReportViewerSettings
        Private ReadOnly _owner As Viewer
        Private _zoom As Single = 1.0F

        Friend Sub New(owner As Viewer)
            _owner = owner
        End Sub

        ''' <summary>Pages side by side (kept; the stand-in shows one page at a time).</summary>
        Public Property MultiplePageCols As Integer = 1
        Public Property MultiplePageRows As Integer = 1

        Public Property Zoom As Single
            Get
                Return _zoom
            End Get
            Set(value As Single)
                _zoom = value
                _owner.OnZoomChanged()
            End Set
        End Property
    End Class

    Public Class SidebarPanel
        Public Property ContextMenu As ContextMenu
        Public Property Width As Integer = 200
    End Class

    ''' <summary>Settings the form designer writes; this viewer has no sidebar.</summary>
    Public Class SidebarSettings
        Public Property Width As Integer = 200
        Public ReadOnly Property ParametersPanel As New SidebarPanel
        Public ReadOnly Property SearchPanel As New SidebarPanel
        Public ReadOnly Property ThumbnailsPanel As New SidebarPanel
        Public ReadOnly Property TocPanel As New SidebarPanel
    End Class

    Public Class Viewer
        Inherits UserControl

        ' Zoom choices; index 9 is 100 %.
        Private Shared ReadOnly ZoomSteps As Single() = {-1, -2, 0.25F, 0.5F, 0.6F, 0.7F, 0.75F, 0.8F, 0.9F, 1, 1.25F, 1.5F, 2, 3, 4}

        Private ReadOnly _strip As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
        Private ReadOnly _scroll As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.DimGray}
        Private ReadOnly _picture As New PictureBox With {.SizeMode = PictureBoxSizeMode.AutoSize, .Location = New Point(12, 12)}
        Private ReadOnly _pageLabel As New ToolStripLabel("0 / 0")
        Private ReadOnly _zoomBox As New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .AutoSize = False, .Width = 80}
        Private WithEvents _pages As PagesCollection
        Private _document As SectionDocument
        Private _current As Integer
        Private _settingZoom As Boolean

        Public Sub New()
            Toolbar = New ViewerToolbar(_strip)
            ReportViewer = New ReportViewerSettings(Me)
            For Each z In ZoomSteps
                _zoomBox.Items.Add(If(z = -1, "全体", If(z = -2, "ページ幅", (z * 100).ToString("0") & "%")))
            Next
            _zoomBox.SelectedIndex = 9
            AddHandler _zoomBox.SelectedIndexChanged, Sub()
                                                         If Not _settingZoom AndAlso _zoomBox.SelectedIndex >= 0 Then ReportViewer.Zoom = ZoomSteps(_zoomBox.SelectedIndex)
                                                     End Sub
            ' The program trims this toolbar by fixed indices (F_WeekPlanViewer, F_JisuViewer,
            ' ComViewer): it keeps 2, 3, 8, 9, 10, 20, 22 and 21, the PDF export, which must stay
            ' narrow enough to end left of the close button those forms put at x = 305.
            Dim items As New List(Of ToolStripItem) From {
                MakeButton("|◀", "先頭ページ", Sub() CurrentPage = 0),
                New ToolStripSeparator(),
                MakeButton("◀", "前のページ", Sub() CurrentPage = _current - 1),
                MakeButton("▶", "次のページ", Sub() CurrentPage = _current + 1),
                MakeButton("▶|", "最終ページ", Sub() CurrentPage = PageCount - 1),
                New ToolStripSeparator(),
                MakeButton("印刷", "印刷", AddressOf PrintPages),
                New ToolStripSeparator(),
                _pageLabel,
                New ToolStripSeparator(),
                _zoomBox,
                MakeButton("－", "縮小", Sub() StepZoom(-1)),
                MakeButton("＋", "拡大", Sub() StepZoom(1))}
            AddPlaceholders(items, 20)
            items.Add(New ToolStripSeparator())
            items.Add(MakeButton("PDF", "PDF出力", Sub() Export("PDF (*.pdf)|*.pdf", Sub(f) Call New PdfExport().Export(_document, f))))
            items.Add(MakeButton("PNG", "画像出力 (PNG)", Sub() Export("PNG (*.png)|*.png", Sub(f) Call New ImageExport().Export(_document, f))))
            AddPlaceholders(items, 38)
            _strip.Items.AddRange(items.ToArray())

            _scroll.Controls.Add(_picture)
            Controls.Add(_scroll)
            Controls.Add(_strip)
            Size = New Size(600, 400)
        End Sub

        ' Empty, hidden slots that keep the fixed indices above in place.
        Private Shared Sub AddPlaceholders(items As List(Of ToolStripItem), count As Integer)
            While items.Count < count
                items.Add(New ToolStripSeparator() With {.Available = False})
            End While
        End Sub

        Private Shared Function MakeButton(text As String, tip As String, click As Action) As ToolStripButton
            Return New ToolStripButton(text, Nothing, Sub() click()) With {.ToolTipText = tip}
        End Function

        Public ReadOnly Property Toolbar As ViewerToolbar
        Public ReadOnly Property ReportViewer As ReportViewerSettings
        Public Property TouchModeButtonVisibility As Global.GrapeCity.Viewer.Common.Model.TouchModeButtonVisibility
        ''' <summary>
        ''' AllowSplitter is only stored here and splits nothing. This differs from the
        ''' ActiveReports viewer, where it lets the user divide the page view into two panes.
        ''' </summary>
        Public Property AllowSplitter As Boolean
        ''' <summary>
        ''' GalleyMode is only stored here, and the viewer still shows one page at a time. This
        ''' differs from the ActiveReports viewer, where it shows the report as one continuous page
        ''' without page breaks.
        ''' </summary>
        Public Property GalleyMode As Boolean
        Public Property PreviewPages As Integer
        Public ReadOnly Property Sidebar As New SidebarSettings

        Public Property Document As SectionDocument
            Get
                Return _document
            End Get
            Set(value As SectionDocument)
                _document = value
                _pages = If(value Is Nothing, Nothing, value.Pages)
                _current = 0
                ShowPage()
            End Set
        End Property

        Private ReadOnly Property PageCount As Integer
            Get
                Return If(_document Is Nothing, 0, _document.Pages.Count)
            End Get
        End Property

        ''' <summary>The page shown, from 0.</summary>
        Public Property CurrentPage As Integer
            Get
                Return _current
            End Get
            Set(value As Integer)
                _current = Math.Max(0, Math.Min(value, PageCount - 1))
                ShowPage()
            End Set
        End Property

        Private Sub Pages_Changed(sender As Object, e As EventArgs) Handles _pages.Changed
            If _current >= PageCount Then _current = Math.Max(0, PageCount - 1)
            ShowPage()
        End Sub

        Friend Sub OnZoomChanged()
            _settingZoom = True
            _zoomBox.SelectedIndex = Array.IndexOf(ZoomSteps, ReportViewer.Zoom)
            _settingZoom = False
            ShowPage()
        End Sub

        Private Sub StepZoom(direction As Integer)
            Dim i As Integer = _zoomBox.SelectedIndex
            If i < 2 Then i = 9
            ReportViewer.Zoom = ZoomSteps(Math.Max(2, Math.Min(ZoomSteps.Length - 1, i + direction)))
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If ReportViewer IsNot Nothing AndAlso ReportViewer.Zoom < 0 Then ShowPage()
        End Sub

        ' Draws the current page at the zoom asked for (96 dpi at 100 %).
        Private Sub ShowPage()
            Dim old As Image = _picture.Image
            _picture.Image = Nothing
            If old IsNot Nothing Then old.Dispose()
            _pageLabel.Text = If(PageCount = 0, "0 / 0", (_current + 1) & " / " & PageCount)
            If PageCount = 0 Then Return
            Dim p As Page = _document.Pages(_current)
            Dim z As Single = ReportViewer.Zoom
            Dim room As Size = _scroll.ClientSize - New Size(24 + SystemInformation.VerticalScrollBarWidth, 24)
            If z = -2 Then z = room.Width / (p.Width * 96)
            If z = -1 Then z = Math.Min(room.Width / (p.Width * 96), room.Height / (p.Height * 96))
            _picture.Image = p.Render(96 * Math.Max(0.1F, z))
        End Sub

        Private Sub Export(filter As String, write As Action(Of String))
            If PageCount = 0 Then Return
            Using d As New SaveFileDialog With {.Filter = filter}
                If d.ShowDialog(Me) = DialogResult.OK Then write(d.FileName)
            End Using
        End Sub

        Private Sub PrintPages()
            If PageCount = 0 Then Return
            Using pd As New PrintDocument(), d As New PrintDialog With {.Document = pd, .UseEXDialog = True}
                Dim i As Integer = 0
                AddHandler pd.QueryPageSettings, Sub(s, e) e.PageSettings.Landscape = _document.Pages(i).Width > _document.Pages(i).Height
                AddHandler pd.PrintPage, Sub(s, e)
                                             Dim p As Page = _document.Pages(i)
                                             Using bmp As Bitmap = p.Render(200)
                                                 e.Graphics.DrawImage(bmp, 0, 0, p.Width * 100, p.Height * 100)
                                             End Using
                                             i += 1
                                             e.HasMorePages = i < PageCount
                                         End Sub
                If d.ShowDialog(Me) = DialogResult.OK Then pd.Print()
            End Using
        End Sub

    End Class

End Namespace
