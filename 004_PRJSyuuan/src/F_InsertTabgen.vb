Imports ComControl.ComHimaDefine
''' <summary>
'''-----------------------------------------------------------------------------
''' Projectクラス : 単元追加
'''-----------------------------------------------------------------------------
''' <remarks>
'''</remarks>
'''-----------------------------------------------------------------------------
''' </summary>
''' <history>
''' 	2016/12/08	作成
'''</history>
Public Class F_InsertTabgen
    Inherits ComControl.ComHimaSubFormA

#Region "メンバー変数の定義"

#End Region

#Region "プロパティ"
    ''' <summary>
    ''' 追加する単元数
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Public Property P_TangenCount As Integer = 0
    ''' <summary>
    ''' 単元の時数
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Public Property P_Jisuu As Integer = 0
#End Region

#Region "コンストラクタ"
#End Region

#Region "オーバーライドされたメソッド"
    ''' <summary>
    ''' 画面ロード
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' Both lists are drop-down-only with the items "1" to "10" in order. After the base load,
        ' each is set to index 0 (the value 1), so OnOkButton never reads index -1, which would
        ' give 0.
        MyBase.OnLoad(e)
        ' 初期選択の設定
        '  単元数
        Me.cmbTangen.SelectedIndex = 0
        '  時数
        Me.cmbJisuu.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' ファンクション[Ok]ボタン押下
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Protected Overrides Function OnOkButton() As Boolean
        ' 単元数
        P_TangenCount = Me.cmbTangen.SelectedIndex + 1
        ' 時数
        P_Jisuu = Me.cmbJisuu.SelectedIndex + 1

        ' The properties hold the index plus 1. For example, item "5" is index 4 and gives 5.
        ' Reordering or changing the designer items breaks this mapping.
        Return True
    End Function

#End Region

#Region "公開メソッド"
#End Region

End Class
