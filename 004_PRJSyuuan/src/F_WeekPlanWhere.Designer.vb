<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_WeekPlanWhere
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_WeekPlanWhere))
        Me.rdbJikanwari1 = New ComControl.ComRadioButton()
        Me.grpVisible = New System.Windows.Forms.GroupBox()
        Me.chkObi = New ComControl.ComCheckBox()
        Me.chkAsa = New ComControl.ComCheckBox()
        Me.grpTaisho = New System.Windows.Forms.GroupBox()
        Me.rdbJikanwari3 = New ComControl.ComRadioButton()
        Me.rdbJikanwari2 = New ComControl.ComRadioButton()
        Me.grpJisuu = New System.Windows.Forms.GroupBox()
        Me.rdbAll2 = New ComControl.ComRadioButton()
        Me.rdbAll1 = New ComControl.ComRadioButton()
        Me.pnlBottom.SuspendLayout()
        Me.grpVisible.SuspendLayout()
        Me.grpTaisho.SuspendLayout()
        Me.grpJisuu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 302)
        Me.pnlBottom.Size = New System.Drawing.Size(310, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(32, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(165, 16)
        '
        'rdbJikanwari1
        '
        Me.rdbJikanwari1.AutoSize = True
        Me.rdbJikanwari1.Checked = True
        Me.rdbJikanwari1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdbJikanwari1.ForeColor = System.Drawing.Color.Black
        Me.rdbJikanwari1.Location = New System.Drawing.Point(26, 31)
        Me.rdbJikanwari1.Name = "rdbJikanwari1"
        Me.rdbJikanwari1.Size = New System.Drawing.Size(160, 19)
        Me.rdbJikanwari1.TabIndex = 0
        Me.rdbJikanwari1.TabStop = True
        Me.rdbJikanwari1.Text = "表示中の時間割のみ"
        Me.rdbJikanwari1.UseVisualStyleBackColor = True
        '
        'grpVisible
        '
        Me.grpVisible.Controls.Add(Me.chkObi)
        Me.grpVisible.Controls.Add(Me.chkAsa)
        Me.grpVisible.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpVisible.Location = New System.Drawing.Point(27, 54)
        Me.grpVisible.Name = "grpVisible"
        Me.grpVisible.Size = New System.Drawing.Size(261, 84)
        Me.grpVisible.TabIndex = 2708
        Me.grpVisible.TabStop = False
        Me.grpVisible.Text = "表示／非表示"
        '
        'chkObi
        '
        Me.chkObi.AutoSize = True
        Me.chkObi.Checked = True
        Me.chkObi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkObi.Location = New System.Drawing.Point(23, 54)
        Me.chkObi.Name = "chkObi"
        Me.chkObi.Size = New System.Drawing.Size(122, 19)
        Me.chkObi.TabIndex = 0
        Me.chkObi.Text = "帯時間①～⑦"
        Me.chkObi.UseVisualStyleBackColor = True
        '
        'chkAsa
        '
        Me.chkAsa.AutoSize = True
        Me.chkAsa.Checked = True
        Me.chkAsa.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAsa.Location = New System.Drawing.Point(23, 26)
        Me.chkAsa.Name = "chkAsa"
        Me.chkAsa.Size = New System.Drawing.Size(74, 19)
        Me.chkAsa.TabIndex = 0
        Me.chkAsa.Text = "朝学習"
        Me.chkAsa.UseVisualStyleBackColor = True
        '
        'grpTaisho
        '
        Me.grpTaisho.Controls.Add(Me.rdbJikanwari3)
        Me.grpTaisho.Controls.Add(Me.rdbJikanwari2)
        Me.grpTaisho.Controls.Add(Me.rdbJikanwari1)
        Me.grpTaisho.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpTaisho.Location = New System.Drawing.Point(27, 161)
        Me.grpTaisho.Name = "grpTaisho"
        Me.grpTaisho.Size = New System.Drawing.Size(261, 123)
        Me.grpTaisho.TabIndex = 2708
        Me.grpTaisho.TabStop = False
        Me.grpTaisho.Text = "印刷対象"
        '
        'rdbJikanwari3
        '
        Me.rdbJikanwari3.AutoSize = True
        Me.rdbJikanwari3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdbJikanwari3.ForeColor = System.Drawing.Color.Black
        Me.rdbJikanwari3.Location = New System.Drawing.Point(26, 86)
        Me.rdbJikanwari3.Name = "rdbJikanwari3"
        Me.rdbJikanwari3.Size = New System.Drawing.Size(145, 19)
        Me.rdbJikanwari3.TabIndex = 0
        Me.rdbJikanwari3.Text = "全学年の全時間割"
        Me.rdbJikanwari3.UseVisualStyleBackColor = True
        '
        'rdbJikanwari2
        '
        Me.rdbJikanwari2.AutoSize = True
        Me.rdbJikanwari2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdbJikanwari2.ForeColor = System.Drawing.Color.Black
        Me.rdbJikanwari2.Location = New System.Drawing.Point(26, 59)
        Me.rdbJikanwari2.Name = "rdbJikanwari2"
        Me.rdbJikanwari2.Size = New System.Drawing.Size(175, 19)
        Me.rdbJikanwari2.TabIndex = 0
        Me.rdbJikanwari2.Text = "現在の学年の全時間割"
        Me.rdbJikanwari2.UseVisualStyleBackColor = True
        '
        'grpJisuu
        '
        Me.grpJisuu.Controls.Add(Me.rdbAll2)
        Me.grpJisuu.Controls.Add(Me.rdbAll1)
        Me.grpJisuu.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpJisuu.Location = New System.Drawing.Point(26, 147)
        Me.grpJisuu.Name = "grpJisuu"
        Me.grpJisuu.Size = New System.Drawing.Size(261, 94)
        Me.grpJisuu.TabIndex = 2708
        Me.grpJisuu.TabStop = False
        Me.grpJisuu.Text = "印刷対象"
        Me.grpJisuu.Visible = False
        '
        'rdbAll2
        '
        Me.rdbAll2.AutoSize = True
        Me.rdbAll2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdbAll2.ForeColor = System.Drawing.Color.Black
        Me.rdbAll2.Location = New System.Drawing.Point(26, 61)
        Me.rdbAll2.Name = "rdbAll2"
        Me.rdbAll2.Size = New System.Drawing.Size(70, 19)
        Me.rdbAll2.TabIndex = 0
        Me.rdbAll2.Text = "全学年"
        Me.rdbAll2.UseVisualStyleBackColor = True
        '
        'rdbAll1
        '
        Me.rdbAll1.AutoSize = True
        Me.rdbAll1.Checked = True
        Me.rdbAll1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdbAll1.ForeColor = System.Drawing.Color.Black
        Me.rdbAll1.Location = New System.Drawing.Point(26, 31)
        Me.rdbAll1.Name = "rdbAll1"
        Me.rdbAll1.Size = New System.Drawing.Size(130, 19)
        Me.rdbAll1.TabIndex = 0
        Me.rdbAll1.TabStop = True
        Me.rdbAll1.Text = "現在の学年のみ"
        Me.rdbAll1.UseVisualStyleBackColor = True
        '
        'F_WeekPlanWhere
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(318, 369)
        Me.Controls.Add(Me.grpJisuu)
        Me.Controls.Add(Me.grpTaisho)
        Me.Controls.Add(Me.grpVisible)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_WeekPlanWhere"
        Me.Text = "出力の指定"
        Me.TitleString = "出力の指定"
        Me.ボタン間隔 = 20
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.grpVisible, 0)
        Me.Controls.SetChildIndex(Me.grpTaisho, 0)
        Me.Controls.SetChildIndex(Me.grpJisuu, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.grpVisible.ResumeLayout(False)
        Me.grpVisible.PerformLayout()
        Me.grpTaisho.ResumeLayout(False)
        Me.grpTaisho.PerformLayout()
        Me.grpJisuu.ResumeLayout(False)
        Me.grpJisuu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rdbJikanwari1 As ComControl.ComRadioButton
    Friend WithEvents grpVisible As System.Windows.Forms.GroupBox
    Friend WithEvents chkObi As ComControl.ComCheckBox
    Friend WithEvents chkAsa As ComControl.ComCheckBox
    Friend WithEvents grpTaisho As System.Windows.Forms.GroupBox
    Friend WithEvents rdbJikanwari3 As ComControl.ComRadioButton
    Friend WithEvents rdbJikanwari2 As ComControl.ComRadioButton
    Friend WithEvents grpJisuu As System.Windows.Forms.GroupBox
    Friend WithEvents rdbAll2 As ComControl.ComRadioButton
    Friend WithEvents rdbAll1 As ComControl.ComRadioButton
End Class
