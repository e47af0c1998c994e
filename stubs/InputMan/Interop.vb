' Stand-in for GrapeCity InputMan (namespace GrapeCity.Win.Input.Interop): the settings objects
' and enums that the program's InputMan-based edit and number boxes are given by the designers.
' They are plain value holders; the controls that read them are the program's own.
Namespace GrapeCity.Win.Input.Interop

    Public Enum Visibility
        NotShown
        Show
        ShowAlways
    End Enum

    Public Enum ButtonPosition
        Right
        Left
    End Enum

    Public Enum AlignHorizontal
        Left
        Center
        Right
    End Enum

    Public Enum AlignVertical
        Top
        Center
        Bottom
    End Enum

    Public Enum ValueSign
        Both
        Positive
        Negative
        Unsigned
    End Enum

    Public Enum EllipsisMode
        None
        Minimum
        Overflow
    End Enum

    Public Enum LineStyle
        None
        [Single]
        Dotted
    End Enum

    Public Enum WrapMode
        None
        NoWrap
        Character
        Word
    End Enum

    Public Enum ScrollBarMode
        Automatic
        Fixed
    End Enum

    ''' <summary>Spin buttons of a number box.</summary>
    Public Class Spin
        Public Property Visible As Visibility = Visibility.NotShown
        Public Property Wrap As Boolean
    End Class

    ''' <summary>Drop-down button of an edit box.</summary>
    Public Class DropDown
        Public Sub New(ByVal position As ButtonPosition, ByVal flat As Boolean, ByVal visible As Visibility)
            Me.Position = position
            Me.Flat = flat
            Me.Visible = visible
        End Sub
        Public Property Position As ButtonPosition
        Public Property Flat As Boolean
        Public Property Visible As Visibility
    End Class

    ''' <summary>Display pattern of a number box: the pattern and the texts around positive,
    ''' negative, zero and empty values.</summary>
    Public Class NumberDisplayFormat
        Public Sub New(ByVal pattern As String, ByVal positivePrefix As String, ByVal positiveSuffix As String,
                       ByVal negativePrefix As String, ByVal negativeSuffix As String,
                       ByVal zeroText As String, ByVal nullText As String)
            Me.Pattern = pattern
            Me.PositivePrefix = positivePrefix
            Me.PositiveSuffix = positiveSuffix
            Me.NegativePrefix = negativePrefix
            Me.NegativeSuffix = negativeSuffix
            Me.ZeroText = zeroText
            Me.NullText = nullText
        End Sub
        Public Property Pattern As String
        Public Property PositivePrefix As String
        Public Property PositiveSuffix As String
        Public Property NegativePrefix As String
        Public Property NegativeSuffix As String
        Public Property ZeroText As String
        Public Property NullText As String
    End Class

    ''' <summary>Input pattern of a number box; the same fields as the display pattern.</summary>
    Public Class NumberFormat
        Inherits NumberDisplayFormat
        Public Sub New(ByVal pattern As String, ByVal positivePrefix As String, ByVal positiveSuffix As String,
                       ByVal negativePrefix As String, ByVal negativeSuffix As String,
                       ByVal zeroText As String, ByVal nullText As String)
            MyBase.New(pattern, positivePrefix, positiveSuffix, negativePrefix, negativeSuffix, zeroText, nullText)
        End Sub
    End Class

    ''' <summary>A line (style and colour), e.g. the grid line of an edit box.</summary>
    Public Class Line
        Public Sub New(ByVal style As LineStyle, ByVal color As System.Drawing.Color)
            Me.Style = style
            Me.Color = color
        End Sub
        Public Property Style As LineStyle
        Public Property Color As System.Drawing.Color
    End Class

    ''' <summary>Text margins in pixels.</summary>
    Public Class Margins
        Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
    End Class

End Namespace
