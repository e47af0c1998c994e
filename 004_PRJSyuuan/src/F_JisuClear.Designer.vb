<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_JisuClear
    Inherits ComControl.ComHimaSubForm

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
        Me.Gakki2Box = New System.Windows.Forms.GroupBox
        Me.Gakki2_all = New ComControl.ComRadioButton
        Me.Gakki2_2 = New ComControl.ComRadioButton
        Me.Gakki2_1 = New ComControl.ComRadioButton
        Me.Gakki3box = New System.Windows.Forms.GroupBox
        Me.Gakki3_all = New ComControl.ComRadioButton
        Me.Gakki3_3 = New ComControl.ComRadioButton
        Me.Gakki3_2 = New ComControl.ComRadioButton
        Me.Gakki3_1 = New ComControl.ComRadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rdoMonthClear = New ComControl.ComRadioButton
        Me.rdoGakkiClear = New ComControl.ComRadioButton
        Me.btnCancel = New ComControl.ComHimaButton
        Me.btnOk = New ComControl.ComHimaButton
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.Gakki2Box.SuspendLayout()
        Me.Gakki3box.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'Gakki2Box
        '
        Me.Gakki2Box.Controls.Add(Me.Gakki2_all)
        Me.Gakki2Box.Controls.Add(Me.Gakki2_2)
        Me.Gakki2Box.Controls.Add(Me.Gakki2_1)
        Me.Gakki2Box.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Gakki2Box.Location = New System.Drawing.Point(34, 41)
        Me.Gakki2Box.Name = "Gakki2Box"
        Me.Gakki2Box.Size = New System.Drawing.Size(216, 196)
        Me.Gakki2Box.TabIndex = 31
        Me.Gakki2Box.TabStop = False
        Me.Gakki2Box.Text = "学期"
        '
        'Gakki2_all
        '
        Me.Gakki2_all.AutoSize = True
        Me.Gakki2_all.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Gakki2_all.ForeColor = System.Drawing.Color.Navy
        Me.Gakki2_all.Location = New System.Drawing.Point(64, 152)
        Me.Gakki2_all.Name = "Gakki2_all"
        Me.Gakki2_all.Size = New System.Drawing.Size(74, 20)
        Me.Gakki2_all.TabIndex = 38
        Me.Gakki2_all.TabStop = True
        Me.Gakki2_all.Text = "全学期"
        Me.Gakki2_all.UseVisualStyleBackColor = True
        '
        'Gakki2_2
        '
        Me.Gakki2_2.AutoSize = True
        Me.Gakki2_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Gakki2_2.ForeColor = System.Drawing.Color.Navy
        Me.Gakki2_2.Location = New System.Drawing.Point(64, 86)
        Me.Gakki2_2.Name = "Gakki2_2"
        Me.Gakki2_2.Size = New System.Drawing.Size(58, 20)
        Me.Gakki2_2.TabIndex = 37
        Me.Gakki2_2.TabStop = True
        Me.Gakki2_2.Text = "後期"
        Me.Gakki2_2.UseVisualStyleBackColor = True
        '
        'Gakki2_1
        '
        Me.Gakki2_1.AutoSize = True
        Me.Gakki2_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Gakki2_1.ForeColor = System.Drawing.Color.Navy
        Me.Gakki2_1.Location = New System.Drawing.Point(64, 20)
        Me.Gakki2_1.Name = "Gakki2_1"
        Me.Gakki2_1.Size = New System.Drawing.Size(58, 20)
        Me.Gakki2_1.TabIndex = 37
        Me.Gakki2_1.TabStop = True
        Me.Gakki2_1.Text = "前期"
        Me.Gakki2_1.UseVisualStyleBackColor = True
        '
        'Gakki3box
        '
        Me.Gakki3box.Controls.Add(Me.Gakki3_all)
        Me.Gakki3box.Controls.Add(Me.Gakki3_3)
        Me.Gakki3box.Controls.Add(Me.Gakki3_2)
        Me.Gakki3box.Controls.Add(Me.Gakki3_1)
        Me.Gakki3box.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Gakki3box.Location = New System.Drawing.Point(34, 41)
        Me.Gakki3box.Name = "Gakki3box"
        Me.Gakki3box.Size = New System.Drawing.Size(216, 196)
        Me.Gakki3box.TabIndex = 32
        Me.Gakki3box.TabStop = False
        Me.Gakki3box.Text = "学期"
        '
        'Gakki3_all
        '
        Me.Gakki3_all.AutoSize = True
        Me.Gakki3_all.ForeColor = System.Drawing.Color.Navy
        Me.Gakki3_all.Location = New System.Drawing.Point(64, 153)
        Me.Gakki3_all.Name = "Gakki3_all"
        Me.Gakki3_all.Size = New System.Drawing.Size(74, 20)
        Me.Gakki3_all.TabIndex = 36
        Me.Gakki3_all.TabStop = True
        Me.Gakki3_all.Text = "全学期"
        Me.Gakki3_all.UseVisualStyleBackColor = True
        '
        'Gakki3_3
        '
        Me.Gakki3_3.AutoSize = True
        Me.Gakki3_3.ForeColor = System.Drawing.Color.Navy
        Me.Gakki3_3.Location = New System.Drawing.Point(64, 108)
        Me.Gakki3_3.Name = "Gakki3_3"
        Me.Gakki3_3.Size = New System.Drawing.Size(74, 20)
        Me.Gakki3_3.TabIndex = 35
        Me.Gakki3_3.TabStop = True
        Me.Gakki3_3.Text = "３学期"
        Me.Gakki3_3.UseVisualStyleBackColor = True
        '
        'Gakki3_2
        '
        Me.Gakki3_2.AutoSize = True
        Me.Gakki3_2.ForeColor = System.Drawing.Color.Navy
        Me.Gakki3_2.Location = New System.Drawing.Point(64, 64)
        Me.Gakki3_2.Name = "Gakki3_2"
        Me.Gakki3_2.Size = New System.Drawing.Size(74, 20)
        Me.Gakki3_2.TabIndex = 34
        Me.Gakki3_2.TabStop = True
        Me.Gakki3_2.Text = "２学期"
        Me.Gakki3_2.UseVisualStyleBackColor = True
        '
        'Gakki3_1
        '
        Me.Gakki3_1.AutoSize = True
        Me.Gakki3_1.ForeColor = System.Drawing.Color.Navy
        Me.Gakki3_1.Location = New System.Drawing.Point(64, 20)
        Me.Gakki3_1.Name = "Gakki3_1"
        Me.Gakki3_1.Size = New System.Drawing.Size(74, 20)
        Me.Gakki3_1.TabIndex = 33
        Me.Gakki3_1.TabStop = True
        Me.Gakki3_1.Text = "１学期"
        Me.Gakki3_1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Panel1.Controls.Add(Me.rdoMonthClear)
        Me.Panel1.Controls.Add(Me.rdoGakkiClear)
        Me.Panel1.Controls.Add(Me.Gakki2Box)
        Me.Panel1.Controls.Add(Me.Gakki3box)
        Me.Panel1.Location = New System.Drawing.Point(4, 38)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(288, 296)
        Me.Panel1.TabIndex = 33
        '
        'rdoMonthClear
        '
        Me.rdoMonthClear.AutoSize = True
        Me.rdoMonthClear.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoMonthClear.Location = New System.Drawing.Point(15, 257)
        Me.rdoMonthClear.Name = "rdoMonthClear"
        Me.rdoMonthClear.Size = New System.Drawing.Size(218, 20)
        Me.rdoMonthClear.TabIndex = 113
        Me.rdoMonthClear.TabStop = True
        Me.rdoMonthClear.Text = "月の標準時数をクリアする"
        Me.rdoMonthClear.UseVisualStyleBackColor = True
        '
        'rdoGakkiClear
        '
        Me.rdoGakkiClear.AutoSize = True
        Me.rdoGakkiClear.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoGakkiClear.Location = New System.Drawing.Point(15, 14)
        Me.rdoGakkiClear.Name = "rdoGakkiClear"
        Me.rdoGakkiClear.Size = New System.Drawing.Size(234, 20)
        Me.rdoGakkiClear.TabIndex = 112
        Me.rdoGakkiClear.TabStop = True
        Me.rdoGakkiClear.Text = "学期の標準時数をクリアする"
        Me.rdoGakkiClear.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.ImageName = "ポップアップキャンセル"
        Me.btnCancel.Location = New System.Drawing.Point(156, 11)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(20, 25, 20, 25)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(113, 33)
        Me.btnCancel.TabIndex = 389
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnOk.BackColor = System.Drawing.Color.Transparent
        Me.btnOk.ImageName = "ポップアップOK"
        Me.btnOk.Location = New System.Drawing.Point(20, 11)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(11, 12, 11, 12)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(113, 33)
        Me.btnOk.TabIndex = 388
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Controls.Add(Me.btnOk)
        Me.pnlBottom.Location = New System.Drawing.Point(4, 333)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(289, 53)
        Me.pnlBottom.TabIndex = 390
        '
        'F_JisuClear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(297, 390)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlBottom)
        Me.Name = "F_JisuClear"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "標準時数のクリア"
        Me.TitleString = "標準時数のクリア"
        Me.Gakki2Box.ResumeLayout(False)
        Me.Gakki2Box.PerformLayout()
        Me.Gakki3box.ResumeLayout(False)
        Me.Gakki3box.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Gakki2Box As System.Windows.Forms.GroupBox
    Friend WithEvents Gakki2_all As ComControl.ComRadioButton
    Friend WithEvents Gakki2_2 As ComControl.ComRadioButton
    Friend WithEvents Gakki2_1 As ComControl.ComRadioButton
    Friend WithEvents Gakki3box As System.Windows.Forms.GroupBox
    Friend WithEvents Gakki3_all As ComControl.ComRadioButton
    Friend WithEvents Gakki3_3 As ComControl.ComRadioButton
    Friend WithEvents Gakki3_2 As ComControl.ComRadioButton
    Friend WithEvents Gakki3_1 As ComControl.ComRadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As ComControl.ComHimaButton
    Friend WithEvents btnOk As ComControl.ComHimaButton
    Friend WithEvents rdoMonthClear As ComControl.ComRadioButton
    Friend WithEvents rdoGakkiClear As ComControl.ComRadioButton
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
End Class
