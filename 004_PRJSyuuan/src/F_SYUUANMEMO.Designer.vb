<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SyuuanMemo
    Inherits ComControl.ComHimaSubFormA

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SyuuanMemo))
        Me.lblJissi = New System.Windows.Forms.Label
        Me.lblYotei = New System.Windows.Forms.Label
        Me.LblMemo = New System.Windows.Forms.Label
        Me.txtMemoYotei = New ComControl.ComEdit
        Me.txtMemoJisseki = New ComControl.ComEdit
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pnlBottom.SuspendLayout()
        CType(Me.txtMemoYotei, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemoJisseki, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 310)
        Me.pnlBottom.Size = New System.Drawing.Size(672, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(203, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(356, 16)
        '
        'lblJissi
        '
        Me.lblJissi.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblJissi.Location = New System.Drawing.Point(460, 38)
        Me.lblJissi.Name = "lblJissi"
        Me.lblJissi.Size = New System.Drawing.Size(83, 16)
        Me.lblJissi.TabIndex = 12
        Me.lblJissi.Text = "実施"
        Me.lblJissi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblYotei
        '
        Me.lblYotei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYotei.Location = New System.Drawing.Point(131, 38)
        Me.lblYotei.Name = "lblYotei"
        Me.lblYotei.Size = New System.Drawing.Size(83, 16)
        Me.lblYotei.TabIndex = 11
        Me.lblYotei.Text = "予定"
        Me.lblYotei.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMemo
        '
        Me.LblMemo.AutoSize = True
        Me.LblMemo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMemo.Location = New System.Drawing.Point(13, 11)
        Me.LblMemo.Name = "LblMemo"
        Me.LblMemo.Size = New System.Drawing.Size(39, 15)
        Me.LblMemo.TabIndex = 13
        Me.LblMemo.Text = "＜＞"
        '
        'txtMemoYotei
        '
        Me.txtMemoYotei.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtMemoYotei.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.txtMemoYotei.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMemoYotei.DisabledForeColor = System.Drawing.Color.Black
        Me.txtMemoYotei.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtMemoYotei.EnableFromLastWeek = True
        Me.txtMemoYotei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMemoYotei.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Black)
        Me.txtMemoYotei.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtMemoYotei.Location = New System.Drawing.Point(21, 57)
        Me.txtMemoYotei.MaxLength = 2000
        Me.txtMemoYotei.Multiline = True
        Me.txtMemoYotei.Name = "txtMemoYotei"
        Me.txtMemoYotei.NoChangeBackColor = False
        Me.txtMemoYotei.ScrollBarControl = False
        Me.txtMemoYotei.ScrollBarMode = GrapeCity.Win.Input.Interop.ScrollBarMode.Automatic
        Me.txtMemoYotei.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMemoYotei.ShowContextMenu = False
        Me.txtMemoYotei.Size = New System.Drawing.Size(301, 202)
        Me.txtMemoYotei.TabIndex = 16
        Me.txtMemoYotei.TagSave = False
        Me.txtMemoYotei.TextMargins = New GrapeCity.Win.Input.Interop.Margins(1, 0, 1, 1)
        Me.txtMemoYotei.WordWrapEx = True
        Me.txtMemoYotei.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtMemoJisseki
        '
        Me.txtMemoJisseki.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtMemoJisseki.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.txtMemoJisseki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMemoJisseki.DisabledForeColor = System.Drawing.Color.Black
        Me.txtMemoJisseki.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtMemoJisseki.EnableFromLastWeek = True
        Me.txtMemoJisseki.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMemoJisseki.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Black)
        Me.txtMemoJisseki.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtMemoJisseki.Location = New System.Drawing.Point(350, 57)
        Me.txtMemoJisseki.MaxLength = 2000
        Me.txtMemoJisseki.Multiline = True
        Me.txtMemoJisseki.Name = "txtMemoJisseki"
        Me.txtMemoJisseki.NoChangeBackColor = False
        Me.txtMemoJisseki.ScrollBarControl = False
        Me.txtMemoJisseki.ScrollBarMode = GrapeCity.Win.Input.Interop.ScrollBarMode.Automatic
        Me.txtMemoJisseki.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMemoJisseki.ShowContextMenu = False
        Me.txtMemoJisseki.Size = New System.Drawing.Size(301, 202)
        Me.txtMemoJisseki.TabIndex = 17
        Me.txtMemoJisseki.TagSave = False
        Me.txtMemoJisseki.TextMargins = New GrapeCity.Win.Input.Interop.Margins(1, 0, 1, 1)
        Me.txtMemoJisseki.WordWrapEx = True
        Me.txtMemoJisseki.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LblMemo)
        Me.Panel1.Controls.Add(Me.lblYotei)
        Me.Panel1.Controls.Add(Me.lblJissi)
        Me.Panel1.Controls.Add(Me.txtMemoYotei)
        Me.Panel1.Controls.Add(Me.txtMemoJisseki)
        Me.Panel1.Location = New System.Drawing.Point(4, 38)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(672, 270)
        Me.Panel1.TabIndex = 394
        '
        'F_SyuuanMemo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 377)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_SyuuanMemo"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "メモ"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.緑
        Me.TitleString = "メモ"
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.txtMemoYotei, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemoJisseki, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblJissi As System.Windows.Forms.Label
    Friend WithEvents lblYotei As System.Windows.Forms.Label
    Friend WithEvents LblMemo As System.Windows.Forms.Label
    Friend WithEvents txtMemoYotei As ComControl.ComEdit
    Friend WithEvents txtMemoJisseki As ComControl.ComEdit
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
