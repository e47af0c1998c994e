''' <summary>
''' 全画面の基本形。上部のタイトル帯にアイコンとタイトルを出す。
''' </summary>
Public Class ComHimaForm
    Inherits Form

    Public Enum タイトルアイコン
        なし
        園児情報
        周案
    End Enum

    Protected Friend WithEvents pnlTitle As Panel
    Protected Friend WithEvents picIcon As PictureBox
    Protected Friend WithEvents lblTitle As Label

    Public Sub New()
        ' Orange band docked to the top, 58 pixels tall. The 40-pixel icon at y 9 is centred in
        ' it, since (58 - 40) / 2 = 9.
        pnlTitle = New Panel With {.Dock = DockStyle.Top, .Height = 58, .BackColor = Color.FromArgb(255, 153, 51)}
        picIcon = New PictureBox With {.Location = New Point(12, 9), .Size = New Size(40, 40), .SizeMode = PictureBoxSizeMode.Zoom}
        ' The label spans the band's height and starts to the right of the icon (12 + 40 + 8 =
        ' 60).
        lblTitle = New Label With {.Location = New Point(60, 0), .AutoSize = False, .Size = New Size(640, 58),
                                   .TextAlign = ContentAlignment.MiddleLeft, .ForeColor = Color.White,
                                   .Font = New Font("メイリオ", 16.0!, FontStyle.Bold)}
        pnlTitle.Controls.Add(picIcon)
        pnlTitle.Controls.Add(lblTitle)
        Me.Controls.Add(pnlTitle)
        Me.BackColor = Color.FromArgb(245, 240, 230)
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

    Private _Title As String = String.Empty
    Private _SubTitle As String = String.Empty
    ''' <summary>画面のタイトル</summary>
    Public Property Title As String
        Get
            Return _Title
        End Get
        Set(value As String)
            _Title = value
            ' The label and the window caption both always show Title followed directly by
            ' SubTitle.
            lblTitle.Text = _Title & _SubTitle
            Me.Text = lblTitle.Text
        End Set
    End Property

    ''' <summary>タイトルの後ろに続ける文字</summary>
    Public Property SubTitle As String
        Get
            Return _SubTitle
        End Get
        Set(value As String)
            _SubTitle = value
            ' Re-running the Title setter rebuilds the joined text. For example, Title 週案 with
            ' SubTitle （3年） shows 週案（3年）.
            Me.Title = _Title
        End Set
    End Property

    Private _IconImage As タイトルアイコン = タイトルアイコン.なし
    Public Property IconImage As タイトルアイコン
        Get
            Return _IconImage
        End Get
        Set(value As タイトルアイコン)
            _IconImage = value
            ' The resource name is built from the enum name, so 周案 looks up アイコン_周案; a name with
            ' no resource leaves the icon empty.
            picIcon.Image = ComImage.GetImage("アイコン_" & value.ToString())
        End Set
    End Property

End Class
