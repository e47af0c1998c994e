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

    ''' <summary>
    ''' 全校週案の初期設定の手順として開いたとき (F_TukiJisu の全校初期設定にそろえる): 見出しと手順の絵、
    ''' 閉じるボタンは「メニューに戻る」。「次へ」は prmNext が保存できたら OK、「前へ」は Retry (前の手順へ) で閉じる。
    ''' </summary>
    Protected Sub ShowSetupStep(ByVal prmStep As Image, ByVal prmBack As Boolean, ByVal prmNext As Func(Of Boolean))
        Me.Title = "全校週案の初期設定"
        pnlStep.BackgroundImage = prmStep
        pnlStep.Visible = True
        btnClose.ImageName = "メニューに戻る"
        Dim btnNext As New ComControl.ComHimaButton With {.Name = "btnNext", .ImageName = "B_orange_play", .Caption = "次へ", .ForeColor = Color.White,
                                                         .Location = New Point(910, 7), .Size = New Size(86, 34)}
        AddHandler btnNext.Click, Sub() If prmNext() Then Me.DialogResult = DialogResult.OK
        pnlBase.Controls.Add(btnNext)
        btnNext.BringToFront()
        If prmBack Then
            Dim btnBack As New ComControl.ComHimaButton With {.Name = "btnBack", .ImageName = "B_orange_play", .Caption = "前へ", .ForeColor = Color.White,
                                                             .Location = New Point(818, 7), .Size = New Size(86, 34)}
            AddHandler btnBack.Click, Sub() Me.DialogResult = DialogResult.Retry
            pnlBase.Controls.Add(btnBack)
            btnBack.BringToFront()
        End If
    End Sub

End Class
