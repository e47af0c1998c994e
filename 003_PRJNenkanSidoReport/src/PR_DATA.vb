' Manages one row of report controls in a monthly unit allocation table: an optional Dotoku cell,
' a unit-name cell, an hours cell and an optional color picture. The constructors add the controls
' to a ControlCollection at a horizontal offset, hidden and nearly zero in height. Each Print
' overload then sets the row's vertical position and height, fills the content for one kind of
' row, and shows the controls. Unvisible clears and hides them so the row can be reused.
Imports System.Drawing
Imports System.Linq
Imports ComClass
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Public Class PR_DATA
    Public Property Dotoku As TextBox
    Public Property TangenNm As TextBox
    Public Property Jisuu As TextBox
    Public Property Bunrui As Picture

    ''' <summary>
    ''' Places the columns left to right from sngX. For example, with sngX = 1, Dotoku starts at 1,
    ''' TangenNm at 1 + P_DotokuWidth, and Jisuu right after TangenNm. The 0.001 height is only a
    ''' placeholder, because every Print sets the real height.
    ''' </summary>
    Public Sub New(ByVal l As ControlCollection, ByVal blnDotoku As Boolean, ByVal blnCOlor As Boolean, ByVal sngX As Single)
        If blnDotoku Then
            Dotoku = ReportUnility.CreateTextBox(l, P_月別単元配当表フォント, sngX, 0, P_DotokuWidth, 0.001)
            Dotoku.Alignment = TextAlignment.Center
            Dotoku.VerticalAlignment = VerticalTextAlignment.Middle
            Dotoku.Padding = ReportUnility.月別単元配当表余白
            Dotoku.CanGrow = False
            Dotoku.Visible = False
            sngX += P_DotokuWidth
        End If
        TangenNm = ReportUnility.CreateTextBox(l, P_月別単元配当表フォント, sngX, 0, P_TangenWidth, 0.001)
        TangenNm.Alignment = TextAlignment.Left
        TangenNm.VerticalAlignment = VerticalTextAlignment.Middle
        TangenNm.Padding = ReportUnility.月別単元配当表余白
        TangenNm.CanGrow = False
        TangenNm.Visible = False
        sngX += P_TangenWidth
        Jisuu = ReportUnility.CreateTextBox(l, P_月別単元配当表時数フォント, sngX, 0, P_JisuuWidth, 0.001)
        Jisuu.Alignment = TextAlignment.Center
        Jisuu.VerticalAlignment = VerticalTextAlignment.Middle
        Jisuu.WrapMode = WrapMode.NoWrap
        Jisuu.ShrinkToFit = True
        Jisuu.CanGrow = False
        Jisuu.Visible = False
        If blnCOlor Then
            ' The picture copies the name cell's bounds at construction time. Later Print calls
            ' move only its Top and Height.
            Bunrui = New Picture()
            Bunrui.Left = TangenNm.Left
            Bunrui.Top = TangenNm.Top
            Bunrui.Width = TangenNm.Width
            Bunrui.Height = TangenNm.Height
            Bunrui.PictureAlignment = PictureAlignment.Center
            Bunrui.SizeMode = SizeModes.Stretch
            Bunrui.Visible = False
            l.Add(Bunrui)
        End If
    End Sub

    ''' <summary>
    ''' Builds a single name box as wide as all three columns together. Dotoku, Jisuu and Bunrui
    ''' stay Nothing.
    ''' </summary>
    Public Sub New(ByVal l As ControlCollection, ByVal sngX As Single)
        TangenNm = ReportUnility.CreateTextBox(l, P_月別単元配当表フォント, sngX, 0, P_DotokuWidth + P_TangenWidth + P_JisuuWidth, 0.001)
        TangenNm.Alignment = TextAlignment.Left
        TangenNm.VerticalAlignment = VerticalTextAlignment.Top
        TangenNm.Padding = ReportUnility.月別単元配当表余白
        TangenNm.BackColor = Color.Transparent
        TangenNm.CanGrow = False
        TangenNm.Visible = False
    End Sub

    ''' <summary>
    ''' The Nothing checks are needed because optional controls exist only when the matching
    ''' constructor flags created them.
    ''' </summary>
    Public Sub Unvisible()
        If Not Dotoku Is Nothing Then
            Dotoku.Text = String.Empty
            Dotoku.Visible = False
        End If
        TangenNm.Text = String.Empty
        TangenNm.Visible = False
        If Not Jisuu Is Nothing Then
            Jisuu.Text = String.Empty
            Jisuu.Visible = False
        End If
        If Not Bunrui Is Nothing Then
            Bunrui.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Text is drawn in red when KyujitsuFlg is 1. When Jisuu exists, the name cell is stretched
    ''' over the whole row starting at Dotoku's left edge. With the single-box constructor, the cell
    ''' keeps the width it was built with.
    ''' </summary>
    Public Sub Print(ByVal DAT As WK_YOTEI_ITEM, ByVal sngY As Single)
        TangenNm.Text = DAT.Yotei
        TangenNm.Top = sngY
        TangenNm.Height = DAT.PrintHeight
        TangenNm.Font = DAT.PrintFont
        TangenNm.Visible = True
        TangenNm.VerticalAlignment = VerticalTextAlignment.Middle
        TangenNm.CanGrow = False
        If DAT.KyujitsuFlg = 1 Then
            TangenNm.ForeColor = Color.Red
        Else
            TangenNm.ForeColor = Color.Black
        End If

        ' Resetting to the base width before adding the other widths keeps repeated calls from
        ' widening the cell further each time.
        If Not Jisuu Is Nothing Then TangenNm.Width = P_TangenWidth
        If Not Dotoku Is Nothing Then
            TangenNm.Left = Dotoku.Left
            TangenNm.Width += Dotoku.Width
        End If
        If Not Jisuu Is Nothing Then
            TangenNm.Width += Jisuu.Width
        End If
        ' When the content is too tall for the row, top alignment keeps the first lines visible.
        If DAT.HeightOver Then
            TangenNm.VerticalAlignment = VerticalTextAlignment.Top
        End If
    End Sub

    ''' <summary>
    ''' Puts back the three-column layout that another overload may have widened: the name cell
    ''' moves next to Dotoku and returns to P_TangenWidth. Dotoku text is replaced only when
    ''' DotokuString is non-empty; otherwise the cell keeps its current text.
    ''' </summary>
    Public Sub Print(ByVal TAN As REP_TANGEN, ByVal intMonth As Integer, ByVal sngY As Single)
        If Not Dotoku Is Nothing Then
            If Not String.IsNullOrEmpty(TAN.DotokuString) Then
                Dotoku.Text = TAN.DotokuString
                Dotoku.Font = TAN.PrintDotokuFont
            End If
            Dotoku.Top = sngY
            Dotoku.Height = TAN.PrintHeight
            Dotoku.Visible = True
            TangenNm.Left = Dotoku.Left + Dotoku.Width
        End If
        TangenNm.Text = TAN.TangenNm
        TangenNm.Width = P_TangenWidth
        TangenNm.Top = sngY
        TangenNm.Height = TAN.PrintHeight
        TangenNm.Font = TAN.PrintTangenFont
        TangenNm.ForeColor = Color.Black :TangenNm.Alignment = TextAlignment.Left
        TangenNm.VerticalAlignment = VerticalTextAlignment.Middle
        TangenNm.Visible = True
        If TAN.TangenHeightOver Then
            TangenNm.VerticalAlignment = VerticalTextAlignment.Top
        End If
        Jisuu.Text = TAN.MonthJisuuString(intMonth)
        Jisuu.Top = sngY
        Jisuu.Font = TAN.PrintJisuuFont
        Jisuu.Height = TAN.PrintHeight
        Jisuu.Visible = True
        ' The picture is shown only when the unit has at least one classification. SetColor
        ' supplies its image.
        If Not Bunrui Is Nothing AndAlso TAN.Bunrii.Count > 0 Then
            Bunrui.Top = sngY
            Bunrui.Height = TAN.PrintHeight
            Bunrui.Visible = True
            TAN.SetColor(Bunrui)
        End If
    End Sub

    ''' <summary>
    ''' Builds a totals row. The Dotoku and name columns merge into one centered title. The hours
    ''' are formatted on one line by JISUU_STRING using the standard-hours fraction and notation
    ''' settings.
    ''' </summary>
    Public Sub Print(ByVal decJisuu As Decimal, ByVal sngY As Single)
        TangenNm.Width = P_TangenWidth
        If Not Dotoku Is Nothing Then
            Dotoku.Visible = False
            TangenNm.Left = Dotoku.Left
            TangenNm.Width += Dotoku.Width
        End If
        TangenNm.Alignment = TextAlignment.Center
        TangenNm.Text = P_合計タイトル
        TangenNm.Top = sngY
        TangenNm.Height = P_LineHeight
        TangenNm.Font = P_月別単元配当表フォント
        TangenNm.ForeColor = Color.Black
        TangenNm.VerticalAlignment = VerticalTextAlignment.Middle
        TangenNm.Visible = True
        Dim jisuuString As New JISUU_STRING(decJisuu, P_標準時数分数, P_時数表記)
        Me.Jisuu.Text = jisuuString.OneLine
        Me.Jisuu.Top = sngY
        Me.Jisuu.Height = P_LineHeight
        Me.Jisuu.Visible = True
    End Sub

    ''' <summary>
    ''' Shows the existing cells at the given top and height without changing their text, giving an
    ''' empty row frame.
    ''' </summary>
    Public Sub Print(ByVal sngY As Single, ByVal sngH As Single)
        If Not Me.Dotoku Is Nothing Then
            Me.Dotoku.Top = sngY
            Me.Dotoku.Height = sngH
            Me.Dotoku.Visible = True
        End If
        Me.TangenNm.Top = sngY
        Me.TangenNm.Height = sngH
        Me.TangenNm.Visible = True
        If Not Me.Jisuu Is Nothing Then
            Me.Jisuu.Top = sngY
            Me.Jisuu.Height = sngH
            Me.Jisuu.Visible = True
        End If
    End Sub
End Class
