''' <summary>
''' 週案の印刷 (F_SyuuanPrint) と印刷プレビュー (F_SyuuanViewer) が共に読む帳票の種類・用紙・出力の設定。
''' </summary>
Public Module mdlSyuuanPrint

    ''' <summary>
    ''' Members are numbered from 0 in declared order, so Syuuan is 0 and ChousaKeikaku is 6.
    ''' JisuuSitei and SyusiteiNittei reuse 3 and 4, so a Select Case on either name matches the
    ''' same value as the member it aliases.
    ''' </summary>
    Public Enum ReportKbn
        Syuuan
        Jisuugetudo
        JisuuTukibetu
        JisuuTukisitei
        JisuuSyuusitei
        KagetuKeikaku
        ChousaKeikaku
        ' 同じ帳票の別名 (fncChkInput と F_SyuuanViewer が読む名前)
        JisuuSitei = JisuuTukisitei
        SyusiteiNittei = JisuuSyuusitei
    End Enum

    ''' <summary>
    ''' One is 0 and Two is 1, so an integer read as PrintNum is one less than the count it names.
    ''' </summary>
    Public Enum PrintNum
        One
        Two
    End Enum

    ''' <summary>
    ''' Each value is its position from 0, from A4 = 0 to A3_TATE = 5. Inserting or reordering
    ''' members shifts every later value.
    ''' </summary>
    Public Enum PaperSize
        A4
        B4
        B5
        A3
        A4_YOKO
        A3_TATE
    End Enum

    Public Enum PaperLayout
        Tate
        Yoko
    End Enum

    ''' <summary>
    ''' The values run 0 to 16 in declared order, so only the order of the members decides which
    ''' integer each one has.
    ''' </summary>
    Public Enum FontSize
        Font4
        Font45
        Font5
        Font55
        Font6
        Font65
        Font7
        Font75
        Font8
        Font85
        Font9
        Font95
        Font10
        Font105
        Font11
        Font12
        Font14
    End Enum

    ''' <summary>
    ''' These are Module fields, so there is one copy for the whole program. A value set before one
    ''' dialog stays in place for the next until code assigns it again.
    ''' </summary>
    Public m_intReportKbn As ReportKbn = ReportKbn.Syuuan
    ''' <summary>0:プレビュー 1:Excel (呼び出し側が ShowDialog の前に決める)</summary>
    Public m_intPrintKbn As Integer = 0
    Public m_intPrintNum As PrintNum = PrintNum.One
    Public m_intPaperSize As PaperSize = PaperSize.A4
    Public m_intPaperLayout As PaperLayout = PaperLayout.Tate
    Public m_intGakki As Integer = 1
    Public m_intWeekNo As Integer = 0
    ''' <summary>0:＋－を表示 1:標準時数を表示</summary>
    Public m_intHyojiMode As Integer = 0
    Public m_intKeninsu As Integer = 0
    Public m_strWeekDate As String = String.Empty
    Public m_strWeekDateNow As String = String.Empty
    Public m_strWeekCmbDate As String = String.Empty
    Public m_strTeacher As String = String.Empty
    Public m_strKenin1 As String = String.Empty
    Public m_strKenin2 As String = String.Empty
    Public m_strKenin3 As String = String.Empty
    Public m_strKenin4 As String = String.Empty
    Public m_strKenin5 As String = String.Empty
    Public m_strMemoTitle As String = String.Empty
    ''' <summary>月度の既定の月 (yyyyMM)</summary>
    Public m_strMonth As String = String.Empty
    Public m_blnKenin As Boolean = False

    ''' <summary>時数表 (月指定) R_JisuuTukisitei の横の位置と幅 (インチ)。1列の科目は dblStdWidth の2つ分。</summary>
    Public Structure JisuuTukisiteiXInfo
        Public dblMonthGakkiX As Double
        Public dblMonthGakkiWidth As Double
        Public dblTitleX As Double
        Public dblTitleWidth As Double
        Public dblStdWidth As Double
        Public dblSubjectWidth As Double
        Public dblWidth As Double
        Public dblNendoWidth As Double
        Public dblClassWidth As Double
        Public dblKeninX As Double
        Public dblKeninWidth As Double
    End Structure

    ''' <summary>時数表 (月指定) の見出しの行と明細の行の高さ (インチ)。</summary>
    Public Structure JisuuTukisiteiYInfo
        Public dblHdRowHeight As Double
        Public dblDtRowHeight As Double
    End Structure

    ''' <summary>
    ''' Both structures are value types whose Double fields start at 0. Each width, position and
    ''' height reads 0 until code assigns it.
    ''' </summary>
    Public m_JisuuTukisiteiXInfo As JisuuTukisiteiXInfo
    Public m_JisuuTukisiteiYInfo As JisuuTukisiteiYInfo
    ''' <summary>時数表 (月指定) の文字の大きさ (ポイント): 見出し・科目名・時数</summary>
    Public m_dblHdSize As Double = 10
    Public m_dblSubjectSize As Double = 9
    Public m_dblStdSize As Double = 9
    ''' <summary>学期制 (0:二学期制 1:三学期制)</summary>
    Public m_intSemester As Integer = 0

End Module
