''' <summary>
''' 文字の一覧から選ぶコンボ。Value は選択中の文字。
''' </summary>
Public Class ComClassicComboBox
    Inherits ComboBox

    ''' <summary>先頭に空白の項目を置く一覧か</summary>
    Public Property FirstBrank As Boolean = False

    Public Property Value As String
        Get
            ' Value reads and writes Text directly, so it is the displayed string, not
            ' SelectedValue.
            Return Me.Text
        End Get
        Set(value As String)
            Me.Text = value
        End Set
    End Property

    ''' <summary>prmTable の行を一覧にする (ValueMember と DisplayMember は呼び出し側が決める)。</summary>
    Public Sub CreateList(ByVal prmTable As DataTable)
        ' Replacing DataSource rebinds the list and drops the previous items; an empty table
        ' leaves the list empty.
        Me.DataSource = prmTable
    End Sub

End Class

''' <summary>
''' 週案の一コマの科目を選ぶコンボ。UNDOREDO対象 は取り消しの対象にするか。
''' </summary>
Public Class ComClassicComboBox2
    Inherits ComClassicComboBox
    Implements System.ComponentModel.ISupportInitialize

    Public Property UNDOREDO対象 As Boolean = False

    ' 画面設計の初期化の前後に呼ばれる。ここでは何もしない。
    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub

End Class
