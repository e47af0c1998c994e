''' <summary>
''' 週案の全画面の基本形。初期設定の手順の絵 (pnlStep) を持つ。
''' </summary>
Public Class F_SyuuanMain
    Inherits ComControl.ComHimaFormB

    ''' <summary>この画面を開いたメニュー</summary>
    Public Property MenuNo As ComShare.CS.clsCst.メニューNO

    ''' <summary>画面の読み込み中 (コードからの選択変更のイベントを無視する)</summary>
    Protected _LoadFlag As Boolean = False

    ''' <summary>初期設定の何番目の手順かを示す絵</summary>
    Protected Friend WithEvents pnlStep As Panel

    Public Sub New()
        pnlStep = New Panel With {.Name = "pnlStep", .Location = New Point(420, 4), .Size = New Size(280, 50),
                                  .BackgroundImageLayout = ImageLayout.Zoom, .Visible = False}
        pnlTitle.Controls.Add(pnlStep)
        pnlStep.BringToFront()
    End Sub

End Class
