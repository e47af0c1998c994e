''' <summary>
''' Paints a tab control itself in one of seven colour themes. OnPaint fills the page area and each
''' tab header. A DrawItem handler paints a single tab with the same palette. Both methods map each
''' theme to the same RGB values, so a colour change must be made in both places. Changing
''' TitleBackColor repaints the control at once.
''' </summary>
Public Class HimaTab
    Inherits TabControl


    Public Enum タイトルカラー
        オレンジ = 0
        グリーン = 1
        グレー = 2
        ピンク = 3
        ブルー = 4
        イエロー = 5
        ブラウン = 6
    End Enum

    Private _TitleBackColor As タイトルカラー = タイトルカラー.オレンジ

    Public Sub New()
        MyBase.New()

        ' With UserPaint, the control does all its drawing through OnPaint instead of the system
        ' tab renderer.
        Me.SetStyle(ControlStyles.UserPaint, True)
    End Sub

    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        ' Covers everything below the tab strip, starting ItemSize.Height pixels from the top.
        Dim rect As New Rectangle(0, ItemSize.Height, Me.Width, Me.Height - ItemSize.Height)
        Dim rectLine3 As New SolidBrush(Color.FromArgb(245, 240, 230))
        Dim rectLine As Brush

        Select Case _TitleBackColor
            Case タイトルカラー.オレンジ
                rectLine = New SolidBrush(Color.FromArgb(245, 150, 0))
            Case タイトルカラー.グリーン
                rectLine = New SolidBrush(Color.FromArgb(65, 165, 130))
            Case タイトルカラー.グレー
                rectLine = New SolidBrush(Color.FromArgb(120, 120, 120))
            Case タイトルカラー.ピンク
                rectLine = New SolidBrush(Color.FromArgb(235, 105, 100))
            Case タイトルカラー.ブルー
                rectLine = New SolidBrush(Color.FromArgb(105, 170, 215))
            Case タイトルカラー.イエロー
                rectLine = New SolidBrush(Color.FromArgb(255, 240, 155))
            ' Covers ブラウン and any value outside the enum.
            Case Else
                rectLine = New SolidBrush(Color.FromArgb(110, 90, 70))
        End Select

        e.Graphics.FillRectangle(rectLine, rect)

        Dim X As Integer = 0
        Dim Y As Integer = 0
        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        ' Tab positions are computed here, not read from GetTabRect, so this assumes fixed-width
        ' tabs laid left to right in one row; with ItemSize 100 by 30, the third tab starts at X
        ' 200.
        For Each page As TabPage In MyBase.TabPages
            If page Is MyBase.SelectedTab Then

                ' Each header is 4 pixels narrower than its step, which leaves a gap before the
                ' next tab.
                Dim r_ As New Rectangle(X, 0, ItemSize.Width - 4, ItemSize.Height)
                e.Graphics.FillRectangle(rectLine, r_)

                ' The cream face is inset 4 pixels and runs 24 pixels past the strip into the page
                ' area, which joins the selected tab to the page; with ItemSize 100 by 30 at X 200
                ' it covers (204, 4, 88, 54).
                Dim r As New Rectangle(X + 4, 4, ItemSize.Width - 12, ItemSize.Height + 24)
                e.Graphics.FillRectangle(rectLine3, r)

                Dim pnt As Point = New Point(X + 4, 4)
                Dim rp As New Rectangle(pnt, New Size(ItemSize.Width - 12, ItemSize.Height))
                ' {CR} in a tab's text becomes a line break, which allows two-line captions.
                Dim caption As String = page.Text.Replace("{CR}", vbCrLf)
                ' The selected caption is drawn in the theme colour on the cream face, while other
                ' tabs use the page's ForeColor.
                e.Graphics.DrawString(caption, page.Font, rectLine, rp, sf)

            Else
                Dim r_ As New Rectangle(X, 0, ItemSize.Width - 4, ItemSize.Height)
                e.Graphics.FillRectangle(rectLine, r_)

                Dim pnt As Point = New Point(X + 4, 4)
                Dim rp As New Rectangle(pnt, New Size(ItemSize.Width - 12, ItemSize.Height))
                Dim caption As String = page.Text.Replace("{CR}", vbCrLf)
                Using foreBrush As New SolidBrush(page.ForeColor)
                    e.Graphics.DrawString(caption, page.Font, foreBrush, rp, sf)
                End Using
            End If
            X += ItemSize.Width
        Next
        sf.Dispose()
        rectLine.Dispose()
        rectLine3.Dispose()
    End Sub

    <System.ComponentModel.DefaultValue(GetType(タイトルカラー), "オレンジ")>
    Public Property TitleBackColor As タイトルカラー
        Get
            Return _TitleBackColor
        End Get
        Set(ByVal Value As タイトルカラー)
            _TitleBackColor = Value
            ' Refresh repaints at once instead of waiting for the next invalidation.
            Me.Refresh()
        End Set
    End Property



    Private Sub TabControl1_DrawItem(sender As Object, e As DrawItemEventArgs) Handles Me.DrawItem
        Dim tc As TabControl = CType(sender, TabControl)

        Dim txt As String = tc.TabPages(e.Index).Text
        Dim backb As Brush
        Dim foreb As Brush

        ' The selected tab gets the same cream face as in OnPaint and black text; other tabs get
        ' the theme colour.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            'アクティブなタブの場合
            foreb = Brushes.Black
            backb = New SolidBrush(Color.FromArgb(245, 240, 230))
        Else
            Dim backb_ As Brush

            Select Case _TitleBackColor
                Case タイトルカラー.オレンジ
                    backb_ = New SolidBrush(Color.FromArgb(245, 150, 0))
                Case タイトルカラー.グリーン
                    backb_ = New SolidBrush(Color.FromArgb(65, 165, 130))
                Case タイトルカラー.グレー
                    backb_ = New SolidBrush(Color.FromArgb(120, 120, 120))
                Case タイトルカラー.ピンク
                    backb_ = New SolidBrush(Color.FromArgb(235, 105, 100))
                Case タイトルカラー.ブルー
                    backb_ = New SolidBrush(Color.FromArgb(105, 170, 215))
                Case タイトルカラー.イエロー
                    backb_ = New SolidBrush(Color.FromArgb(255, 240, 155))
                Case Else
                    backb_ = New SolidBrush(Color.FromArgb(110, 90, 70))
            End Select

            'アクティブでないタブの場合
            foreb = Brushes.Black
            backb = backb_
        End If

        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        e.Graphics.FillRectangle(backb, e.Bounds)

        e.Graphics.DrawString(txt, e.Font, foreb, e.Bounds, sf)
        sf.Dispose()
        ' Only backb is disposed, because foreb is a shared system brush.
        backb.Dispose()

    End Sub
    
End Class
