Imports AR = GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 週案の授業案 (一週一ページ): 見出しと検印欄、曜日ごとの時限の授業 (予定、実施が違えば → 実施)、メモ。
''' DataSource は F_SyuuanPrint の印刷テーブルの Part S の行。
''' </summary>
Public Class R_Syuuan
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        ' The layout is built at ReportStart, so the paper chosen before Run, such as the
        ' PaperKind that R_SyuuanJisuu copies in, sets PrintWidth. Sections are cleared so a
        ' second run does not stack them.
        AddHandler ReportStart, Sub()
                                    SyuuanReportLayout.SetPaper(Me)
                                    Sections.Clear()
                                    Sections.Add(SyuuanReportLayout.Header(Me, True))
                                    ' The height of 0.55 matches the Line and C0-C6 cells that
                                    ' AddLessonLine creates.
                                    Dim d As New AR.Detail With {.Height = 0.55F}
                                    SyuuanReportLayout.AddLessonLine(d, PrintWidth, 0)
                                    Sections.Add(d)
                                    Sections.Add(SyuuanReportLayout.MemoFooter(PrintWidth))
                                End Sub
    End Sub

End Class
