Imports GrapeCity.ActiveReports.Document.Section
Imports AR = GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 時間割の帳票 (A4 横、一件一ページ)。F_WeekPlanViewer.subCreateTablePrint の列に結び付く: 見出し (JikanwariNm、Kumi、Kikan、
''' OutDay) と、曜日 (Getu・Ka・Sui・Moku・Kin) × 時限 1-7 の科目、7 時限目の見出し Yobi。朝の時間つきは R_Jikanwari_Asa。
''' </summary>
Public Class R_JiKanwari
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Prefixes for the bound field names. A period number is appended, so "Getu" &amp; 3 gives
    ''' "Getu3" for Monday period 3. The order must match the 月火水木金 headings.
    ''' </summary>
    Private Shared ReadOnly DAYS As String() = {"Getu", "Ka", "Sui", "Moku", "Kin"}
    ''' <summary>
    ''' Field names for the morning row, in the same weekday order as DAYS.
    ''' </summary>
    Private Shared ReadOnly ASA_DAYS As String() = {"AsaGetsu", "AsaKa", "AsaSui", "AsaMoku", "AsaKin"}
    Private Const FONT_NAME As String = "ＭＳ ゴシック"

    Public Sub New()
        ' The public constructor builds the version without the morning row. The protected
        ' overload lets R_Jikanwari_Asa ask for it.
        Me.New(False)
    End Sub

    ''' <summary>prmAsa なら時限の前に朝の時間の行 (見出しは lblMorning) を置く。</summary>
    Protected Sub New(ByVal prmAsa As Boolean)
        PageSettings.PaperKind = Drawing.Printing.PaperKind.A4
        PageSettings.Orientation = PageOrientation.Landscape
        PageSettings.Margins.Top = 0.5F
        PageSettings.Margins.Bottom = 0.5F
        PageSettings.Margins.Left = 0.5F
        PageSettings.Margins.Right = 0.5F
        ' A4 landscape is 11.69 inches wide; taking the 0.5-inch margin off each side leaves
        ' 10.69.
        PrintWidth = 10.69F
        ' Everything sits in one Detail of 7.2 inches. The printable height is 8.27 - 1.0 = 7.27
        ' inches, which cannot hold two details, so each data row prints on its own page.
        Dim dtl As New AR.Detail With {.Name = "Detail", .Height = 7.2F}
        ' Ends at 7.69 + 3.0 = 10.69, flush with the right edge of the print area.
        dtl.Controls.Add(Cell(7.69F, 0, 3.0F, 0.25F, "OutDay", "", 9, False, TextAlignment.Right))
        dtl.Controls.Add(Cell(0, 0.3F, 10.69F, 0.6F, "JikanwariNm", "", 20, False, TextAlignment.Center, FontStyle.Bold))
        dtl.Controls.Add(Cell(0.15F, 1.0F, 2.0F, 0.3F, "Kumi", "", 12, False, TextAlignment.Left))
        ' Has no DataField, so it always shows the fixed label text.
        dtl.Controls.Add(Cell(2.4F, 1.0F, 1.1F, 0.3F, "", "使用期間：", 12, False, TextAlignment.Left))
        dtl.Controls.Add(Cell(3.5F, 1.0F, 4.0F, 0.3F, "Kikan", "", 12, False, TextAlignment.Left))

        ' 表: 見出しの列 0.9 インチ、曜日の列 1.9 インチ
        Dim y As Single = 1.5F
        Dim rows As Integer = If(prmAsa, 8, 7)
        ' The table body is always 5.3 inches high, so each row is 5.3 / 7 ≈ 0.757 inches, or 5.3
        ' / 8 = 0.6625 with the morning row. The table ends at 1.5 + 0.4 + 5.3 = 7.2 inches, the
        ' Detail height.
        Dim h As Single = 5.3F / rows
        ' The blank top-left corner above the period headings.
        dtl.Controls.Add(Cell(0.15F, y, 0.9F, 0.4F, "", "", 12, True))
        For d As Integer = 0 To 4
            ' Day columns start at 1.05 + d × 1.9, so the last one ends at 10.55, inside the 10.69
            ' width.
            dtl.Controls.Add(Cell(1.05F + d * 1.9F, y, 1.9F, 0.4F, "", "月火水木金".Substring(d, 1), 12, True))
        Next
        y += 0.4F
        If prmAsa Then
            dtl.Controls.Add(Cell(0.15F, y, 0.9F, h, "lblMorning", "", 11, True))
            For d As Integer = 0 To 4
                dtl.Controls.Add(Cell(1.05F + d * 1.9F, y, 1.9F, h, ASA_DAYS(d), "", 12, True))
            Next
            y += h
        End If
        For t As Integer = 1 To 7
            ' Rows 1 to 6 show their number as fixed text. Row 7 also binds Yobi, so the data can
            ' supply that heading.
            dtl.Controls.Add(Cell(0.15F, y, 0.9F, h, If(t = 7, "Yobi", ""), t.ToString(), 12, True))
            For d As Integer = 0 To 4
                ' Builds Getu1 through Kin7, which gives 35 subject cells.
                dtl.Controls.Add(Cell(1.05F + d * 1.9F, y, 1.9F, h, DAYS(d) & t, "", 14, True))
            Next
            y += h
        Next
        Sections.Add(dtl)
    End Sub

    ''' <summary>(prmX, prmY) インチの位置の文字の枠。prmField があればその列の値を出す。</summary>
    Private Shared Function Cell(ByVal prmX As Single, ByVal prmY As Single, ByVal prmW As Single, ByVal prmH As Single, ByVal prmField As String,
                                 ByVal prmText As String, ByVal prmSize As Single, ByVal prmBorder As Boolean,
                                 Optional ByVal prmAlign As TextAlignment = TextAlignment.Center, Optional ByVal prmStyle As FontStyle = FontStyle.Regular) As AR.TextBox
        ' An empty prmField leaves the box showing the fixed prmText.
        Dim c As New AR.TextBox With {.Left = prmX, .Top = prmY, .Width = prmW, .Height = prmH, .DataField = prmField, .Text = prmText,
                                      .Font = New Font(FONT_NAME, prmSize, prmStyle), .Alignment = prmAlign, .VerticalAlignment = VerticalTextAlignment.Middle}
        ' Only table cells get a border; the title and heading lines above the table stay
        ' unframed.
        If prmBorder Then
            c.Border.TopStyle = BorderLineStyle.Solid
            c.Border.BottomStyle = BorderLineStyle.Solid
            c.Border.LeftStyle = BorderLineStyle.Solid
            c.Border.RightStyle = BorderLineStyle.Solid
        End If
        Return c
    End Function

End Class

''' <summary>
''' 朝の時間つきの時間割の帳票。R_JiKanwari の表の時限の前に、朝の時間の行 (AsaGetsu～AsaKin、見出しは lblMorning) を置く。
''' </summary>
Public Class R_Jikanwari_Asa
    Inherits R_JiKanwari

    Public Sub New()
        ' Passes True so the base constructor adds the morning row and uses the eight-row height.
        MyBase.New(True)
    End Sub

End Class
