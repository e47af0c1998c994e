Imports AR = GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports.Document.Section

''' <summary>
''' 週案の時数 (一週一ページ): 見出しと検印欄、教科ごとの週の予定・実施と月・学期・年間の累計と残り、メモ。
''' DataSource は F_SyuuanPrint の印刷テーブルの Part J の行。ArrGoukei は 合計 の行とその上の行の番号 (合計の上に太線)。
''' </summary>
Public Class R_Jisuu
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Property C_CL As ComClass.CL = Nothing
    Public Property 国語位置 As Integer = 0
    Public Property 書写有無 As Boolean = False

    ''' <summary>
    ''' A Nothing argument becomes an empty list, so Contains always works and no row gets the thick
    ''' line.
    ''' </summary>
    Private ReadOnly _ArrGoukei As ArrayList
    ''' <summary>
    ''' The zero-based index of the Detail row being formatted. ReportStart resets it, so each run
    ''' counts from 0.
    ''' </summary>
    Private m_intCnt As Integer = 0

    Public Sub New(ByVal ArrGoukei As ArrayList)
        _ArrGoukei = If(ArrGoukei, New ArrayList)
        ' The layout is built at ReportStart, so SetPaper and PrintWidth use whatever paper the
        ' caller set before Run. Clearing the sections first keeps a second run from duplicating
        ' them.
        AddHandler ReportStart, Sub()
                                    SyuuanReportLayout.SetPaper(Me)
                                    Sections.Clear()
                                    m_intCnt = 0
                                    Sections.Add(SyuuanReportLayout.Header(Me, False))
                                    Dim d As New AR.Detail With {.Height = 0.22F}
                                    SyuuanReportLayout.AddHoursLine(d, PrintWidth, 0)
                                    AddHandler d.Format, Sub()
                                                             ' A row gets the thick top only when both its own
                                                             ' index and the index before it are in the list. For
                                                             ' example, with {9, 10}, row 10 is thick, but row 9
                                                             ' is not, because 8 is missing.
                                                             Dim total As Boolean = _ArrGoukei.Contains(m_intCnt) AndAlso _ArrGoukei.Contains(m_intCnt - 1)
                                                             For Each c As AR.TextBox In d.Controls.OfType(Of AR.TextBox)
                                                                 ' Every row sets its style again, because the same
                                                                 ' controls are reused and would otherwise keep the
                                                                 ' thick style.
                                                                 c.Border.TopStyle = If(total, BorderLineStyle.ThickSolid, BorderLineStyle.Solid)
                                                             Next
                                                             ' The counter is incremented after the check, so the
                                                             ' first row is checked as index 0.
                                                             m_intCnt += 1
                                                         End Sub
                                    Sections.Add(d)
                                    Sections.Add(SyuuanReportLayout.MemoFooter(PrintWidth))
                                End Sub
    End Sub

End Class
