' Part of a print form built on a shared sub-form base that keeps the state its printing uses:
' report name keys, the chosen grade and class, kept week values, and list objects exposed as
' public properties that all start as Nothing. The constructor builds the controls, and Dispose
' frees the component container before the base class cleans up.
Option Strict Off
Option Explicit On

Imports GrapeCity.ActiveReports.Document.Section
Imports ComClass
Partial Public Class F_SyuuanPrint
    Inherits ComControl.ComHimaSubForm

    'コントロールの読み込みフラグ
    Private _LoadFlg As Boolean = False

    ' 出力用クラス

    ' データテーブル

    Private _initFlg As Boolean = True
    Private intpage As Integer = 1
    ''' <summary>
    ''' Passing False ignores user overrides of the Japanese culture, so date and number formats
    ''' stay the same on every machine.
    ''' </summary>
    Dim ci As New System.Globalization.CultureInfo("ja-JP", False)

    ' 2014年度改造：week情報
    '   2015.1.16
    Private m_intWeekNoKeep As Integer = 0
    Private m_intIndexKeep As Integer = 0


    Private strPrintTitleSyuuan As String = "R_Syuuan"
    Private strPrintTitleJisuuGetudo As String = "R_JisuuGetudo"
    Private strPrintTitleJisuuTukibetu As String = "R_JisuuTukibetu"
    Private strPrintTitleJisuuTukisitei As String = "R_JisuuTukisitei"
    Private strPrintTitleJisuuSyuusitei As String = "R_JisuuSyuusitei"
    Private _ObjGakuNen As Integer = -1     ' 選択された学年
    Private _ObjClassId As String = ""      ' 選択されたクラスＩＤ



    ' 国語の位置
    Private _国語位置 As Integer = 0

    ' 書写欄があるか？(教科一覧テーブルより引き継ぐ)
    Private _書写有無 As Boolean = False


    ' 罫線色
    Private xlsLineColor As AdvanceSoftware.ExcelCreator.xlColor = CType(&H70000008, AdvanceSoftware.ExcelCreator.xlColor)


#Region " 変数 "

#Region " クラスモジュール "

    '個人情報
    Public Property C_CL As ComClass.CL = Nothing
    '計画
    Public Property C_TC_PERIOD As ComTeacher.LIST_TC_PERIOD = Nothing
    Public Property C_TC_PERIOD_WEEK As ComTeacher.LIST_TC_PERIOD_WEEK = Nothing
    Public Property C_TC_PLANS As ComTeacher.LIST_TC_PLANS = Nothing
    Public Property C_TC_YOTEI As ComTeacher.LIST_TC_YOTEI = Nothing
    Public Property C_TC_PRINT_DEFAULT As ComTeacher.LIST_TC_PRINT_DEFAULT = Nothing

    '授業
    Public Property C_JD_MSUBJECT As ComClass.LIST_JD_MSUBJECT = Nothing
    Public Property C_JD_SYUUAN As ComClass.LIST_JD_SYUUAN = Nothing
    Public Property C_JD_SYUUAN_SAVE As ComClass.LIST_JD_SYUUAN_SAVE = Nothing

#End Region

    Public Property P_JidoId As String = String.Empty


    '画面表示状態保持用
    Public Property _dtcmbWeek As DataTable = Nothing

    '学期制
    Public Property _TcGakiSei As Integer = -1
#End Region

    '先生ＩＤ（操作者の）
    Public Property Z_TeacherId As String = String.Empty

    ''' <summary>
    ''' Starts in normal mode; it stays there until something else sets this field.
    ''' </summary>
    Private _SyuuanMode As F_Syuuan.起動モード = F_Syuuan.起動モード.通常

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Owned components are released only on an explicit Dispose call, not during
            ' finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placing this in Finally makes the base cleanup run even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
