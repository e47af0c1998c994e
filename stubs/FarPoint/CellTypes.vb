' Stand-in for FarPoint Spread (grid control): cell types (how a value is shown, parsed and
' edited) and the text editor that is laid over a cell while it is edited.
Namespace FarPoint.Win.Spread.CellType

    Public Enum EditorValue
        [String]
        Index
        ItemData
    End Enum

    ''' <summary>A cell without a cell type behaves like this: the value shown as text.</summary>
    Public Class BaseCellType
        Public Property AcceptsArrowKeys As FarPoint.Win.SuperEdit.AcceptsArrowKeys
        Public Property TextOrientation As FarPoint.Win.TextOrientation
        Public Property ImeMode As ImeMode = ImeMode.NoControl

        Public Overridable Function Format(ByVal value As Object) As String
            Return If(value Is Nothing, "", Convert.ToString(value))
        End Function

        ''' <summary>Text typed or set into the cell, turned into its value ("" gives Nothing).</summary>
        Public Overridable Function Parse(ByVal text As String) As Object
            Return If(String.IsNullOrEmpty(text), Nothing, text)
        End Function
    End Class

    Public Class TextCellType
        Inherits BaseCellType
        ''' <summary>0 means no limit.</summary>
        Public Property MaxLength As Integer
        Public Property Multiline As Boolean
        Public Property WordWrap As Boolean
    End Class

    ''' <summary>Holds a Decimal. FixedPoint shows all DecimalPlaces; otherwise trailing zeros go.</summary>
    Public Class NumberCellType
        Inherits BaseCellType
        Public Property DecimalPlaces As Integer = 2
        Public Property MinimumValue As Double = -99999999
        Public Property MaximumValue As Double = 99999999
        Public Property FixedPoint As Boolean = True
        Public Property ShowSeparator As Boolean
        ''' <summary>Kept as set; the cell is edited either way.</summary>
        Public Property [Static] As Boolean

        Public Overrides Function Format(ByVal value As Object) As String
            If value Is Nothing OrElse Not IsNumeric(value) Then Return MyBase.Format(value)
            Dim pattern As String = If(ShowSeparator, "#,##0", "0")
            If DecimalPlaces > 0 Then pattern &= "." & New String(If(FixedPoint, "0"c, "#"c), DecimalPlaces)
            Return CDec(value).ToString(pattern)
        End Function

        Public Overrides Function Parse(ByVal text As String) As Object
            Dim d As Decimal
            If Not Decimal.TryParse(If(text, "").Replace(",", "").Trim(), d) Then Return Nothing
            Return Math.Round(d, DecimalPlaces, MidpointRounding.AwayFromZero)
        End Function

        Friend Function InRange(ByVal value As Object) As Boolean
            Return value Is Nothing OrElse (CDbl(value) >= MinimumValue AndAlso CDbl(value) <= MaximumValue)
        End Function
    End Class

    ''' <summary>Holds True/False; a click or the space key toggles it.</summary>
    Public Class CheckBoxCellType
        Inherits BaseCellType
        Public Overrides Function Parse(ByVal text As String) As Object
            Dim b As Boolean
            Return Boolean.TryParse(text, b) AndAlso b OrElse text = "1"
        End Function
    End Class

    ''' <summary>Shows Items; the value is the item text, its index or its ItemData (EditorValue).</summary>
    Public Class ComboBoxCellType
        Inherits BaseCellType
        Public Property Items As String() = {}
        Public Property ItemData As String() = {}
        Public Property EditorValue As EditorValue

        Friend Function IndexOf(ByVal value As Object) As Integer
            If value Is Nothing OrElse Items Is Nothing Then Return -1
            Dim i As Integer
            Select Case EditorValue
                Case EditorValue.Index
                    i = If(IsNumeric(value), CInt(value), -1)
                Case EditorValue.ItemData
                    i = If(ItemData Is Nothing, -1, Array.IndexOf(ItemData, CStr(value)))
                Case Else
                    i = Array.IndexOf(Items, CStr(value))
            End Select
            Return If(i < Items.Length, i, -1)
        End Function

        Friend Function ValueAt(ByVal index As Integer) As Object
            If index < 0 OrElse Items Is Nothing OrElse index >= Items.Length Then Return Nothing
            Select Case EditorValue
                Case EditorValue.Index
                    Return index
                Case EditorValue.ItemData
                    Return If(ItemData IsNot Nothing AndAlso index < ItemData.Length, ItemData(index), Nothing)
                Case Else
                    Return Items(index)
            End Select
        End Function

        Public Overrides Function Format(ByVal value As Object) As String
            Dim i As Integer = IndexOf(value)
            Return If(i >= 0, Items(i), If(EditorValue = EditorValue.String, MyBase.Format(value), ""))
        End Function

        Public Overrides Function Parse(ByVal text As String) As Object
            Return ValueAt(If(Items Is Nothing, -1, Array.IndexOf(Items, text)))
        End Function
    End Class

    ''' <summary>The text box laid over a cell while it is edited (FpSpread.EditingControl).
    ''' The margins push the text away from the cell's top and right edge.</summary>
    Public Class GeneralEditor
        Inherits TextBox

        Friend Spread As FpSpread
        Friend Number As NumberCellType
        Private _cell As Rectangle
        Private _marginTop, _marginRight As Integer

        Public Property AcceptsArrowKeys As FarPoint.Win.SuperEdit.AcceptsArrowKeys

        Public Property MarginTop As Integer
            Get
                Return _marginTop
            End Get
            Set(ByVal value As Integer)
                _marginTop = value
                Place(_cell)
            End Set
        End Property

        Public Property MarginRight As Integer
            Get
                Return _marginRight
            End Get
            Set(ByVal value As Integer)
                _marginRight = value
                Place(_cell)
            End Set
        End Property

        Friend Sub New()
            AutoSize = False
            BorderStyle = BorderStyle.None
        End Sub

        Friend Sub Place(ByVal cell As Rectangle)
            _cell = cell
            Dim h As Integer = Math.Max(1, If(Multiline, cell.Height - 2 - _marginTop, Math.Min(cell.Height - 2 - _marginTop, FontHeight + 2)))
            SetBounds(cell.X + 2, cell.Y + _marginTop + Math.Max(1, (cell.Height - _marginTop - h) \ 2),
                      Math.Max(1, cell.Width - 3 - _marginRight), h)
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            Return Spread.HandleKey(keyData, True) OrElse MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Number IsNot Nothing AndAlso Not FpSpread.NumberCharOk(Number, e.KeyChar) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    ''' <summary>The drop-down list laid over a combo cell while it is edited.</summary>
    Friend Class ComboEditor
        Inherits ComboBox

        Friend Spread As FpSpread

        Friend Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            If DroppedDown AndAlso (keyData = Keys.Up OrElse keyData = Keys.Down OrElse keyData = Keys.Enter OrElse keyData = Keys.Escape) Then
                Return MyBase.ProcessCmdKey(msg, keyData)
            End If
            Return Spread.HandleKey(keyData, True) OrElse MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class

End Namespace
