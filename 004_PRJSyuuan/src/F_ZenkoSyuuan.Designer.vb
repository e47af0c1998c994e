<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ZenkoSyuuan
    Inherits ComControl.ComHimaFormB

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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlMain = New ComControl.ComHimaSubPanel()
        Me.lblJikanwari = New System.Windows.Forms.Label()
        Me.btnJisuu = New ComControl.ComButton()
        Me.btnJikanwari = New ComControl.ComButton()
        Me.btnGaki = New ComControl.ComButton()
        Me.pnlFill.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        CType(Me.picSubject6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.ImageName = "メニューに戻る"
        Me.btnClose.Location = New System.Drawing.Point(989, 12)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(854, 12)
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.pnlMain)
        Me.pnlFill.Size = New System.Drawing.Size(1092, 560)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(32, 7)
        '
        'pnlBase
        '
        Me.pnlBase.MinimumSize = New System.Drawing.Size(1118, 620)
        Me.pnlBase.Size = New System.Drawing.Size(1118, 620)
        '
        'picSubject7
        '
        Me.picSubject7.Size = New System.Drawing.Size(1052, 47)
        '
        'picSubject8
        '
        Me.picSubject8.Location = New System.Drawing.Point(1085, 573)
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(1002, 7)
        '
        'picSubject9
        '
        Me.picSubject9.Size = New System.Drawing.Size(1052, 526)
        '
        'picSubject2
        '
        Me.picSubject2.Size = New System.Drawing.Size(1052, 47)
        '
        'picSubject3
        '
        Me.picSubject3.Location = New System.Drawing.Point(1085, 0)
        '
        'picSubject5
        '
        Me.picSubject5.Location = New System.Drawing.Point(1085, 47)
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.White
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain.Controls.Add(Me.lblJikanwari)
        Me.pnlMain.Controls.Add(Me.btnJisuu)
        Me.pnlMain.Controls.Add(Me.btnJikanwari)
        Me.pnlMain.Controls.Add(Me.btnGaki)
        Me.pnlMain.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlMain.Location = New System.Drawing.Point(122, 48)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlMain.Size = New System.Drawing.Size(841, 270)
        Me.pnlMain.TabIndex = 1
        '
        'lblJikanwari
        '
        Me.lblJikanwari.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.lblJikanwari.Location = New System.Drawing.Point(383, 105)
        Me.lblJikanwari.Name = "lblJikanwari"
        Me.lblJikanwari.Size = New System.Drawing.Size(443, 55)
        Me.lblJikanwari.TabIndex = 2
        Me.lblJikanwari.Text = "４年生、５年生の時間割が設定されていません。"
        '
        'btnJisuu
        '
        Me.btnJisuu.BackColor = System.Drawing.SystemColors.Control
        Me.btnJisuu.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnJisuu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnJisuu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJisuu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnJisuu.Location = New System.Drawing.Point(32, 183)
        Me.btnJisuu.Name = "btnJisuu"
        Me.btnJisuu.Size = New System.Drawing.Size(345, 52)
        Me.btnJisuu.TabIndex = 2
        Me.btnJisuu.Text = "標準時数の設定"
        Me.btnJisuu.UseVisualStyleBackColor = False
        '
        'btnJikanwari
        '
        Me.btnJikanwari.BackColor = System.Drawing.SystemColors.Control
        Me.btnJikanwari.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnJikanwari.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnJikanwari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJikanwari.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnJikanwari.Location = New System.Drawing.Point(32, 107)
        Me.btnJikanwari.Name = "btnJikanwari"
        Me.btnJikanwari.Size = New System.Drawing.Size(345, 52)
        Me.btnJikanwari.TabIndex = 1
        Me.btnJikanwari.Text = "時間割の設定"
        Me.btnJikanwari.UseVisualStyleBackColor = False
        '
        'btnGaki
        '
        Me.btnGaki.BackColor = System.Drawing.SystemColors.Control
        Me.btnGaki.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnGaki.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnGaki.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGaki.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnGaki.Location = New System.Drawing.Point(32, 31)
        Me.btnGaki.Name = "btnGaki"
        Me.btnGaki.Size = New System.Drawing.Size(345, 52)
        Me.btnGaki.TabIndex = 0
        Me.btnGaki.Text = "学期・教科書の設定"
        Me.btnGaki.UseVisualStyleBackColor = False
        '
        'F_ZenkoSyuuan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.EXCELボタン = False
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.園児情報
        Me.IsSubDialog = True
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "F_ZenkoSyuuan"
        Me.Title = "全校週案の設定"
        Me.全面使用 = True
        Me.印刷ボタン = ComControl.ComHimaFormB.印刷種類.非表示
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.なし
        Me.学級コンボ使用 = False
        Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.戻る_メニューに戻る
        Me.教科コンボ使用 = False
        Me.教科フレーム = ComControl.ComHimaFormB.教科フレーム種類.使用
        Me.pnlFill.ResumeLayout(False)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.picSubject6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    '***************変数追加****************
    Friend WithEvents pnlMain As ComControl.ComHimaSubPanel
    Friend WithEvents btnJisuu As ComControl.ComButton
    Friend WithEvents btnJikanwari As ComControl.ComButton
    Friend WithEvents btnGaki As ComControl.ComButton
    Friend WithEvents lblJikanwari As System.Windows.Forms.Label
    '**************************************

End Class
