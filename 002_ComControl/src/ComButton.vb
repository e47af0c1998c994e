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

    ' 選ばれている間、文字を CheckedForeColor (CheckedBold なら太字) にする
    Public Property ChaneForeColorOnChecked As Boolean = False
    Public Property CheckedBold As Boolean = False
    Public Property CheckedForeColor As Color = Color.Red
    ''' <summary>
    ''' Holds the colour from before the first styled check change, so unchecking can restore it.
    ''' Color.Empty means no colour has been captured yet.
    ''' </summary>
    Private _ForeColor As Color = Color.Empty

    Protected Overrides Sub OnCheckedChanged(e As EventArgs)
        If ChaneForeColorOnChecked Then
            ' The colour is captured only while _ForeColor is empty, so the coloured state this
            ' method sets is never mistaken for the original.
            If _ForeColor.IsEmpty Then _ForeColor = Me.ForeColor
            Me.ForeColor = If(Me.Checked, CheckedForeColor, _ForeColor)
            ' A new Font is built from the current one on each change. It is bold only when
            ' checked and CheckedBold is on; otherwise it is regular.
            Me.Font = New Font(Me.Font, If(Me.Checked AndAlso CheckedBold, FontStyle.Bold, FontStyle.Regular))
        End If
        ' The base runs after the restyling, so CheckedChanged handlers already see the new colour
        ' and font.
        MyBase.OnCheckedChanged(e)
    End Sub
End Class
