Imports AR = GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 週案を一枚 (A4 タテ) に: 授業案の行 (Part S) の下に時数の行 (Part J)、週の終わりにメモ。
''' DataSource は F_SyuuanPrint の印刷テーブル (週ごとに S の行、J の行の順)。
''' </summary>
Public Class R_SyuuanJisuu2
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Property C_CL As ComClass.CL = Nothing
    Public Property 国語位置 As Integer = 0
    Public Property 書写有無 As Boolean = False

    Public Sub New()
        AddHandler ReportStart, Sub()
                                    SyuuanReportLayout.SetPaper(Me)
                                    Sections.Clear()
                                    Sections.Add(SyuuanReportLayout.Header(Me, True))
                                    ' A single Detail holds both the lesson controls and the hours
                                    ' controls, which overlap at top 0. The Format handler shows
                                    ' one set per row.
                                    Dim s As New AR.Detail
                                    SyuuanReportLayout.AddLessonLine(s, PrintWidth, 0)
                                    SyuuanReportLayout.AddHoursLine(s, PrintWidth, 0)
                                    ' A hidden box holding the row's Part value, which decides
                                    ' which set is shown.
                                    s.Controls.Add(SyuuanReportLayout.Cell("Part", 0, 0, 0, 0, False))
                                    AddHandler s.Format, Sub()
                                                             ' Only the value "S" marks a lesson row; any other
                                                             ' value is treated as an hours row.
                                                             Dim lesson As Boolean = CType(s.Controls("Part"), AR.TextBox).Text = "S"
                                                             For Each c As AR.ARControl In s.Controls
                                                                 ' Zero-width boxes only carry data, so they are
                                                                 ' skipped and stay hidden.
                                                                 If c.Width = 0 Then Continue For
                                                                 ' Lesson controls are recognised by name: Line, or
                                                                 ' any two-character name starting with C, which
                                                                 ' means C0 to C6. Every other visible-width control
                                                                 ' belongs to the hours row.
                                                                 If c.Name = "Line" OrElse c.Name.Length = 2 AndAlso c.Name(0) = "C"c Then
                                                                     ' The layout's own Format handlers were added first
                                                                     ' and so run first. On lesson rows, a C cell keeps
                                                                     ' the visibility that PlaceDays just gave it, so the
                                                                     ' days beyond Days stay hidden.
                                                                     c.Visible = lesson AndAlso (c.Name = "Line" OrElse c.Visible)
                                                                 Else
                                                                     c.Visible = Not lesson
                                                                 End If
                                                             Next
                                                             ' Uses the same heights as the separate reports:
                                                             ' 0.55 for a lesson row (R_Syuuan) and 0.22 for an
                                                             ' hours row (R_Jisuu).
                                                             s.Height = If(lesson, 0.55F, 0.22F)
                                                         End Sub
                                    Sections.Add(s)
                                    Sections.Add(SyuuanReportLayout.MemoFooter(PrintWidth))
                                End Sub
    End Sub

End Class
