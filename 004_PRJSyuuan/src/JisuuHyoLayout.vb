Imports AR = GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports.Document.Section

''' <summary>
''' 時数表の帳票 (月度・月別/学期別・週指定) の共通の枠。データは F_SyuuanPrint の時数表テーブル
''' (ページごとの Week、見出し・検印、Kind H:科目名の行 / D:明細 / T:計の行、C0 見出し・C1 曜日など、V1-V31 科目ごとの時数、N 科目の数)。
''' </summary>
Public Module JisuuHyoLayout

    ''' <summary>
    ''' Widths are in report units. C0 takes LABEL_W and C1 takes SUB_W, and the value columns share
    ''' what remains of the print width.
    ''' </summary>
    Private Const LABEL_W As Single = 0.9F
    Private Const SUB_W As Single = 0.35F

    Public Sub Build(ByVal prmReport As GrapeCity.ActiveReports.SectionReport)
        ' The layout is built at ReportStart, after the caller's page settings are in place. Any
        ' existing sections are replaced.
        AddHandler prmReport.ReportStart, Sub()
                                              ' Only the default orientation is turned to
                                              ' landscape. An orientation set explicitly by the
                                              ' caller is kept.
                                              If prmReport.PageSettings.Orientation = PageOrientation.Default Then prmReport.PageSettings.Orientation = PageOrientation.Landscape
                                              SyuuanReportLayout.SetPaper(prmReport)
                                              Dim w As Single = prmReport.PrintWidth
                                              prmReport.Sections.Clear()
                                              prmReport.Sections.Add(SyuuanReportLayout.Header(prmReport, False))
                                              Dim d As New AR.Detail With {.Height = 0.2F}
                                              d.Controls.Add(SyuuanReportLayout.Cell("C0", 0, 0, LABEL_W, 0.2F, True, 8.0F))
                                              d.Controls.Add(SyuuanReportLayout.Cell("C1", LABEL_W, 0, SUB_W, 0.2F, True, 8.0F))
                                              ' N and Kind are zero-size, invisible cells. They
                                              ' exist so that FormatLine can read each row's
                                              ' column count and row kind.
                                              d.Controls.Add(SyuuanReportLayout.Cell("N", 0, 0, 0, 0, False))
                                              d.Controls.Add(SyuuanReportLayout.Cell("Kind", 0, 0, 0, 0, False))
                                              For i As Integer = 1 To 31
                                                  ' All 31 value cells start at the left edge with
                                                  ' width 1. FormatLine gives them their real position
                                                  ' and width on every row.
                                                  Dim v As AR.TextBox = SyuuanReportLayout.Cell("V" & i.ToString(), 0, 0, 1, 0.2F, True, 7.0F)
                                                  v.Alignment = TextAlignment.Right
                                                  d.Controls.Add(v)
                                              Next
                                              AddHandler d.Format, Sub() FormatLine(d, w)
                                              prmReport.Sections.Add(d)
                                          End Sub
    End Sub

    ''' <summary>科目の列を N 列の幅に並べ、科目名の行 (H) は高く色付きに、計の行 (T) は色付きにする。</summary>
    Private Sub FormatLine(ByVal prmDetail As AR.Detail, ByVal prmWidth As Single)
        ' A missing, zero or non-numeric N becomes 1, so the column-width division below never
        ' divides by zero.
        Dim n As Integer = Math.Max(1, CInt(Val(CType(prmDetail.Controls("N"), AR.TextBox).Text)))
        Dim kind As String = CType(prmDetail.Controls("Kind"), AR.TextBox).Text
        prmDetail.Height = If(kind = "H", 0.45F, 0.17F)
        ' Example: a print width of 10 leaves 10 - 0.9 - 0.35 = 8.75. With N = 5, each of V1-V5 is
        ' 1.75 wide and V6-V31 are hidden.
        Dim cw As Single = (prmWidth - LABEL_W - SUB_W) / n
        For Each c As AR.TextBox In prmDetail.Controls.OfType(Of AR.TextBox)
            If c.Name.StartsWith("V") Then
                Dim i As Integer = CInt(c.Name.Substring(1)) - 1
                c.Left = LABEL_W + SUB_W + i * cw
                c.Width = cw
                c.Visible = i < n
                c.Alignment = If(kind = "H", TextAlignment.Center, TextAlignment.Right)
            End If
            ' N and Kind have zero width, so they keep their size and colour. Only the visible
            ' cells get the row height and the H/T background.
            If c.Width > 0 Then
                c.Height = prmDetail.Height
                c.BackColor = If(kind = "H", Color.PowderBlue, If(kind = "T", Color.WhiteSmoke, Color.Transparent))
            End If
        Next
    End Sub

End Module
