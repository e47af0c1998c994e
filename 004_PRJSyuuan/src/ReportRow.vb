''' <summary>
''' Holds one row's height, visibility, tag and top and bottom weights, which default to visible,
''' zero height and weights of one.
''' </summary>
Public Class ReportRow
    Public Property Height As Single = 0
    Public Property Visible As Boolean = True
    Public Property Tag As Object = Nothing
    Public Property TopWeight As Single = 1.0F
    Public Property BottomWeight As Single = 1.0F
End Class
