' Holds the constructor, disposal and shared fields of the F_Syuuan form, which inherits from
' F_SyuuanMain. The constructor builds the designer controls, and Dispose releases them before the
' base form. The fields keep state that the class's other parts share, such as the planned/actual
' view switch, header colours, saved form and scrollbar sizes, and the launch mode.
Imports ComTeacher
Imports ComTeacher.MenuMng
Imports ComTeacher.Tangen
Imports ComTeacher.Params
Imports ComTangen
Imports ComNum
Imports ComLib
Imports ComLib.DB
Imports ComLib.CountInfo
Imports ComDB
Imports Cst = ComShare.CS.clsCst

Partial Public Class F_Syuuan
    Inherits PRJ_Syuuan.F_SyuuanMain

    ''' <summary>
    ''' InitializeComponent must run first so that the designer-created controls exist before any
    ''' inherited or event code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose, when disposing is True;
            ' during finalization they are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form is disposed even if disposing the component
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。

#Region "グローバル変数"
    Private _LoadFlg As Boolean = False
    Private NextMenuNo As String = String.Empty                                                     '遷移先メニュー№
    Private _JidoId As String = String.Empty
    '探源クラス

    ' 単元マスタ保持

    'タイムテーブルマスタ          
    
    '色定義  
    Private HBkColorYotei As Color = Cst.Color_強調タイトルベース
    ''' <summary>
    ''' Fixed RGB header backgrounds: 255,224,224 is a pale red and 246,233,224 a pale beige.
    ''' </summary>
    Private HBkColorJisseki As Color = Color.FromArgb(255, 224, 224)
    Private HBkColorHold As Color = Color.FromArgb(246, 233, 224)

    ''' <summary>
    ''' It starts at 0, the planned (予定) view.
    ''' </summary>
    Private _YJKbn As Integer = 0                        '予実表示切替(0:予定 1:実績)


    '1行目の時限数
    Private _intMaxRow As Integer = -1

    '各教科の合計値を割り当てる
    Private dctSubTotal As Dictionary(Of String, Integer) = New Dictionary(Of String, Integer)

    Private dctJissekiOn As Dictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)
    ' 教科マスターをグローバル変数に    2011.6.29

    ' ********   クラス化対応にて、共通クラス以外でのグローバルは禁止とする    ********  20100618 2011/9
    ' ********  　ワークエリアのグローバルも禁止　　　　　                      ********


#Region "ローカル変数"
#End Region
    '///////////////////　年間指導計画ダイアログ用  stt 20100414 /////////////////////////////////////////////////

    '修正用テキストボックス
    '///////////////////　年間指導計画ダイアログ用  end 20100414 /////////////////////////////////////////////////

    ' 修正日 2010/09/28---------------------------- Start ----
    ' 実績設定ダイアログ
    ' 修正日 2010/09/28---------------------------- End   ----

    ' フォームの初期サイズを退避 2012/08/21

    Private DefFormWidth As Integer = 0
    ''' <summary>
    ''' Width and height start at zero until the form's initial size is stored.
    ''' </summary>
    Private DefFormHeight As Integer = 0
    ''' <summary>
    ''' Scrollbar maximums likewise start at zero until stored.
    ''' </summary>
    Private DefHsbDateMax As Integer = 0
    Private DefVsbTimeMax As Integer = 0
    ' フォームの最大・最小サイズを切り替えたどうか 2012/08/29
    Private blnFormMaxChg As Boolean = False

    ' 印刷タイトル
    Private strPrintTitle As String = "F_Syuuan"
#End Region

#Region "フォーム発生イベント"

    Private timerStartFlg As Boolean = False

    Private lstJisaku As ArrayList = New ArrayList
#End Region

    Private Z_TeacherId As String = String.Empty
    ''' <summary>
    ''' A new form instance starts in the normal (通常) launch mode.
    ''' </summary>
    Private _SyuuanMode As 起動モード = 起動モード.通常

End Class
