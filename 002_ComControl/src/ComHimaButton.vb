''' <summary>
''' 画像のボタン。ImageName の画像を描き、Caption があれば重ねて (または下に) 書く。
''' クリック、Enter、スペースで Click を起こす。
''' </summary>
Public Class ComHimaButton
    Inherits UserControl

    ''' <summary>画面の設計で選ぶ移り方 (この部品では保持するだけ)</summary>
    Public Enum 遷移タイプ
        標準
        再問合せ
    End Enum
    Public Property MoveType As 遷移タイプ

    Public Enum CaptionPositionOption
        中央
        下
    End Enum

    Public Sub New()
        ' Double buffering keeps the image and caption from flickering as they redraw.
        ' ResizeRedraw repaints on every resize, so the stretched image follows the new size.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        Me.Cursor = Cursors.Hand
        ' The default size matches the 137 by 33 buttons laid out in ComHimaSubFormA.
        Me.Size = New Size(137, 33)
        Me.Font = New Font("メイリオ", 10.0!, FontStyle.Bold)
    End Sub

    Private _ImageName As String = String.Empty
    Public Property ImageName As String
        Get
            Return _ImageName
        End Get
        Set(value As String)
            _ImageName = value
            ' Invalidate makes the next OnPaint look up the image for the new name.
            Me.Invalidate()
        End Set
    End Property

    Private _Caption As String = String.Empty
    Public Property Caption As String
        Get
            Return _Caption
        End Get
        Set(value As String)
            _Caption = value
            Me.Invalidate()
        End Set
    End Property

    Public Property CaptionPosition As CaptionPositionOption = CaptionPositionOption.中央
    ''' <summary>Caption を下へずらす点数</summary>
    Public Property CaptionOffsetY As Integer = 0

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The image comes from the shared ComImage cache; an empty or unknown name gives Nothing,
        ' and a found image is stretched to the whole client area.
        Dim img As Image = ComImage.GetImage(_ImageName)
        If img IsNot Nothing Then e.Graphics.DrawImage(img, Me.ClientRectangle)
        ' 画像の無いボタンは、枠と画像の名前 (先頭の B_ を除く) を描く
        If img Is Nothing AndAlso String.IsNullOrEmpty(_Caption) AndAlso Not String.IsNullOrEmpty(_ImageName) Then
            ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
            ' For example, ImageName B_印刷 with no matching resource and no Caption draws 印刷
            ' centred inside a gray border.
            TextRenderer.DrawText(e.Graphics, System.Text.RegularExpressions.Regex.Replace(_ImageName, "^B_", ""), Me.Font, Me.ClientRectangle, Me.ForeColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End If
        ' Drawn after the image so the focus frame stays visible. OnGotFocus and OnLostFocus
        ' invalidate the button to add or remove it.
        If Me.Focused Then ControlPaint.DrawFocusRectangle(e.Graphics, Me.ClientRectangle)
        If Not String.IsNullOrEmpty(_Caption) Then
            ' 下 puts the caption along the bottom edge and any other position centres it
            ' vertically; it is always centred horizontally.
            Dim flags As TextFormatFlags = TextFormatFlags.HorizontalCenter Or
                If(CaptionPosition = CaptionPositionOption.下, TextFormatFlags.Bottom, TextFormatFlags.VerticalCenter)
            ' The rectangle keeps the full height but starts at CaptionOffsetY, so the text moves
            ' down by that many pixels. A disabled button draws it in GrayText.
            TextRenderer.DrawText(e.Graphics, _Caption, Me.Font, New Rectangle(0, CaptionOffsetY, Me.Width, Me.Height), If(Me.Enabled, Me.ForeColor, SystemColors.GrayText), flags)
        End If
    End Sub

    Protected Overrides Sub OnGotFocus(e As EventArgs)
        MyBase.OnGotFocus(e)
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnLostFocus(e As EventArgs)
        MyBase.OnLostFocus(e)
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        ' OnClick raises the Click event, so Enter and Space run the same handlers as a mouse
        ' click.
        If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Space Then Me.OnClick(EventArgs.Empty)
    End Sub

End Class
