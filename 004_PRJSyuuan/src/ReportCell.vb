Public Class ReportCell
    Public Property Text As String
    Public Property TextString As String() = Nothing
    Public Property Font As Font
    ''' <summary>
    ''' A span of 1 covers only the cell's own row or column.
    ''' </summary>
    Public Property RowSpan As Integer = 1
    Public Property ColSpan As Integer = 1
    Public Property RowMerged As Boolean = False
    Public Property ColMerged As Boolean = False

    Public Property ForeColor As Color = Color.Black
    Public Property BackColor As Color = Color.Transparent

#Region "追加"
    ''' <summary>
    ''' 縦書き（左下から右上へ）
    ''' </summary>
    ''' <remarks>When True the text will be displayed with one line per character.</remarks>
    Public Property TateGaki As Boolean = False

    ''' <summary>
    ''' 全角スペースを表示
    ''' </summary>
    Public Property WordWrap As Boolean = False

    ''' <summary>
    ''' 水平配置
    ''' </summary>
    Public Property HorizontanAlignment As GrapeCity.ActiveReports.Document.Section.TextAlignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center

    ''' <summary>
    ''' 垂直配置
    ''' </summary>
    Public Property VerticalAlignment As GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Middle

    ''' <summary>
    ''' 自動縮小するかどうか
    ''' </summary>
    ''' <remarks>When True the text will shrink to fit within the cell.</remarks>
    Public Property AutoShrink As Boolean = False

    ''' <summary>
    ''' 自動縮小する最小の文字サイズ（未使用）
    ''' </summary>
    Public Property MinFontSize As Single = 0

#End Region

#Region "縮小関連"
    ''' <summary>
    ''' Grapecityの自動縮小(SuperShrink)を使用するかどうか
    ''' </summary>
    Public Property SuperShrink As Boolean = False

    ''' <summary>
    ''' Textが複数の時の、プロポーショナルフォントの比率　上段
    ''' </summary>
    Public Property Ratio1 As Single = 0.5

    ''' <summary>
    ''' Textが複数の時の、プロポーショナルフォントの比率　下段
    ''' </summary>
    Public Property Ratio2 As Single = 0.5


#End Region

    Public Enum Enum特殊設定
        通常 = 0
        ヨコ２
    End Enum

    ''' <summary>
    ''' 合併時にもう一方を表すLabel
    ''' </summary>
    Public Property c1 As GrapeCity.ActiveReports.SectionReportModel.Label = Nothing

    ''' <summary>
    ''' 合併時にもう一方を表すLabel
    ''' </summary>
    Public Property c2 As GrapeCity.ActiveReports.SectionReportModel.Label = Nothing

End Class

Public Class ReportCells
    Inherits Dictionary(Of String, ReportCell)

    ''' <summary>
    ''' Cells are keyed by row and column joined with "_". For example, row 3, column 12 gives
    ''' "3_12", and the separator keeps "1_12" and "11_2" distinct.
    ''' </summary>
    Default Public Overloads Property Item(ByVal prmRow As Integer, ByVal prmCol As Integer) As ReportCell
        Get
            ' Reading a position never assigned throws KeyNotFoundException instead of returning
            ' Nothing, so check ContainsKey with the same key format first.
            Return MyBase.Item(prmRow.ToString & "_" & prmCol.ToString)
        End Get
        Set(value As ReportCell)
            Dim str As String = prmRow.ToString & "_" & prmCol.ToString
            ' An existing position is replaced and a new one added, so each position holds at most
            ' one cell.
            If Me.ContainsKey(str) Then
                MyBase.Item(str) = value
            Else
                Me.Add(str, value)
            End If
        End Set
    End Property

End Class
