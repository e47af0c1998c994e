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
    Friend WithEvents lblTotal4 As System.Windows.Forms.Label
    Friend WithEvents lblTotal3 As System.Windows.Forms.Label
    Friend WithEvents lblTotal2 As System.Windows.Forms.Label
    Friend WithEvents lblTotal1 As System.Windows.Forms.Label
    Friend WithEvents lblJisuTotal As System.Windows.Forms.Label
    Friend WithEvents sprJisuList As ComSpread.ComSpread
    Friend WithEvents sprJisuList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblJisu4 As System.Windows.Forms.Label
    Friend WithEvents lblJisu3 As System.Windows.Forms.Label
    Friend WithEvents lblJisu2 As System.Windows.Forms.Label
    Friend WithEvents lblJisu1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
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
    Friend WithEvents btnSetting As ComControl.ComHimaButton
    Friend WithEvents btnBack As ComControl.ComHimaButton
    Friend WithEvents btnNext As ComControl.ComHimaButton
    Friend WithEvents btnClear As ComControl.ComHimaButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbJido As ComControl.ComHimaJidoCombo
    Friend WithEvents XlsCreator1 As ComControl.ComExcel
    Friend WithEvents btnZenko As ComControl.ComHimaButton
    Friend WithEvents btnNenkanSido As ComControl.ComHimaButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlJisuu As ComControl.ComHimaSubPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbMinutes As PRJ_Syuuan.SyuuanComboBox

    '標準時数用Excelテンプレートファイル

    'Excel用定数
    Private Const intAsaDefSubjectSeqNo As Integer = 0  '科目No

    ''' <summary>
    ''' The explicit values 0 and 1 keep each mode's number fixed if the members are reordered.
    ''' </summary>
    Public Enum Enum起動モード
        週案から = 0
        一覧から = 1
    End Enum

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
                components.Dispose()
            End If
        Finally
            ' Passes the same disposing flag through, so the base class can tell an explicit
            ' Dispose from finalization.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
