''' <summary>
''' 文字のボタン。
''' </summary>
Public Class ComButton
    Inherits Button
End Class

''' <summary>
''' チェックボックス。
''' </summary>
Public Class ComCheckBox
    Inherits CheckBox
End Class

''' <summary>
''' ラジオボタン。
''' </summary>
Public Class ComRadioButton
    Inherits RadioButton
End Class
