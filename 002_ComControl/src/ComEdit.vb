Imports GrapeCity.Win.Input.Interop

''' <summary>
''' 文字の入力欄。入力中は ActiveBackColor の背景になる (NoChangeBackColor が True なら変えない)。
''' </summary>
Public Class ComEdit
    Inherits TextBox
    Implements System.ComponentModel.ISupportInitialize

    ''' <summary>Enter で次に移る先の決め方</summary>
    Public Enum 遷移タイプ
        標準
        名前指定
        Tab_Enter_矢印
        Enter
    End Enum

    Public Property ActiveBackColor As Color = Color.Empty
    Public Property NoChangeBackColor As Boolean = False
    Public Property MoveType As 遷移タイプ = 遷移タイプ.標準
    Public Property Ellipsis As EllipsisMode
    Public Property GridLine As Line
    Public Property ScrollBarControl As Boolean = False
    ''' <summary>False なら右クリックで入力欄の既定のメニューを出さない</summary>
    Public Property ShowContextMenu As Boolean
        Get
            Return Me.ContextMenu IsNot Nothing
        End Get
        Set(value As Boolean)
            Me.ContextMenu = If(value, If(_DefaultMenu, Me.ContextMenu), Nothing)
        End Set
    End Property
    Private ReadOnly _DefaultMenu As ContextMenu = Me.ContextMenu
    Public Property TagSave As Boolean = False
    Public Property LengthAsByte As Boolean = False
    Public Property TextVAlign As AlignVertical
    Public Property TextMargins As Margins
    Public Property WrapMode As WrapMode

    ' 画面設計の初期化の前後に呼ばれる (InputMan の入力欄と同じく)。ここでは何もしない。
    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub

    Public Property TextHAlign As AlignHorizontal
        Get
            Return ComAlign.ToHAlign(Me.TextAlign)
        End Get
        Set(value As AlignHorizontal)
            Me.TextAlign = ComAlign.ToTextAlign(value)
        End Set
    End Property

    Private _BackColor As Color
    Protected Overrides Sub OnEnter(e As EventArgs)
        MyBase.OnEnter(e)
        If Not NoChangeBackColor AndAlso Not ActiveBackColor.IsEmpty Then
            _BackColor = Me.BackColor
            Me.BackColor = ActiveBackColor
        End If
    End Sub

    Protected Overrides Sub OnLeave(e As EventArgs)
        MyBase.OnLeave(e)
        If Not NoChangeBackColor AndAlso Not ActiveBackColor.IsEmpty Then Me.BackColor = _BackColor
    End Sub

End Class
