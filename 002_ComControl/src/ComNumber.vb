Imports GrapeCity.Win.Input.Interop

''' <summary>
''' 数値の入力欄 (上下ボタン付き)。MinValue-MaxValue の範囲の Decimal を持つ。
''' </summary>
Public Class ComNumber
    Inherits NumericUpDown

    ''' <summary>
    ''' Raised from UpButton and DownButton after the base step, so handlers read the already
    ''' changed Value.
    ''' </summary>
    Public Event SpinUp As EventHandler
    Public Event SpinDown As EventHandler

    ''' <summary>
    ''' Color.Empty turns focus coloring off; any other color replaces BackColor from OnEnter until
    ''' OnLeave.
    ''' </summary>
    Public Property ActiveBackColor As Color = Color.Empty
    ''' <summary>
    ''' These properties, and PopUpCalculator below, are only stored; nothing in this class reads
    ''' them.
    ''' </summary>
    Public Property DisplayFormat As NumberDisplayFormat
    Public Property Format As NumberFormat
    Public Property DropDown As DropDown
    Public Property Spin As Spin
    Public Property TagSave As Boolean = False
    Public Property ValueSign As ValueSign
    Public Property TextVAlign As AlignVertical
    Public ReadOnly Property PopUpCalculator As New PopUpCalculatorSetting

    ''' <summary>電卓の初期値</summary>
    Public Class PopUpCalculatorSetting
        Public Property Value As Decimal
    End Class

    ''' <summary>
    ''' MaxValue and MinValue hold no value of their own; they read and write NumericUpDown.Maximum
    ''' and Minimum, so range rules and clamping of Value are the base control's.
    ''' </summary>
    Public Property MaxValue As Decimal
        Get
            Return Me.Maximum
        End Get
        Set(value As Decimal)
            Me.Maximum = value
        End Set
    End Property

    Public Property MinValue As Decimal
        Get
            Return Me.Minimum
        End Get
        Set(value As Decimal)
            Me.Minimum = value
        End Set
    End Property

    ''' <summary>
    ''' Kept only in TextAlign, converted each way through ComAlign.
    ''' </summary>
    Public Property TextHAlign As AlignHorizontal
        Get
            Return ComAlign.ToHAlign(Me.TextAlign)
        End Get
        Set(value As AlignHorizontal)
            Me.TextAlign = ComAlign.ToTextAlign(value)
        End Set
    End Property

    ''' <summary>
    ''' Color that BackColor had when focus arrived; OnLeave writes it back.
    ''' </summary>
    Private _BackColor As Color
    Protected Overrides Sub OnEnter(e As EventArgs)
        MyBase.OnEnter(e)
        If Not ActiveBackColor.IsEmpty Then
            _BackColor = Me.BackColor
            Me.BackColor = ActiveBackColor
        End If
    End Sub

    Protected Overrides Sub OnLeave(e As EventArgs)
        MyBase.OnLeave(e)
        If Not ActiveBackColor.IsEmpty Then Me.BackColor = _BackColor
    End Sub

    Public Overrides Sub UpButton()
        MyBase.UpButton()
        RaiseEvent SpinUp(Me, EventArgs.Empty)
    End Sub

    Public Overrides Sub DownButton()
        MyBase.DownButton()
        RaiseEvent SpinDown(Me, EventArgs.Empty)
    End Sub

End Class
