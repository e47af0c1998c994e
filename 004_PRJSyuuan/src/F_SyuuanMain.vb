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

    ''' <summary>週案の作成の右の操作盤 (pnlFill の右端)、学級・学期のコンボ、取り消しの盤、テンキーのボタン</summary>
    Protected Friend WithEvents pnlRight As Panel
    Protected Friend WithEvents cmbClass As ComControl.ComHimaClassCombo
    Protected Friend WithEvents cmbGaki As ComControl.ComHimaGakiCombo
    Protected Friend WithEvents pnlUndoRedo As Panel
    Protected Friend WithEvents btnTenkey As ComControl.ComHimaButton

    ''' <summary>学期コンボ種類 が 年間 の画面は、開くときに学期 (今日の週の学期) と先生の学級を選んでおく</summary>
    Public Property 学級コンボ種類 As ComControl.ComHimaFormB.学級種類
    Public Property UNDOREDO使用 As Boolean
    Public Property UseMaximumButton As Boolean

    Public Sub New()
        ' pnlRight is only placed (into pnlFill) in OnLoad for the annual term kind; otherwise it
        ' has no parent.
        pnlRight = New Panel With {.Name = "pnlRight", .Dock = DockStyle.Right, .Size = New Size(212, 560)}
        cmbGaki = New ComControl.ComHimaGakiCombo With {.Name = "cmbGaki", .Location = New Point(32, 7), .Size = New Size(160, 28), .Visible = False}
        ' Put on pnlBase and brought to the front so other controls of that panel do not cover it.
        pnlBase.Controls.Add(cmbGaki)
        cmbGaki.BringToFront()
        cmbClass = New ComControl.ComHimaClassCombo With {.Name = "cmbClass", .Location = New Point(300, 15), .Size = New Size(160, 28), .Visible = False}
        pnlUndoRedo = New Panel With {.Name = "pnlUndoRedo", .Size = New Size(190, 36), .Visible = False}
        btnTenkey = New ComControl.ComHimaButton With {.Name = "btnTenkey", .Visible = False}
        ' These start hidden on the form itself; screens that use them show them.
        Me.Controls.AddRange({cmbClass, pnlUndoRedo, btnTenkey})
        pnlStep = New Panel With {.Name = "pnlStep", .Location = New Point(420, 4), .Size = New Size(280, 50),
                                  .BackgroundImageLayout = ImageLayout.Zoom, .Visible = False}
        ' pnlStep sits in the title panel, hidden until ShowSetupStep.
        pnlTitle.Controls.Add(pnlStep)
        pnlStep.BringToFront()
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        ' Read at load, so UseMaximumButton must be set before the form is shown.
        Me.MaximizeBox = UseMaximumButton
        If 学期コンボ種類 = ComControl.ComHimaFormB.学期種類.年間 Then
            pnlFill.Controls.Add(pnlRight)
            cmbClass.BringToFront()
            cmbGaki.Initialize(ComDB.DBGlobal.G_TC, False, False, False, False, C_TCN.L_TC_PERIOD)
            Dim today As String = Date.Today.ToString("yyyyMMdd")
            ' The week holding today, by string comparison of yyyyMMdd dates; Find takes the first
            ' match.
            Dim week As ComTeacher.TC_PERIOD_WEEK = C_TCN.L_TC_PERIOD_WEEK.LIST.Find(Function(w) w.WeekF <= today AndAlso today <= w.WeekT)
            ' When today falls in no period week, term 1 is selected.
            cmbGaki.SelectedValue = If(week Is Nothing, 1, week.Gaki)
            ' The class combo is set up after the term is chosen; it is given cmbSubject and
            ' 学級コンボ種類.
            cmbClass.Initialize(ComDB.DBGlobal.G_TC, False, cmbSubject, 学級コンボ種類, ComDB.DBGlobal.G_DB)
        End If
        ' Base load runs last, after the combos are filled.
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>取り消しの履歴を消す (この画面の基本形は履歴を持たないので、消すものは無い)</summary>
    Protected Sub AllClearUndoRedo()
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
        ' Next runs prmNext (the save); only a True result sets OK, which closes a modal form, so
        ' a failed save keeps the step open.
        AddHandler btnNext.Click, Sub() If prmNext() Then Me.DialogResult = DialogResult.OK
        pnlBase.Controls.Add(btnNext)
        btnNext.BringToFront()
        If prmBack Then
            Dim btnBack As New ComControl.ComHimaButton With {.Name = "btnBack", .ImageName = "B_orange_play", .Caption = "前へ", .ForeColor = Color.White,
                                                             .Location = New Point(818, 7), .Size = New Size(86, 34)}
            ' Retry closes the modal form so the caller can reopen the previous step.
            AddHandler btnBack.Click, Sub() Me.DialogResult = DialogResult.Retry
            pnlBase.Controls.Add(btnBack)
            btnBack.BringToFront()
        End If
    End Sub

End Class
