Imports FarPoint.Win.Spread.CellType

Namespace Global.ComSpread

    ''' <summary>
    ''' ComSpread.CustomCellSetText が入力セルに設定する文字セル。セルごとに別のインスタンスなので、
    ''' 1セルだけ縦書き（TextOrientation）や文字数（MaxLength）を変えられる。
    ''' </summary>
    Public Class CustomTextCellType
        Inherits TextCellType
    End Class

    ''' <summary>
    ''' ComSpread.CustomCellSetNumber が設定する数値セル（値は Decimal）。セルごとに別のインスタンス。
    ''' </summary>
    Public Class CustomNumberCellType
        Inherits NumberCellType
    End Class

    ''' <summary>
    ''' ComSpread.CustomCellSetCombo が設定するコンボセル。行ごとに Items・ItemData を差し替えられる。
    ''' </summary>
    Public Class CustomComboBoxCellType
        Inherits ComboBoxCellType
    End Class

    ''' <summary>
    ''' ComSpread.CustomCellSetCheck が設定するチェックボックスセル。
    ''' 切り替えると ComSpread.CustomCellCheckedChanged が発生する。
    ''' </summary>
    Public Class CustomCheckBoxCellType
        Inherits CheckBoxCellType

        ''' <summary>アクティブになったとき入力中の背景色にするか</summary>
        Public Property ChangeBackColor As Boolean = True
    End Class

End Namespace
