Imports AR = GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 週案を一枚 (ヨコ) に: 左に授業案 (R_Syuuan)、右に時数 (R_Jisuu) の同じ週のページを並べる。
''' intColCount は授業案のテーブルの行数 (使わない)。
''' </summary>
Public Class R_SyuuanJisuu
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New(ByVal rptSyuuan As GrapeCity.ActiveReports.SectionReport, ByVal rptJisuu As GrapeCity.ActiveReports.SectionReport, ByVal intColCount As Integer)
        AddHandler ReportStart, Sub()
                                    SyuuanReportLayout.SetPaper(Me)
                                    ' SetPaper makes all the margins equal, so twice the top
                                    ' margin is the top plus the bottom. For example, a page 8.27
                                    ' inches high with 0.3-inch margins gives 8.27 - 0.6 - 0.01 =
                                    ' 7.66.
                                    Dim h As Single = PageSettings.PaperSize.Height - 2 * PageSettings.Margins.Top - 0.01F
                                    ' With NewPage.After, each data row, which is one child page,
                                    ' fills one sheet.
                                    Dim d As New AR.Detail With {.Height = h, .NewPage = AR.NewPage.After}
                                    Dim left As New AR.SubReport With {.Report = rptSyuuan, .Width = PrintWidth / 2, .Height = h}
                                    Dim right As New AR.SubReport With {.Report = rptJisuu, .Left = PrintWidth / 2, .Width = PrintWidth / 2, .Height = h}
                                    d.Controls.Add(left)
                                    d.Controls.Add(right)
                                    ' A zero-size hidden box carries each row's page index to the
                                    ' Format handler.
                                    d.Controls.Add(SyuuanReportLayout.Cell("Page", 0, 0, 0, 0, False))
                                    AddHandler d.Format, Sub()
                                                             ' Both halves show the same page index of their
                                                             ' already-run child report, so the same week appears
                                                             ' side by side.
                                                             left.PageIndex = CInt(CType(d.Controls("Page"), AR.TextBox).Text)
                                                             right.PageIndex = left.PageIndex
                                                         End Sub
                                    Sections.Clear()
                                    Sections.Add(d)
                                    ' The children get this report's paper and are run first, so
                                    ' their pages exist before the index table is built.
                                    For Each r In {rptSyuuan, rptJisuu}
                                        r.PageSettings.PaperKind = PageSettings.PaperKind
                                        r.Run()
                                    Next
                                    Dim pages As New DataTable
                                    pages.Columns.Add("Page", GetType(Integer))
                                    ' The number of rows comes from rptSyuuan's page count alone,
                                    ' and the right half uses the same index.
                                    For i As Integer = 0 To rptSyuuan.Document.Pages.Count - 1
                                        pages.Rows.Add(i)
                                    Next
                                    DataSource = pages
                                End Sub
    End Sub

End Class
