Imports AR = GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports.Document.Section

''' <summary>
''' 標準時数の帳票 (A4 横)。DataSource (F_TukiJisu.CreatePrintTable: Nen 学年 (-1 は担任の科目すべて)・Kumi・OutDay)
''' の一行ごとにページを改め、その学年の科目の学期・年間・月の時数を P_CL から書く (最後の行は総時数)。
''' F_JisuViewer は書く行そのもの (strSubject・Gakki1-3・NenJisuu・Tuki1-12 …) を渡す。
''' </summary>
Public Class R_TukiJisuu
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Only the title text depends on this flag.
    ''' </summary>
    Public Property P_ZENKO As Boolean
    ''' <summary>
    ''' Used only when the rows are computed, where L_TC_PERIOD.LIST(0).Gakisei chooses between
    ''' three and two terms.
    ''' </summary>
    Public Property P_TCN As ComTeacher.TCN
    Public Property P_CL As ComClass.CL

    ' 列の幅 (インチ): 教科と、学期1-3・年間・4月-3月の16列
    Private Const NAME_W As Single = 1.9F
    ''' <summary>
    ''' PrintWidth = 1.9 + 16 × 0.55 = 10.7 inches.
    ''' </summary>
    Private Const NUM_W As Single = 0.55F

    ''' <summary>
    ''' Kept as a field so that MakeLines can set the title at ReportStart.
    ''' </summary>
    Private ReadOnly lblTitle As New AR.Label With {.Width = 5.0F, .Height = 0.35F, .Font = New Font("ＭＳ ゴシック", 16.0F, FontStyle.Bold)}
    ''' <summary>
    ''' Grouping on Nen with NewPage.Before starts a new page whenever the grade changes. It is a
    ''' field so that MakeLines can reach its heading boxes.
    ''' </summary>
    Private ReadOnly grp As New AR.GroupHeader With {.DataField = "Nen", .NewPage = AR.NewPage.Before, .Height = 0.6F}

    Public Sub New()
        PageSettings.PaperKind = Drawing.Printing.PaperKind.A4
        PageSettings.Orientation = PageOrientation.Landscape
        With PageSettings.Margins
            .Top = 0.4F : .Bottom = 0.4F : .Left = 0.5F : .Right = 0.5F
        End With
        PrintWidth = NAME_W + 16 * NUM_W
        Dim hdr As New AR.PageHeader With {.Height = 0.45F}
        hdr.Controls.Add(lblTitle)
        hdr.Controls.Add(New AR.TextBox With {.DataField = "OutDay", .Left = PrintWidth - 2.5F, .Width = 2.5F, .Alignment = TextAlignment.Right})
        ' Kumi is added first, at index 0, and the loop then adds heading i at index i + 2. That
        ' is why MakeLines writes the three term headings to indexes 2 to 4.
        grp.Controls.Add(New AR.TextBox With {.DataField = "Kumi", .Width = 3.0F, .Height = 0.3F, .Font = New Font("ＭＳ ゴシック", 12.0F)})
        Dim dtl As New AR.Detail With {.Height = 0.2F}
        ' Builds 17 columns: -1 is the subject, 0 to 2 are the terms, 3 is the year, and 4 to 15
        ' are the months. Month labels follow (i - 1) Mod 12 + 1, so i = 4 gives 4月, i = 12 gives
        ' 12月, i = 13 gives 1月 and i = 15 gives 3月.
        For i As Integer = -1 To 15
            Dim head As AR.TextBox = Cell(i, 0.4F)
            head.Alignment = TextAlignment.Center
            head.BackColor = Color.PowderBlue
            head.Text = If(i = -1, "教科", If(i = 3, "年間", If(i > 3, ((i - 1) Mod 12 + 1).ToString() & "月", "")))
            grp.Controls.Add(head)
            Dim val As AR.TextBox = Cell(i, 0)
            ' The Detail boxes bind to V-1 through V15, the columns that MakeLines fills.
            val.DataField = "V" & i.ToString()
            dtl.Controls.Add(val)
        Next
        Sections.Add(hdr)
        Sections.Add(grp)
        Sections.Add(dtl)
        ' MakeLines runs at ReportStart and replaces DataSource before any row is read.
        AddHandler ReportStart, AddressOf MakeLines
    End Sub

    ''' <summary>列 prmCol (-1 は教科) の枠。</summary>
    Private Shared Function Cell(ByVal prmCol As Integer, ByVal prmTop As Single) As AR.TextBox
        ' Column -1 is at 0 and is NAME_W wide. Column k is at 1.9 + k × 0.55, so the year column
        ' (3) starts at 3.55.
        Dim t As New AR.TextBox With {.Left = If(prmCol < 0, 0, NAME_W + prmCol * NUM_W), .Top = prmTop, .Width = If(prmCol < 0, NAME_W, NUM_W),
                                      .Height = 0.2F, .Alignment = If(prmCol < 0, TextAlignment.Left, TextAlignment.Right),
                                      .VerticalAlignment = VerticalTextAlignment.Middle, .WordWrap = False}
        t.Border.TopStyle = BorderLineStyle.Solid
        t.Border.BottomStyle = BorderLineStyle.Solid
        t.Border.LeftStyle = BorderLineStyle.Solid
        t.Border.RightStyle = BorderLineStyle.Solid
        Return t
    End Function

    ''' <summary>DataSource の学年の行を、時数表の行 (科目ごと、V-1 は教科、V0-V15 は GetJisuuList の並び) にする。</summary>
    Private Sub MakeLines(ByVal sender As Object, ByVal e As EventArgs)
        Dim lines As New DataTable
        ' Range(-1, 17) gives V-1 through V15. All the columns are untyped, so the values are
        ' stored as text.
        For Each c As String In {"Nen", "Kumi", "OutDay"}.Concat(Enumerable.Range(-1, 17).Select(Function(i) "V" & i.ToString()))
            lines.Columns.Add(c)
        Next
        lblTitle.Text = If(P_ZENKO, "標準時数（全校）", "標準時数")
        ' Assumes the caller supplied a DataTable.
        Dim src As DataTable = CType(DataSource, DataTable)
        ' The strSubject column decides the path: a table that is already built is copied,
        ' otherwise the lines are computed from P_CL.
        If src.Columns.Contains("strSubject") Then
            ' F_JisuViewer の表: 行はでき上がっている (学期の名前・組・出力日は一行目、V0-V15 は学期1-3・年間・4月-3月)
            Dim cols As String() = {"Gakki1", "Gakki2", "Gakki3", "NenJisuu"}.Concat(Enumerable.Range(1, 12).Select(Function(m) "Tuki" & m.ToString())).ToArray()
            For i As Integer = 0 To 2
                ' The term names come from the first row, which must exist.
                CType(grp.Controls(i + 2), AR.TextBox).Text = src.Rows(0)("Nmgakki" & (i + 1).ToString()).ToString()
            Next
            For Each dr As DataRow In src.Rows
                Dim kamoku As String = dr("strSubKamoku").ToString()
                ' Nen is fixed at 1, so every line falls in one group on one page. The kind of
                ' subject and the sub-subject are joined with ・ only when the sub-subject is not
                ' empty.
                lines.Rows.Add({1, src.Rows(0)("Kumi"), src.Rows(0)("OutDay"), dr("strSubject").ToString() & If(kamoku = "", "", "・" & kamoku)}.Concat(cols.Select(Function(c) dr(c))).ToArray())
            Next
            DataSource = lines
            Return
        End If
        ' Gakisei 1 means three terms. Otherwise there are two terms, and the third heading and
        ' column 2 are left blank.
        Dim three As Boolean = P_TCN.L_TC_PERIOD.LIST(0).Gakisei = 1
        Dim terms As String() = If(three, {"1学期", "2学期", "3学期"}, {"前期", "後期", ""})
        For i As Integer = 0 To 2
            CType(grp.Controls(i + 2), AR.TextBox).Text = terms(i)  ' 0 は組、1 は教科の見出し
        Next
        For Each dr As DataRow In CType(DataSource, DataTable).Rows
            ' One dictionary per source row. Lines below look up each subject by its 科目連番変換 key
            ' and read key 0 for the total; a missing key makes the Dictionary indexer throw.
            Dim dic As Dictionary(Of Integer, ComClass.JD_JISUU) = P_CL.L_JD_JISUU.標準時数表作成(P_CL, CInt(dr("Nen")))
            ' For each subject, its sub-subject lines come first, then the subject's own line,
            ' which gets the 合計 suffix when it has sub-subjects.
            For Each s As ComClass.JD_MSUBJECT In P_CL.L_JD_MSUBJECT.FindListByNen(CInt(dr("Nen")))
                For Each c As ComClass.JD_MSUBJECT In s.SubKamoku
                    AddLine(lines, dr, s.SubjectNm & "・" & c.SubjectNm, dic(ComShare.clsUtil.科目連番変換(c.SubjectCd, c.SubjectSeqNo, c.BaseFlg)), three)
                Next
                AddLine(lines, dr, s.SubjectNm & If(s.GetSubKamokuCount() > 0, " 合計", ""), dic(ComShare.clsUtil.科目連番変換(s.SubjectCd, s.SubjectSeqNo, s.BaseFlg)), three)
            Next
            ' The grade's total line always comes last.
            AddLine(lines, dr, "総時数", dic(0), three)
        Next
        DataSource = lines
    End Sub

    Private Shared Sub AddLine(ByVal prmLines As DataTable, ByVal prmSrc As DataRow, ByVal prmName As String, ByVal prmJisuu As ComClass.JD_JISUU, ByVal prmThree As Boolean)
        ' The four values fill Nen, Kumi, OutDay and V-1, in that column order.
        Dim r As DataRow = prmLines.Rows.Add(prmSrc("Nen"), prmSrc("Kumi"), prmSrc("OutDay"), prmName)
        ' The list needs at least 16 entries, in the column order of V0 to V15.
        Dim v As List(Of Decimal) = prmJisuu.GetJisuuList()
        For i As Integer = 0 To 15
            ' The format "0.#" prints 35 as "35" and 17.5 as "17.5". Column 2 stays blank when
            ' there are only two terms.
            r("V" & i.ToString()) = If(i = 2 AndAlso Not prmThree, "", v(i).ToString("0.#"))
        Next
    End Sub

End Class
