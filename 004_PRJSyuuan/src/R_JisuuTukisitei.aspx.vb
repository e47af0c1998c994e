' A section report whose constructor picks its print width from the paper layout and size held in
' mdlSyuuanPrint, so those module settings must be set before the report is created.
Partial Public Class R_JisuuTukisitei
    Inherits GrapeCity.ActiveReports.SectionReport

#Region "プロパティ"
    Public Property C_CL As ComClass.CL = Nothing
    Public Property 国語位置 As Integer = 0
    Public Property 書写有無 As Boolean = False
#End Region

    ' 明細単位のカウント初期化
    Private m_intCnt As Integer = 0

    Public Sub New()
        InitializeComponent()

        ' Portrait uses the narrower width for each paper size, and landscape the wider one;
        ' PrintWidth is in inches. A size other than A4 or B4 keeps the width set by
        ' InitializeComponent.
        If mdlSyuuanPrint.m_intPaperLayout = mdlSyuuanPrint.PaperLayout.Tate Then
            Select Case mdlSyuuanPrint.m_intPaperSize
                Case mdlSyuuanPrint.PaperSize.A4
                    Me.PrintWidth = 8.22F
                Case mdlSyuuanPrint.PaperSize.B4
                    Me.PrintWidth = 10.03F
            End Select
        Else
            Select Case mdlSyuuanPrint.m_intPaperSize
                Case mdlSyuuanPrint.PaperSize.A4
                    Me.PrintWidth = 11.63F
                Case mdlSyuuanPrint.PaperSize.B4
                    Me.PrintWidth = 14.19F
            End Select
        End If
    End Sub

End Class
