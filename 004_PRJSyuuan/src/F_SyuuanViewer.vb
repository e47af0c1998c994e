' Shows a preview form for GrapeCity ActiveReports section reports. The constructors store one or
' two DataTables and, optionally, an ArrayList. The Load event then calls subPreview, which picks,
' configures and runs a report based on m_intReportKbn, m_intPrintNum, m_intPaperLayout and
' m_intPaperSize. The public properties are copied onto the report objects at that point, so they
' must be set before the form is loaded. The finished Document goes to the rvwSyuuan viewer, whose
' toolbar is cut down by position with the PDF button moved, and the DataTables are then disposed.
Imports GrapeCity

Public Class F_SyuuanViewer

    ''' <summary>
    ''' Main data source. In the landscape single Syuuan layout its row count also sets the column
    ''' count of the combined report. subPreview disposes it and sets it to Nothing at the end.
    ''' </summary>
    Private _dt1 As DataTable = Nothing
    ''' <summary>
    ''' Data source for R_Jisuu in both Syuuan layouts that build one. No other report kind reads
    ''' it.
    ''' </summary>
    Private _dt2 As DataTable = Nothing
    ''' <summary>
    ''' Passed to the R_Jisuu constructor. Only the three-argument constructor sets it, so after the
    ''' two-argument one R_Jisuu receives Nothing.
    ''' </summary>
    Private _ArrGoukei As ArrayList = Nothing
    ''' <summary>
    ''' This and 書写有無 are copied into R_SyuuanJisuu2 and R_Jisuu only while the form loads. Changing
    ''' them later does not affect the document already shown.
    ''' </summary>
    Public Property 国語位置 As Integer = 0
    Public Property 書写有無 As Boolean = False
    ''' <summary>
    ''' Handed to R_SyuuanJisuu2, R_Jisuu and each Jisuu report class built in subPreview. It is not
    ''' handed to R_Syuuan or R_SyuuanJisuu.
    ''' </summary>
    Public Property C_CL As ComClass.CL = Nothing

    ''' <summary>
    ''' A Nothing argument leaves the matching field Nothing. With this overload _ArrGoukei stays
    ''' Nothing.
    ''' </summary>
    Public Sub New(ByVal dt1 As DataTable, ByVal dt2 As DataTable)

        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        If dt1 IsNot Nothing Then
            _dt1 = dt1
        End If
        If dt2 IsNot Nothing Then
            _dt2 = dt2
        End If

    End Sub

    ''' <summary>
    ''' Only the list reference is stored. R_Jisuu later receives this same list object.
    ''' </summary>
    Public Sub New(ByVal dt1 As DataTable, ByVal dt2 As DataTable, ByRef ArrGoukei As ArrayList)

        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        If dt1 IsNot Nothing Then
            _dt1 = dt1
        End If
        If dt2 IsNot Nothing Then
            _dt2 = dt2
        End If
        _ArrGoukei = ArrGoukei

    End Sub

    ''' <summary>
    ''' A ReportException raised while building the report makes subPreview close the form instead
    ''' of showing an empty viewer. Any other exception is rethrown out of the Load handler.
    ''' </summary>
    Private Sub F_SyuuanViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            Call subPreview()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        Try
            '自身を閉じる
            Me.Close()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Works in three stages: build and run one report, or in the Syuuan two-report case three
    ''' reports; give the resulting Document to rvwSyuuan and trim its toolbar; then dispose the
    ''' DataTables. Each report must run before its Document is used, because the viewer and the
    ''' page interleaving read pages produced by Run.
    ''' </summary>
    Private Sub subPreview()

        Try

            Dim r1 As ActiveReports.SectionReport = Nothing
            Dim r2 As ActiveReports.SectionReport = Nothing
            Dim r3 As ActiveReports.SectionReport = Nothing

            Dim intCnt As Integer = 0

            ' Kept hidden until the document and the trimmed toolbar are in place; it is made
            ' visible again near the end.
            Me.rvwSyuuan.Visible = False

            Try
                Select Case m_intReportKbn
                    Case ReportKbn.Syuuan
                        Select Case m_intPrintNum
                            Case PrintNum.One
                                ' Portrait single Syuuan report: one R_SyuuanJisuu2 bound to _dt1.
                                ' Only A4 is set explicitly; other sizes keep the report's own
                                ' default.
                                If m_intPaperLayout = PaperLayout.Tate Then
                                    Dim r As New R_SyuuanJisuu2
                                    r.C_CL = C_CL
                                    r.国語位置 = 国語位置
                                    r.書写有無 = 書写有無
                                    r1 = r
                                    Select Case m_intPaperSize
                                        Case PaperSize.A4
                                            r1.PageSettings.PaperKind = Printing.PaperKind.A4
                                    End Select
                                    r1.PageSettings.Orientation = ActiveReports.Document.Section.PageOrientation.Portrait
                                    'データセット
                                    r1.DataSource = _dt1
                                    r1.Run()
                                Else
                                    ' Landscape single Syuuan report: R_Syuuan and R_Jisuu are
                                    ' given data but not run here. They are passed into
                                    ' R_SyuuanJisuu, which is the report that runs.
                                    Dim r_Syuuan As New R_Syuuan

                                    Dim r_Jisuu As New R_Jisuu(_ArrGoukei)
                                    r_Jisuu.C_CL = C_CL

                                    Dim r As ActiveReports.SectionReport = r_Jisuu
                                    r_Jisuu.国語位置 = 国語位置
                                    r_Jisuu.書写有無 = 書写有無
                                    r_Syuuan.DataSource = _dt1
                                    r.DataSource = _dt2

                                    ' For example, 5 rows in _dt1 give intColCount 5 for the
                                    ' combined report.
                                    Dim intColCount As Integer = _dt1.Rows.Count
                                    r1 = New R_SyuuanJisuu(r_Syuuan, r, intColCount)

                                    Select Case m_intPaperSize
                                        Case PaperSize.A4
                                            r1.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
                                        Case PaperSize.B4
                                            r1.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.B4
                                        Case PaperSize.B5
                                            r1.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.B5
                                    End Select
                                    r1.PageSettings.Orientation = ActiveReports.Document.Section.PageOrientation.Landscape

                                    'データセット
                                    r1.Run()

                                End If

                            ' Two reports are run separately, and their pages are merged into a
                            ' third report so the viewer shows them alternately.
                            Case PrintNum.Two
                                r1 = New R_Syuuan

                                Dim r_Jisuu As New R_Jisuu(_ArrGoukei)
                                r_Jisuu.C_CL = C_CL
                                r_Jisuu.国語位置 = 国語位置
                                r_Jisuu.書写有無 = 書写有無

                                r2 = r_Jisuu

                                ' r3 gets no DataSource. It is run only to obtain a Document whose
                                ' page list is cleared and refilled below.
                                r3 = New R_Syuuan

                                Select Case m_intPaperSize
                                    Case PaperSize.A4
                                        r1.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
                                        r2.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
                                        r3.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
                                    Case PaperSize.B5
                                        r1.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.B5
                                        r2.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.B5
                                        r3.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.B5
                                End Select
                                r1.PageSettings.Orientation = ActiveReports.Document.Section.PageOrientation.Portrait
                                r2.PageSettings.Orientation = ActiveReports.Document.Section.PageOrientation.Portrait
                                r3.PageSettings.Orientation = ActiveReports.Document.Section.PageOrientation.Portrait

                                'データセット
                                r1.DataSource = _dt1
                                r2.DataSource = _dt2

                                r1.Run()
                                r2.Run()

                                r3.Run()

                                ' The print range is set to Selection on all three documents,
                                ' including r3, which is the one that gets displayed.
                                r1.Document.Printer.PrinterSettings.PrintRange = Printing.PrintRange.Selection
                                r2.Document.Printer.PrinterSettings.PrintRange = Printing.PrintRange.Selection
                                r3.Document.Printer.PrinterSettings.PrintRange = Printing.PrintRange.Selection

                                ' Interleaves pages by index. If r1 has 2 pages, r3 holds r1p0,
                                ' r2p0, r1p1, r2p1 and intCnt ends at 4. r2 needs at least as many
                                ' pages as r1; any extra r2 pages are not added.
                                r3.Document.Pages.Clear()
                                For intCntPage As Integer = 0 To r1.Document.Pages.Count - 1
                                    r3.Document.Pages.Add(r1.Document.Pages(intCntPage))
                                    intCnt = intCnt + 1
                                    r3.Document.Pages.Add(r2.Document.Pages(intCntPage))
                                    intCnt = intCnt + 1
                                Next
                        End Select

                    Case ReportKbn.KagetuKeikaku

                    ' The inner Select chooses the report class, and Case Else covers
                    ' JisuuTukibetu. After that the three kinds share the same paper, orientation
                    ' and data steps.
                    Case ReportKbn.JisuuTukibetu, ReportKbn.Jisuugetudo, ReportKbn.JisuuTukisitei
                        Select Case m_intReportKbn
                            Case ReportKbn.Jisuugetudo
                                r1 = New R_JisuuGetudo With {.C_CL = C_CL}
                            Case ReportKbn.JisuuTukisitei
                                r1 = New R_JisuuTukisitei With {.C_CL = C_CL}
                            Case Else
                                Dim r As New R_JisuuTukibetu
                                r.C_CL = C_CL
                                r1 = r
                        End Select

                        ' Only A4 and B4 are mapped here; any other size leaves the report's
                        ' default paper.
                        Select Case m_intPaperSize
                            Case PaperSize.A4
                                r1.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
                            Case PaperSize.B4
                                r1.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.B4
                        End Select

                        If m_intPaperLayout = PaperLayout.Tate Then
                            r1.PageSettings.Orientation = ActiveReports.Document.Section.PageOrientation.Portrait
                        Else
                            r1.PageSettings.Orientation = ActiveReports.Document.Section.PageOrientation.Landscape
                        End If

                        'データセット
                        r1.DataSource = _dt1

                        'ドキュメントの作成
                        r1.Run()

                    Case ReportKbn.ChousaKeikaku
                        '何もしない
                    Case ReportKbn.SyusiteiNittei
                        ' Follows the same paper, orientation and data steps as the Jisuu kinds,
                        ' using R_JisuuSyuusitei.
                        Dim r As New R_JisuuSyuusitei
                        r.C_CL = C_CL
                        r1 = r

                        Select Case m_intPaperSize
                            Case PaperSize.A4
                                r1.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
                            Case PaperSize.B4
                                r1.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.B4
                        End Select

                        If m_intPaperLayout = PaperLayout.Tate Then
                            r1.PageSettings.Orientation = ActiveReports.Document.Section.PageOrientation.Portrait
                        Else
                            r1.PageSettings.Orientation = ActiveReports.Document.Section.PageOrientation.Landscape
                        End If

                        'データセット
                        r1.DataSource = _dt1

                        'ドキュメントの作成
                        r1.Run()

                End Select

            Catch ex As Exception
                ' A report engine error closes the form without a message. Anything else goes on
                ' to the outer Catch and is rethrown.
                If TypeOf ex Is ActiveReports.ReportException Then
                    Me.Close()
                    Exit Sub
                Else
                    Throw ex
                End If

            End Try

            ' KagetuKeikaku and ChousaKeikaku build no report here, so the form closes as on a
            ' report error.
            If r1 Is Nothing Then
                Me.Close()
                Exit Sub
            End If

            ' In the two-report case the merged r3 becomes the displayed document. All of its
            ' pages are laid out in one row, so 4 interleaved pages give 4 columns. The assignment
            ' below then sets the same document again.
            If m_intReportKbn = ReportKbn.Syuuan AndAlso m_intPrintNum = PrintNum.Two Then
                r1 = r3

                Me.rvwSyuuan.Document = r1.Document

                Me.rvwSyuuan.ReportViewer.MultiplePageCols = intCnt
                Me.rvwSyuuan.ReportViewer.MultiplePageRows = 1

            End If

            Me.rvwSyuuan.Document = r1.Document
            Me.rvwSyuuan.ReportViewer.Zoom = -2

            ' Index 10 refers to the toolbar as the viewer builds it, before the removals below.
            ' After those removals this combo box sits at index 4.
            DirectCast(rvwSyuuan.Toolbar.ToolStrip.Items(10), ToolStripComboBox).SelectedIndex = 9

            ' Items are removed from the highest index down, so every index still refers to its
            ' original position. Removing upward would shift later items and delete the wrong
            ' buttons or go out of range. All these indices assume the viewer's default toolbar
            ' order.
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(37) 'Excelボタンを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(36) 'しおりボタンを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(35) 'Wordボタンを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(34) 'セパレータを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(33) 'TouchModeボタンを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(32) 'セパレータを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(31) 'マーカーボタンを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(30) 'セパレータを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(29) 'アノテーションを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(28) 'セパレータを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(27) 'その他のエクスポートを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(26) 'セパレータを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(25) 'テキストエクスポートを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(24) 'CSVエクスポートを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(23) 'XMLエクスポートを削除
            ' The PDF button is kept in a variable before it is removed, so it can be reinserted
            ' after the other removals.
            Dim items As ToolStripItem = rvwSyuuan.Toolbar.ToolStrip.Items(21) 'PDFボタン
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(21) 'PDFボタンを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(19) 'QlkView形式エクスポートを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(18) 'RTFファイル出力を削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(17) 'HTMLファイル出力を削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(16) 'Color Matrix TIFFを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(15) 'Color TIFFを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(14) 'Mono TIFFを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(13) 'Grayscale TIFFを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(12) 'TIFFファイル出力を削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(11) '全ページを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(7) 'セパレータを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(6) '印刷オプションを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(5) 'セパレータを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(4) '印刷ボタンを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(1) 'セパレータを削除
            Me.rvwSyuuan.Toolbar.ToolStrip.Items.RemoveAt(0) 'サイドバートグルボタンを削除
            Dim item2 As New ToolStripSeparator
            ' After the removals, the remaining original items 2, 3, 8, 9, 10, 20 and 22 occupy
            ' positions 0 to 6. The PDF button therefore lands at 7, right after original item 22,
            ' followed by a new separator at 8.
            rvwSyuuan.Toolbar.ToolStrip.Items.Insert(7, items)
            rvwSyuuan.Toolbar.ToolStrip.Items.Insert(8, item2)
            ' Touch mode is turned off through the viewer property as well, separately from
            ' removing its toolbar button at index 33.
            Me.rvwSyuuan.TouchModeButtonVisibility = Viewer.Common.Model.TouchModeButtonVisibility.Never

            Me.rvwSyuuan.Visible = True

            ' The reports have already run, so the tables are no longer needed for display.
            ' Calling subPreview again on this form would find both fields Nothing.
            If Not _dt1 Is Nothing Then
                _dt1.Dispose()
                _dt1 = Nothing
            End If
            If Not _dt2 Is Nothing Then
                _dt2.Dispose()
                _dt2 = Nothing
            End If
        Catch ex As Exception
            Throw ex

        End Try

    End Sub

End Class
