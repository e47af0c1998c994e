<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Gakki
    Inherits F_SyuuanMain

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlGaki = New ComControl.ComHimaSubPanel()
        Me.rdbGaki3 = New ComControl.ComRadioButton()
        Me.rdbGaki2 = New ComControl.ComRadioButton()
        Me.lblGaki1 = New System.Windows.Forms.Label()
        Me.lblGaki2 = New System.Windows.Forms.Label()
        Me.lblGaki3 = New System.Windows.Forms.Label()
        Me.dtpFrom1 = New System.Windows.Forms.DateTimePicker()
        Me.dtpFrom2 = New System.Windows.Forms.DateTimePicker()
        Me.dtpFrom3 = New System.Windows.Forms.DateTimePicker()
        Me.dtpTo1 = New System.Windows.Forms.DateTimePicker()
        Me.dtpTo2 = New System.Windows.Forms.DateTimePicker()
        Me.dtpTo3 = New System.Windows.Forms.DateTimePicker()
        Me.lblWeeks = New System.Windows.Forms.Label()
        Me.pnlKyokasho = New ComControl.ComHimaSubPanel()
        Me.cmbNen = New ComControl.ComHimaNenCombo()
        Me.pnlFill.SuspendLayout()
        Me.pnlGaki.SuspendLayout()
        Me.pnlKyokasho.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.pnlGaki)
        Me.pnlFill.Controls.Add(Me.pnlKyokasho)
        '
        'pnlGaki
        '
        Me.pnlGaki.BackColor = System.Drawing.Color.White
        Me.pnlGaki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGaki.Controls.Add(Me.rdbGaki3)
        Me.pnlGaki.Controls.Add(Me.rdbGaki2)
        Me.pnlGaki.Controls.Add(Me.lblGaki1)
        Me.pnlGaki.Controls.Add(Me.lblGaki2)
        Me.pnlGaki.Controls.Add(Me.lblGaki3)
        Me.pnlGaki.Controls.Add(Me.dtpFrom1)
        Me.pnlGaki.Controls.Add(Me.dtpFrom2)
        Me.pnlGaki.Controls.Add(Me.dtpFrom3)
        Me.pnlGaki.Controls.Add(Me.dtpTo1)
        Me.pnlGaki.Controls.Add(Me.dtpTo2)
        Me.pnlGaki.Controls.Add(Me.dtpTo3)
        Me.pnlGaki.Controls.Add(Me.lblWeeks)
        Me.pnlGaki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlGaki.Location = New System.Drawing.Point(20, 20)
        Me.pnlGaki.Name = "pnlGaki"
        Me.pnlGaki.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlGaki.Size = New System.Drawing.Size(480, 290)
        Me.pnlGaki.TabIndex = 0
        Me.pnlGaki.Title = "学期"
        '
        'rdbGaki3
        '
        Me.rdbGaki3.AutoSize = True
        Me.rdbGaki3.Checked = True
        Me.rdbGaki3.Font = New System.Drawing.Font("メイリオ", 10.0!)
        Me.rdbGaki3.Location = New System.Drawing.Point(24, 50)
        Me.rdbGaki3.Name = "rdbGaki3"
        Me.rdbGaki3.TabIndex = 0
        Me.rdbGaki3.TabStop = True
        Me.rdbGaki3.Text = "3学期制"
        '
        'rdbGaki2
        '
        Me.rdbGaki2.AutoSize = True
        Me.rdbGaki2.Font = New System.Drawing.Font("メイリオ", 10.0!)
        Me.rdbGaki2.Location = New System.Drawing.Point(170, 50)
        Me.rdbGaki2.Name = "rdbGaki2"
        Me.rdbGaki2.TabIndex = 1
        Me.rdbGaki2.Text = "2学期制 (前期・後期)"
        '
        'lblGaki1, dtpFrom1, dtpTo1 (2, 3 も同じ並び)
        '
        Me.lblGaki1.Location = New System.Drawing.Point(24, 102)
        Me.lblGaki2.Location = New System.Drawing.Point(24, 146)
        Me.lblGaki3.Location = New System.Drawing.Point(24, 190)
        Me.lblGaki1.Size = New System.Drawing.Size(70, 24)
        Me.lblGaki2.Size = New System.Drawing.Size(70, 24)
        Me.lblGaki3.Size = New System.Drawing.Size(70, 24)
        Me.dtpFrom1.Location = New System.Drawing.Point(100, 98)
        Me.dtpFrom2.Location = New System.Drawing.Point(100, 142)
        Me.dtpFrom3.Location = New System.Drawing.Point(100, 186)
        Me.dtpTo1.Location = New System.Drawing.Point(280, 98)
        Me.dtpTo2.Location = New System.Drawing.Point(280, 142)
        Me.dtpTo3.Location = New System.Drawing.Point(280, 186)
        Me.lblGaki1.Name = "lblGaki1"
        Me.lblGaki2.Name = "lblGaki2"
        Me.lblGaki3.Name = "lblGaki3"
        Me.dtpFrom1.Name = "dtpFrom1"
        Me.dtpFrom2.Name = "dtpFrom2"
        Me.dtpFrom3.Name = "dtpFrom3"
        Me.dtpTo1.Name = "dtpTo1"
        Me.dtpTo2.Name = "dtpTo2"
        Me.dtpTo3.Name = "dtpTo3"
        Me.dtpFrom1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFrom1.CustomFormat = "yyyy/MM/dd"
        Me.dtpFrom1.Size = New System.Drawing.Size(150, 28)
        Me.dtpFrom2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFrom2.CustomFormat = "yyyy/MM/dd"
        Me.dtpFrom2.Size = New System.Drawing.Size(150, 28)
        Me.dtpFrom3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFrom3.CustomFormat = "yyyy/MM/dd"
        Me.dtpFrom3.Size = New System.Drawing.Size(150, 28)
        Me.dtpTo1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTo1.CustomFormat = "yyyy/MM/dd"
        Me.dtpTo1.Size = New System.Drawing.Size(150, 28)
        Me.dtpTo2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTo2.CustomFormat = "yyyy/MM/dd"
        Me.dtpTo2.Size = New System.Drawing.Size(150, 28)
        Me.dtpTo3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTo3.CustomFormat = "yyyy/MM/dd"
        Me.dtpTo3.Size = New System.Drawing.Size(150, 28)
        Me.dtpFrom1.TabIndex = 2
        Me.dtpTo1.TabIndex = 3
        Me.dtpFrom2.TabIndex = 4
        Me.dtpTo2.TabIndex = 5
        Me.dtpFrom3.TabIndex = 6
        Me.dtpTo3.TabIndex = 7
        '
        'lblWeeks
        '
        Me.lblWeeks.Font = New System.Drawing.Font("メイリオ", 10.0!)
        Me.lblWeeks.Location = New System.Drawing.Point(24, 236)
        Me.lblWeeks.Name = "lblWeeks"
        Me.lblWeeks.Size = New System.Drawing.Size(440, 24)
        '
        'pnlKyokasho
        '
        Me.pnlKyokasho.BackColor = System.Drawing.Color.White
        Me.pnlKyokasho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlKyokasho.Controls.Add(Me.cmbNen)
        Me.pnlKyokasho.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlKyokasho.Location = New System.Drawing.Point(520, 20)
        Me.pnlKyokasho.Name = "pnlKyokasho"
        Me.pnlKyokasho.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlKyokasho.Size = New System.Drawing.Size(540, 520)
        Me.pnlKyokasho.TabIndex = 1
        Me.pnlKyokasho.Title = "教科書 (準拠)"
        '
        'cmbNen
        '
        Me.cmbNen.Font = New System.Drawing.Font("メイリオ", 10.0!)
        Me.cmbNen.Location = New System.Drawing.Point(24, 46)
        Me.cmbNen.Name = "cmbNen"
        Me.cmbNen.Size = New System.Drawing.Size(120, 28)
        Me.cmbNen.TabIndex = 0
        '
        'F_Gakki
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.EXCELボタン = False
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.園児情報
        Me.IsSubDialog = True
        Me.Name = "F_Gakki"
        Me.Title = "学期・教科書の設定"
        Me.印刷ボタン = ComControl.ComHimaFormB.印刷種類.非表示
        Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.戻る
        Me.教科コンボ使用 = False
        Me.pnlFill.ResumeLayout(False)
        Me.pnlGaki.ResumeLayout(False)
        Me.pnlGaki.PerformLayout()
        Me.pnlKyokasho.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlGaki As ComControl.ComHimaSubPanel
    Friend WithEvents rdbGaki3 As ComControl.ComRadioButton
    Friend WithEvents rdbGaki2 As ComControl.ComRadioButton
    Friend WithEvents lblGaki1 As System.Windows.Forms.Label
    Friend WithEvents lblGaki2 As System.Windows.Forms.Label
    Friend WithEvents lblGaki3 As System.Windows.Forms.Label
    Friend WithEvents dtpFrom1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFrom2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFrom3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTo1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTo2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTo3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblWeeks As System.Windows.Forms.Label
    Friend WithEvents pnlKyokasho As ComControl.ComHimaSubPanel
    Friend WithEvents cmbNen As ComControl.ComHimaNenCombo
End Class
