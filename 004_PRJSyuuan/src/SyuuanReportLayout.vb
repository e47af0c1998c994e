Imports AR = GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports.Document.Section

''' <summary>
''' 週案の帳票 (R_Syuuan, R_Jisuu, R_SyuuanJisuu2) の枠。データは F_SyuuanPrint の印刷テーブル (週ごとの
''' Week、Part S:授業案の行 / J:時数の行、見出し・検印・メモ、S の行の Line・C0-C6・GetuHoliday…NichiHoliday (休日)、J の行の Subject・Yotei…NZan)。
''' </summary>
Public Module SyuuanReportLayout

    ''' <summary>
    ''' Used for all four margins. For example, A4 portrait at 8.27 inches wide gets PrintWidth 8.27
    ''' - 0.6 = 7.67.
    ''' </summary>
    Private Const MARGIN As Single = 0.3F
    ''' <summary>
    ''' The width of the period column in lesson rows and of the day-heading corner. The day columns
    ''' share the rest.
    ''' </summary>
    Private Const LINE_W As Single = 0.55F
    ''' <summary>
    ''' Index i matches C i and D i, Monday through Sunday.
    ''' </summary>
    Private ReadOnly HOLIDAYS As String() = {"GetuHoliday", "KaHoliday", "SuiHoliday", "MokuHoliday", "KinHoliday", "DoHoliday", "NichiHoliday"}
    ''' <summary>
    ''' This array sets the column order of an hours line; index 0 is the wide subject column.
    ''' </summary>
    Private ReadOnly HOURS As String() = {"Subject", "Yotei", "Jissi", "Sa", "MRuikei", "GRuikei", "GZan", "NRuikei", "NZan"}

    ''' <summary>用紙に合わせた本文の幅 (余白 0.3 インチ)。幅 0 の枠は値を読むだけで出さない。</summary>
    Public Sub SetPaper(ByVal prmReport As GrapeCity.ActiveReports.SectionReport)
        With prmReport.PageSettings.Margins
            .Top = MARGIN : .Bottom = MARGIN : .Left = MARGIN : .Right = MARGIN
        End With
        ' PaperSize is read at call time, so callers set the paper kind before this runs.
        prmReport.PrintWidth = prmReport.PageSettings.PaperSize.Width - 2 * MARGIN
    End Sub

    Public Function Cell(ByVal prmField As String, ByVal prmLeft As Single, ByVal prmTop As Single, ByVal prmWidth As Single, ByVal prmHeight As Single,
                         Optional ByVal prmBorder As Boolean = True, Optional ByVal prmSize As Single = 9.0F) As AR.TextBox
        ' Name equals the field, so the Format handlers find each control with Controls(field).
        Dim t As New AR.TextBox With {.Name = prmField, .DataField = prmField, .Left = prmLeft, .Top = prmTop, .Width = prmWidth, .Height = prmHeight,
                                      .Font = New Font("ＭＳ ゴシック", prmSize), .VerticalAlignment = VerticalTextAlignment.Middle,
                                      .Visible = prmWidth > 0}
        If prmBorder Then
            t.Border.TopStyle = BorderLineStyle.Solid
            t.Border.BottomStyle = BorderLineStyle.Solid
            t.Border.LeftStyle = BorderLineStyle.Solid
            t.Border.RightStyle = BorderLineStyle.Solid
        End If
        Return t
    End Function

    ''' <summary>週の見出し (題・学期・週・組・先生、右上に検印欄) と、prmDays が真なら曜日の見出し。</summary>
    Public Function Header(ByVal prmReport As GrapeCity.ActiveReports.SectionReport, ByVal prmDays As Boolean) As AR.GroupHeader
        Dim w As Single = prmReport.PrintWidth
        ' Grouped on Week, with a new page for each week. The height of 1.15 adds the 0.25-inch
        ' day-heading row below 0.9.
        Dim g As New AR.GroupHeader With {.DataField = "Week", .NewPage = AR.NewPage.Before, .Height = If(prmDays, 1.15F, 0.9F)}
        g.Controls.Add(Cell("Title", 0, 0, 3.5F, 0.35F, False, 14.0F))
        g.Controls.Add(Cell("Gakki", 0, 0.4F, 0.8F, 0.2F, False))
        g.Controls.Add(Cell("WeekNm", 0.8F, 0.4F, 2.7F, 0.2F, False))
        g.Controls.Add(Cell("Kumi", 0, 0.62F, 1.5F, 0.2F, False))
        g.Controls.Add(Cell("Teacher", 1.5F, 0.62F, 2.0F, 0.2F, False))
        For i As Integer = 1 To 5
            ' Stamp columns run leftward from the right edge. Column 1 is at w - 0.65 and column 5
            ' at w - 3.25, each with its stamp box from 0.2 to 0.8.
            Dim name As AR.TextBox = Cell("Kenin" & i.ToString(), w - i * 0.65F, 0, 0.65F, 0.2F, True, 7.0F)
            name.Alignment = TextAlignment.Center
            g.Controls.Add(name)
            g.Controls.Add(Cell("Stamp" & i.ToString(), w - i * 0.65F, 0.2F, 0.65F, 0.6F))
        Next
        If prmDays Then
            ' A hidden box carrying the number of days that PlaceDays reads.
            g.Controls.Add(Cell("Days", 0, 0, 0, 0, False))
            g.Controls.Add(Cell("DayHead", 0, 0.9F, LINE_W, 0.25F))
            For i As Integer = 0 To 6
                ' Placeholder position and width; PlaceDays sets both at format time.
                g.Controls.Add(Cell("D" & i.ToString(), 0, 0.9F, 1, 0.25F))
            Next
        End If
        AddHandler g.Format, Sub()
                                 For i As Integer = 1 To 5
                                     ' The name and the stamp box show or hide together, only when
                                     ' that name text is not empty.
                                     Dim shown As Boolean = CType(g.Controls("Kenin" & i.ToString()), AR.TextBox).Text <> ""
                                     g.Controls("Kenin" & i.ToString()).Visible = shown
                                     g.Controls("Stamp" & i.ToString()).Visible = shown
                                 Next
                                 If prmDays Then PlaceDays(g, "D", w)
                             End Sub
        Return g
    End Function

    ''' <summary>曜日の列 (prmPrefix0-6) を、Days (5 か 7) 日分の幅で並べる。</summary>
    Private Sub PlaceDays(ByVal prmSection As AR.Section, ByVal prmPrefix As String, ByVal prmWidth As Single)
        ' Val gives 0 for empty or non-numeric text, which falls back to 5 days. For example, with
        ' a width of 7.67, 7 days gives columns about 1.017 inches wide and 5 days gives 1.424.
        Dim days As Integer = Val(CType(prmSection.Controls("Days"), AR.TextBox).Text)
        If days = 0 Then days = 5
        Dim cw As Single = (prmWidth - LINE_W) / days
        For i As Integer = 0 To 6
            Dim c As AR.ARControl = prmSection.Controls(prmPrefix & i.ToString())
            c.Left = LINE_W + i * cw
            c.Width = cw
            ' Columns from index days upward are hidden; for example, 5 days hides C5 and C6
            ' (Saturday and Sunday).
            c.Visible = i < days
        Next
    End Sub

    ''' <summary>授業案の一行 (時限などの Line と、曜日ごとの授業 C0-C6、文字の大きさ PlanFont。休日 (GetuHoliday…NichiHoliday が 1) は灰色)。</summary>
    Public Sub AddLessonLine(ByVal prmSection As AR.Section, ByVal prmWidth As Single, ByVal prmTop As Single)
        ' Line holds the period label. Days, the holiday flags and PlanFont are zero-width boxes
        ' that only carry data.
        prmSection.Controls.Add(Cell("Line", 0, prmTop, LINE_W, 0.55F))
        prmSection.Controls.Add(Cell("Days", 0, 0, 0, 0, False))
        For i As Integer = 0 To 6
            prmSection.Controls.Add(Cell("C" & i.ToString(), 0, prmTop, 1, 0.55F, True, 8.0F))
            prmSection.Controls.Add(Cell(HOLIDAYS(i), 0, 0, 0, 0, False))
        Next
        prmSection.Controls.Add(Cell("PlanFont", 0, 0, 0, 0, False))
        AddHandler prmSection.Format, Sub()
                                          ' The columns are placed again for every row, because
                                          ' Days can differ from row to row.
                                          PlaceDays(prmSection, "C", prmWidth)
                                          ' A PlanFont of 0, empty or non-numeric leaves the
                                          ' current font unchanged.
                                          Dim size As Single = CSng(Val(CType(prmSection.Controls("PlanFont"), AR.TextBox).Text))
                                          For i As Integer = 0 To 6
                                              Dim c As AR.TextBox = CType(prmSection.Controls("C" & i.ToString()), AR.TextBox)
                                              ' Only the exact text "1" marks a holiday. Every
                                              ' other row gets Transparent, which clears the
                                              ' shading left from earlier rows.
                                              c.BackColor = If(CType(prmSection.Controls(HOLIDAYS(i)), AR.TextBox).Text = "1", Color.Gainsboro, Color.Transparent)
                                              If size > 0 Then c.Font = New Font(c.Font.FontFamily, size)
                                          Next
                                      End Sub
    End Sub

    ''' <summary>時数の一行 (教科・週予定・週実施・差・月累計・学期累計・学期残・年間累計・年間残)。Kind -1 は見出しの行。</summary>
    Public Sub AddHoursLine(ByVal prmSection As AR.Section, ByVal prmWidth As Single, ByVal prmTop As Single)
        ' The eight number columns share whatever the 1.6-inch subject column leaves. For example,
        ' 7.67 gives (7.67 - 1.6) / 8 ≈ 0.759 each.
        Dim nw As Single = (prmWidth - 1.6F) / (HOURS.Length - 1)
        For i As Integer = 0 To HOURS.Length - 1
            Dim t As AR.TextBox = Cell(HOURS(i), If(i = 0, 0, 1.6F + (i - 1) * nw), prmTop, If(i = 0, 1.6F, nw), 0.22F)
            If i > 0 Then t.Alignment = TextAlignment.Right
            prmSection.Controls.Add(t)
        Next
        prmSection.Controls.Add(Cell("Kind", 0, 0, 0, 0, False))
        AddHandler prmSection.Format, Sub()
                                          ' Only the exact text "-1" shades the row PowderBlue.
                                          ' Every other row is reset to Transparent.
                                          Dim head As Boolean = CType(prmSection.Controls("Kind"), AR.TextBox).Text = "-1"
                                          For Each n As String In HOURS
                                              CType(prmSection.Controls(n), AR.TextBox).BackColor = If(head, Color.PowderBlue, Color.Transparent)
                                          Next
                                      End Sub
    End Sub

    ''' <summary>週の終わりのメモ欄 (MemoTitle が空なら出さない。文字の大きさ MemoFont)。</summary>
    Public Function MemoFooter(ByVal prmWidth As Single) As AR.GroupFooter
        ' The 1.1-inch height holds the title from 0.1 to 0.32 and the memo from 0.32 to 1.07.
        Dim f As New AR.GroupFooter With {.Height = 1.1F}
        f.Controls.Add(Cell("MemoTitle", 0, 0.1F, prmWidth, 0.22F))
        f.Controls.Add(Cell("Memo", 0, 0.32F, prmWidth, 0.75F))
        f.Controls.Add(Cell("MemoFont", 0, 0, 0, 0, False))
        AddHandler f.Format, Sub()
                                 f.Visible = CType(f.Controls("MemoTitle"), AR.TextBox).Text <> ""
                                 ' As with PlanFont, a value of 0 or non-numeric text keeps the
                                 ' current memo font.
                                 Dim size As Single = CSng(Val(CType(f.Controls("MemoFont"), AR.TextBox).Text))
                                 If size > 0 Then CType(f.Controls("Memo"), AR.TextBox).Font = New Font("ＭＳ ゴシック", size)
                             End Sub
        Return f
    End Function

End Module
