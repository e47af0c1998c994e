Option Explicit On

Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Export.Pdf
Imports FarPoint.Win.SpreadJ
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.ComponentModel
Imports GrapeCity.Win.Input.Interop
Imports System.Drawing.Printing
Imports PRJ_Syuuan.UT_SyuuanComFnc

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_TukiJisu
    Inherits F_SyuuanMain

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are WithEvents fields, so Handles clauses follow whatever object a field holds.
    ''' Assigning a new control to a field moves its handlers to that control and unhooks them from
    ''' the old one.
    ''' </summary>
    Friend WithEvents pnlLMain As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The four term totals sit under the term headings at the same x and width: lblTotal1 at x 78,
    ''' width 43, under "1学期", through lblTotal4 at x 207 under "年間". Each starts out showing "0".
    ''' </summary>
    Friend WithEvents lblTotal4 As System.Windows.Forms.Label
    Friend WithEvents lblTotal3 As System.Windows.Forms.Label
    Friend WithEvents lblTotal2 As System.Windows.Forms.Label
    Friend WithEvents lblTotal1 As System.Windows.Forms.Label
    Friend WithEvents lblJisuTotal As System.Windows.Forms.Label
    ''' <summary>
    ''' The left grid holds sprJisuList_Sheet1 as its only sheet, with column and row headers
    ''' hidden. It never shows a horizontal scroll bar, so its columns have to fit inside its 268
    ''' pixel width.
    ''' </summary>
    Friend WithEvents sprJisuList As ComSpread.ComSpread
    Friend WithEvents sprJisuList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblJisu4 As System.Windows.Forms.Label
    Friend WithEvents lblJisu3 As System.Windows.Forms.Label
    Friend WithEvents lblJisu2 As System.Windows.Forms.Label
    Friend WithEvents lblJisu1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The fourteen month totals line up with the fourteen heading labels in Panel4. 4月 through 3月
    ''' are 34 pixels wide starting at x 78, and the 計画 and 差 cells are 41 wide at x 486 and 527.
    ''' </summary>
    Friend WithEvents lblMTotal14 As System.Windows.Forms.Label
    Friend WithEvents lblMTotal13 As System.Windows.Forms.Label
    Friend WithEvents lblMTotal12 As System.Windows.Forms.Label
    Friend WithEvents lblMTotal11 As System.Windows.Forms.Label
    Friend WithEvents lblMTotal10 As System.Windows.Forms.Label
    Friend WithEvents lblMTotal9 As System.Windows.Forms.Label
    Friend WithEvents lblMTotal8 As System.Windows.Forms.Label
    Friend WithEvents lblMTotal7 As System.Windows.Forms.Label
    Friend WithEvents lblMTotal6 As System.Windows.Forms.Label
    Friend WithEvents lblMTotal5 As System.Windows.Forms.Label
    Friend WithEvents lblMTotal4 As System.Windows.Forms.Label
    Friend WithEvents lblMTotal3 As System.Windows.Forms.Label
    Friend WithEvents lblMTotal2 As System.Windows.Forms.Label
    Friend WithEvents lblMTotal1 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' The right grid is built like sprJisuList: one sheet, headers hidden, no horizontal scroll
    ''' bar, and 586 pixels wide.
    ''' </summary>
    Friend WithEvents sprMonthJisuList As ComSpread.ComSpread
    Friend WithEvents sprMonthJisuList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblMjisu14 As System.Windows.Forms.Label
    Friend WithEvents lblMjisu13 As System.Windows.Forms.Label
    Friend WithEvents lblMjisu12 As System.Windows.Forms.Label
    Friend WithEvents lblMjisu11 As System.Windows.Forms.Label
    Friend WithEvents lblMjisu10 As System.Windows.Forms.Label
    Friend WithEvents lblMjisu9 As System.Windows.Forms.Label
    Friend WithEvents lblMjisu8 As System.Windows.Forms.Label
    Friend WithEvents lblMjisu7 As System.Windows.Forms.Label
    Friend WithEvents lblMjisu6 As System.Windows.Forms.Label
    Friend WithEvents lblMjisu5 As System.Windows.Forms.Label
    Friend WithEvents lblMjisu4 As System.Windows.Forms.Label
    Friend WithEvents lblMjisu3 As System.Windows.Forms.Label
    Friend WithEvents lblMjisu2 As System.Windows.Forms.Label
    Friend WithEvents lblMjisu1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolButton makes the six buttons, which are placed left to right in Panel5 with a gap after
    ''' each. For example, btnSetting ends at 796 + 106 = 902 and btnBack starts at 908.
    ''' </summary>
    Friend WithEvents btnSetting As ComControl.ComHimaButton
    Friend WithEvents btnBack As ComControl.ComHimaButton
    Friend WithEvents btnNext As ComControl.ComHimaButton
    Friend WithEvents btnClear As ComControl.ComHimaButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' cmbJido is created with Visible set to False, so the user never sees it until other code
    ''' sets Visible to True.
    ''' </summary>
    Friend WithEvents cmbJido As ComControl.ComHimaJidoCombo
    Friend WithEvents XlsCreator1 As ComControl.ComExcel
    Friend WithEvents btnZenko As ComControl.ComHimaButton
    Friend WithEvents btnNenkanSido As ComControl.ComHimaButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' pnlJisuu groups Label3 ("1単位時間") and cmbMinutes. The label text is right-aligned inside its
    ''' 4–94 span, so it ends just before the combo at x 100.
    ''' </summary>
    Friend WithEvents pnlJisuu As ComControl.ComHimaSubPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' With DropDownList style the user can only choose a listed value and cannot type one.
    ''' </summary>
    Friend WithEvents cmbMinutes As PRJ_Syuuan.SyuuanComboBox

    '標準時数用Excelテンプレートファイル

    'Excel用定数
    Private Const intAsaDefSubjectSeqNo As Integer = 0  '科目No

    ''' <summary>
    ''' Starts at -1 rather than the Integer default of 0.
    ''' </summary>
    Dim _GakiSei As Integer = -1
    Dim _JisuuNen As Integer = 1
    Dim _全校管理 As Boolean = False
    Dim _初期設定 As Boolean = False '初期設定による起動であれば変数をセット

    ''' <summary>
    ''' InitializeComponent must run first. Until then every WithEvents control field is Nothing,
    ''' and touching one throws NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even when disposing the components throws, so the
        ' base form always releases its own resources.
        Try
            ' components stays Nothing when the designer added no component to it. On the
            ' finalizer path (disposing False) only the base class is disposed, because managed
            ' objects may already have been finalized.
            If disposing AndAlso components IsNot Nothing Then
                ' Me.components is created first in InitializeComponent and passed to the
                ' XlsCreator1 constructor. It is disposed here before MyBase.Dispose runs.
                components.Dispose()
            End If
        Finally
            ' Passes the same disposing flag through, so the base class can tell an explicit
            ' Dispose from finalization.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    ' 左の枠: 教科・学期1-3・年間 (sprJisuList)。右の枠: 教科・4月-3月・計画・差 (sprMonthJisuList)。
    ' どちらも見出し (Panel1 / Panel4) と合計 (Panel2 / Panel3) は列の幅 (InitializeSpread) に合わせたラベル。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.XlsCreator1 = New ComControl.ComExcel(Me.components)
        Me.pnlLMain = New System.Windows.Forms.Panel With {.Name = "pnlLMain", .Dock = DockStyle.Fill, .BackColor = Color.White}
        Me.Panel5 = New System.Windows.Forms.Panel With {.Name = "Panel5", .Location = New Point(0, 0), .Size = New Size(1092, 44)}
        Me.cmbJisuuNen = New ComControl.ComHimaNenCombo With {.Name = "cmbJisuuNen", .Location = New Point(10, 8), .Size = New Size(100, 28), .TabIndex = 0, .Visible = False}
        Me.cmbJido = New ComControl.ComHimaJidoCombo With {.Name = "cmbJido", .Location = New Point(120, 8), .Size = New Size(180, 28), .TabIndex = 1, .Visible = False}
        Me.pnlJisuu = New ComControl.ComHimaSubPanel With {.Name = "pnlJisuu", .Location = New Point(310, 4), .Size = New Size(210, 36)}
        Me.Label3 = New System.Windows.Forms.Label With {.Name = "Label3", .Text = "1単位時間", .Location = New Point(4, 9), .Size = New Size(90, 20), .TextAlign = ContentAlignment.MiddleRight}
        Me.cmbMinutes = New PRJ_Syuuan.SyuuanComboBox With {.Name = "cmbMinutes", .Location = New Point(100, 5), .Size = New Size(90, 26), .DropDownStyle = ComboBoxStyle.DropDownList, .TabIndex = 2}
        Me.btnNenkanSido = ToolButton("btnNenkanSido", "年間指導計画の読込", 420, 136)
        Me.btnZenko = ToolButton("btnZenko", "標準時数の読込", 562, 136)
        Me.btnClear = ToolButton("btnClear", "クリア", 704, 86)
        Me.btnSetting = ToolButton("btnSetting", "時数の設定", 796, 106)
        Me.btnBack = ToolButton("btnBack", "前へ", 908, 86)
        Me.btnNext = ToolButton("btnNext", "次へ", 1000, 86)
        Me.Label16 = New System.Windows.Forms.Label With {.Name = "Label16", .Text = "学期ごとの時数", .Location = New Point(10, 48), .Size = New Size(268, 20)}
        Me.Label18 = New System.Windows.Forms.Label With {.Name = "Label18", .Text = "月ごとの時数", .Location = New Point(298, 48), .Size = New Size(280, 20)}
        Me.Label2 = New System.Windows.Forms.Label With {.Name = "Label2", .Text = "標準時数を確かめて「次へ」を押してください。", .Location = New Point(584, 48), .Size = New Size(500, 20),
                                                          .ForeColor = Color.Red, .TextAlign = ContentAlignment.MiddleRight, .Visible = False}
        Me.Label16.Font = New Font("ＭＳ ゴシック", 10.0!, FontStyle.Bold)
        Me.Label18.Font = Me.Label16.Font
        '
        ' 学期の枠
        '
        Me.Panel1 = New System.Windows.Forms.Panel With {.Name = "Panel1", .Location = New Point(10, 70), .Size = New Size(268, 30)}
        Me.Label4 = CellLabel("Label4", "教科", 0, 78, 30)
        Me.lblJisu1 = CellLabel("lblJisu1", "1学期", 78, 43, 30)
        Me.lblJisu2 = CellLabel("lblJisu2", "2学期", 121, 43, 30)
        Me.lblJisu3 = CellLabel("lblJisu3", "3学期", 164, 43, 30)
        Me.lblJisu4 = CellLabel("lblJisu4", "年間", 207, 43, 30)
        Me.sprJisuList = New ComSpread.ComSpread With {.Name = "sprJisuList", .Location = New Point(10, 100), .Size = New Size(268, 402), .TabIndex = 3,
                                                       .HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never}
        Me.sprJisuList_Sheet1 = New FarPoint.Win.Spread.SheetView With {.SheetName = "Sheet1"}
        Me.Panel2 = New System.Windows.Forms.Panel With {.Name = "Panel2", .Location = New Point(10, 504), .Size = New Size(268, 26)}
        Me.lblJisuTotal = CellLabel("lblJisuTotal", "合計", 0, 78, 26)
        Me.lblTotal1 = TotalLabel("lblTotal1", 78, 43)
        Me.lblTotal2 = TotalLabel("lblTotal2", 121, 43)
        Me.lblTotal3 = TotalLabel("lblTotal3", 164, 43)
        Me.lblTotal4 = TotalLabel("lblTotal4", 207, 43)
        '
        ' 月の枠
        '
        Me.Panel4 = New System.Windows.Forms.Panel With {.Name = "Panel4", .Location = New Point(298, 70), .Size = New Size(586, 30)}
        Me.Label5 = CellLabel("Label5", "教科", 0, 78, 30)
        Me.lblMjisu1 = CellLabel("lblMjisu1", "4月", 78, 34, 30)
        Me.lblMjisu2 = CellLabel("lblMjisu2", "5月", 112, 34, 30)
        Me.lblMjisu3 = CellLabel("lblMjisu3", "6月", 146, 34, 30)
        Me.lblMjisu4 = CellLabel("lblMjisu4", "7月", 180, 34, 30)
        Me.lblMjisu5 = CellLabel("lblMjisu5", "8月", 214, 34, 30)
        Me.lblMjisu6 = CellLabel("lblMjisu6", "9月", 248, 34, 30)
        Me.lblMjisu7 = CellLabel("lblMjisu7", "10月", 282, 34, 30)
        Me.lblMjisu8 = CellLabel("lblMjisu8", "11月", 316, 34, 30)
        Me.lblMjisu9 = CellLabel("lblMjisu9", "12月", 350, 34, 30)
        Me.lblMjisu10 = CellLabel("lblMjisu10", "1月", 384, 34, 30)
        Me.lblMjisu11 = CellLabel("lblMjisu11", "2月", 418, 34, 30)
        Me.lblMjisu12 = CellLabel("lblMjisu12", "3月", 452, 34, 30)
        Me.lblMjisu13 = CellLabel("lblMjisu13", "計画", 486, 41, 30)
        Me.lblMjisu14 = CellLabel("lblMjisu14", "差", 527, 41, 30)
        Me.sprMonthJisuList = New ComSpread.ComSpread With {.Name = "sprMonthJisuList", .Location = New Point(298, 100), .Size = New Size(586, 402), .TabIndex = 4,
                                                            .HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never}
        Me.sprMonthJisuList_Sheet1 = New FarPoint.Win.Spread.SheetView With {.SheetName = "Sheet1"}
        Me.Panel3 = New System.Windows.Forms.Panel With {.Name = "Panel3", .Location = New Point(298, 504), .Size = New Size(586, 26)}
        Me.Label1 = CellLabel("Label1", "合計", 0, 78, 26)
        Me.lblMTotal1 = TotalLabel("lblMTotal1", 78, 34)
        Me.lblMTotal2 = TotalLabel("lblMTotal2", 112, 34)
        Me.lblMTotal3 = TotalLabel("lblMTotal3", 146, 34)
        Me.lblMTotal4 = TotalLabel("lblMTotal4", 180, 34)
        Me.lblMTotal5 = TotalLabel("lblMTotal5", 214, 34)
        Me.lblMTotal6 = TotalLabel("lblMTotal6", 248, 34)
        Me.lblMTotal7 = TotalLabel("lblMTotal7", 282, 34)
        Me.lblMTotal8 = TotalLabel("lblMTotal8", 316, 34)
        Me.lblMTotal9 = TotalLabel("lblMTotal9", 350, 34)
        Me.lblMTotal10 = TotalLabel("lblMTotal10", 384, 34)
        Me.lblMTotal11 = TotalLabel("lblMTotal11", 418, 34)
        Me.lblMTotal12 = TotalLabel("lblMTotal12", 452, 34)
        Me.lblMTotal13 = TotalLabel("lblMTotal13", 486, 41)
        Me.lblMTotal14 = TotalLabel("lblMTotal14", 527, 41)
        '
        ' 表の見出しと行の番号は出さない (見出しは上のラベル)
        '
        For Each sh As FarPoint.Win.Spread.SheetView In {Me.sprJisuList_Sheet1, Me.sprMonthJisuList_Sheet1}
            sh.ColumnHeader.Visible = False
            sh.RowHeader.Visible = False
        Next
        Me.sprJisuList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprJisuList_Sheet1})
        Me.sprMonthJisuList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMonthJisuList_Sheet1})
        Me.pnlJisuu.Controls.AddRange(New Control() {Me.Label3, Me.cmbMinutes})
        Me.Panel5.Controls.AddRange(New Control() {Me.cmbJisuuNen, Me.cmbJido, Me.pnlJisuu, Me.btnNenkanSido, Me.btnZenko, Me.btnClear, Me.btnSetting, Me.btnBack, Me.btnNext})
        Me.Panel1.Controls.AddRange(New Control() {Me.Label4, Me.lblJisu1, Me.lblJisu2, Me.lblJisu3, Me.lblJisu4})
        Me.Panel2.Controls.AddRange(New Control() {Me.lblJisuTotal, Me.lblTotal1, Me.lblTotal2, Me.lblTotal3, Me.lblTotal4})
        Me.Panel4.Controls.AddRange(New Control() {Me.Label5, Me.lblMjisu1, Me.lblMjisu2, Me.lblMjisu3, Me.lblMjisu4, Me.lblMjisu5, Me.lblMjisu6, Me.lblMjisu7,
                                                   Me.lblMjisu8, Me.lblMjisu9, Me.lblMjisu10, Me.lblMjisu11, Me.lblMjisu12, Me.lblMjisu13, Me.lblMjisu14})
        Me.Panel3.Controls.AddRange(New Control() {Me.Label1, Me.lblMTotal1, Me.lblMTotal2, Me.lblMTotal3, Me.lblMTotal4, Me.lblMTotal5, Me.lblMTotal6, Me.lblMTotal7,
                                                   Me.lblMTotal8, Me.lblMTotal9, Me.lblMTotal10, Me.lblMTotal11, Me.lblMTotal12, Me.lblMTotal13, Me.lblMTotal14})
        Me.pnlLMain.Controls.AddRange(New Control() {Me.Panel5, Me.Label16, Me.Label18, Me.Label2, Me.Panel1, Me.sprJisuList, Me.Panel2,
                                                     Me.Panel4, Me.sprMonthJisuList, Me.Panel3})
        Me.pnlFill.Controls.Add(Me.pnlLMain)
        '
        'F_TukiJisu
        '
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.IsSubDialog = True
        Me.Name = "F_TukiJisu"
        Me.Title = "標準時数の設定"
        Me.教科コンボ使用 = False
    End Sub

    ''' <summary>上の帯のボタン (InitializeComponent 用)</summary>
    Private Shared Function ToolButton(ByVal prmName As String, ByVal prmCaption As String, ByVal prmX As Integer, ByVal prmWidth As Integer) As ComControl.ComHimaButton
        ' A y of 5 and a height of 34 center every button in the 44 pixel tall Panel5, leaving 5
        ' pixels above and 5 below. All buttons share the same image and white caption text, and
        ' only name, caption, x and width vary.
        Return New ComControl.ComHimaButton With {.Name = prmName, .ImageName = "B_orange_play", .Caption = prmCaption, .ForeColor = Color.White,
                                                  .Location = New Point(prmX, 5), .Size = New Size(prmWidth, 34)}
    End Function

    ''' <summary>見出しの枠 (InitializeComponent 用)</summary>
    Private Shared Function CellLabel(ByVal prmName As String, ByVal prmText As String, ByVal prmX As Integer, ByVal prmWidth As Integer, ByVal prmHeight As Integer) As Label
        ' Each label sits at y 0 of its parent panel, and labels are tiled edge to edge, so one
        ' label's x plus width gives the next x: 78 + 43 = 121 for lblJisu2. Changing one width
        ' means shifting every later x in the same row and in the matching total row. Each call
        ' creates its own Font.
        Return New Label With {.Name = prmName, .Text = prmText, .Location = New Point(prmX, 0), .Size = New Size(prmWidth, prmHeight),
                               .BorderStyle = BorderStyle.FixedSingle, .BackColor = Color.PowderBlue, .TextAlign = ContentAlignment.MiddleCenter,
                               .Font = New Font("ＭＳ ゴシック", 9.0!, FontStyle.Bold)}
    End Function

    ''' <summary>合計の枠 (InitializeComponent 用)</summary>
    Private Shared Function TotalLabel(ByVal prmName As String, ByVal prmX As Integer, ByVal prmWidth As Integer) As Label
        ' The height is fixed at 26 to fill Panel2 and Panel3, and the text is right-aligned so
        ' the numbers line up. Every total label starts as "0", so an empty grid still shows a
        ' value.
        Return New Label With {.Name = prmName, .Text = "0", .Location = New Point(prmX, 0), .Size = New Size(prmWidth, 26),
                               .BorderStyle = BorderStyle.FixedSingle, .TextAlign = ContentAlignment.MiddleRight,
                               .Font = New Font("ＭＳ ゴシック", 8.25!, FontStyle.Regular)}
    End Function

End Class
