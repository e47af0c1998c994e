''' <summary>
''' ImageName の画像を表示する絵。イメージ固定が False なら大きさに合わせて拡大縮小する。
''' </summary>
Public Class ComHimaPicture
    Inherits PictureBox

    Private _ImageName As String = String.Empty
    Public Property ImageName As String
        Get
            Return _ImageName
        End Get
        Set(value As String)
            _ImageName = value
            ' The image is fetched once, when the name is set, from the shared ComImage cache; an
            ' empty or unknown name sets Image to Nothing.
            Me.Image = ComImage.GetImage(value)
        End Set
    End Property

    Public Property FontSize As Single = 9.0!

    Public Property イメージ固定 As Boolean
        Get
            ' True means Normal, which draws the image at its natural size from the top-left
            ' corner; False means StretchImage.
            Return Me.SizeMode = PictureBoxSizeMode.Normal
        End Get
        Set(value As Boolean)
            Me.SizeMode = If(value, PictureBoxSizeMode.Normal, PictureBoxSizeMode.StretchImage)
        End Set
    End Property

    Public Sub New()
        ' Stretching is the default, so イメージ固定 starts as False.
        Me.SizeMode = PictureBoxSizeMode.StretchImage
    End Sub

End Class
