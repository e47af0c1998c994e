''' <summary>
''' 子画面の基本形。上部のタイトル帯 (アイコンとタイトル文字) を持つ。
''' </summary>
Public Class ComHimaSubForm
    Inherits Form

    Public Enum タイトルカラー
        [Default]
        Gray
        緑
        渋紙色
        黄色
        朱色
    End Enum

    Protected Friend WithEvents pnlTitle As Panel
    Protected Friend WithEvents picIcon As PictureBox
    Protected Friend WithEvents lblTitle As Label

    Public Sub New()
        pnlTitle = New Panel With {.Dock = DockStyle.Top, .Height = 34, .BackColor = Color.FromArgb(255, 153, 51)}
        picIcon = New PictureBox With {.Location = New Point(6, 5), .Size = New Size(24, 24), .SizeMode = PictureBoxSizeMode.Zoom}
        lblTitle = New Label With {.Location = New Point(36, 0), .AutoSize = False, .Height = 34, .Width = 600,
                                   .TextAlign = ContentAlignment.MiddleLeft, .ForeColor = Color.White,
                                   .Font = New Font("メイリオ", 12.0!, FontStyle.Bold)}
        pnlTitle.Controls.Add(picIcon)
        pnlTitle.Controls.Add(lblTitle)
        Me.Controls.Add(pnlTitle)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.BackColor = Color.FromArgb(245, 240, 230)
    End Sub

    ''' <summary>タイトル帯の文字</summary>
    Public Property TitleString As String
        Get
            Return lblTitle.Text
        End Get
        Set(value As String)
            lblTitle.Text = value
        End Set
    End Property

    Private _IconImage As String = String.Empty
    ''' <summary>タイトル帯のアイコンの画像名</summary>
    Public Property IconImage As String
        Get
            Return _IconImage
        End Get
        Set(value As String)
            _IconImage = value
            picIcon.Image = ComImage.GetImage(value)
        End Set
    End Property

    Private _TitleBackColor As タイトルカラー = タイトルカラー.Default
    Public Property TitleBackColor As タイトルカラー
        Get
            Return _TitleBackColor
        End Get
        Set(value As タイトルカラー)
            _TitleBackColor = value
            Select Case value
                Case タイトルカラー.Gray : pnlTitle.BackColor = Color.DimGray
                Case タイトルカラー.緑 : pnlTitle.BackColor = Color.FromArgb(76, 153, 76)
                Case タイトルカラー.渋紙色 : pnlTitle.BackColor = Color.FromArgb(148, 98, 58)
                Case タイトルカラー.黄色 : pnlTitle.BackColor = Color.FromArgb(230, 180, 0)
                Case タイトルカラー.朱色 : pnlTitle.BackColor = Color.FromArgb(235, 97, 1)
                Case Else : pnlTitle.BackColor = Color.FromArgb(255, 153, 51)
            End Select
        End Set
    End Property

End Class
