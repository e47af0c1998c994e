''' <summary>
''' Both weights default to 1, so a two-tier column's sides carry equal weight.
''' </summary>
Public Class ReportColumn
    Public property Width As single = 0
    Public property Visible As Boolean = True
    Public property Tag As Object = Nothing

    ''' <summary>
    ''' ２段の時の左側の幅荷重（デフォルト１）
    ''' </summary>
    Public property LeftWeight As Single = 1.0

    ''' <summary>
    ''' ２段の時の右側の幅荷重（デフォルト１）
    ''' </summary>
    Public property RightWeight As Single = 1.0

    ''' <summary>
    ''' 左マージン
    ''' </summary>
    Public property LeftOffset As Single = 0
End Class
