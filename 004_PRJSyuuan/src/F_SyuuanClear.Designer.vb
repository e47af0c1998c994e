<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SyuuanClear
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SyuuanClear))
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkNiti = New ComControl.ComCheckBox()
        Me.chkDo = New ComControl.ComCheckBox()
        Me.chkKin = New ComControl.ComCheckBox()
        Me.chkMoku = New ComControl.ComCheckBox()
        Me.chkSui = New ComControl.ComCheckBox()
        Me.chkKa = New ComControl.ComCheckBox()
        Me.chkGetu = New ComControl.ComCheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlBottom.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 138)
        Me.pnlBottom.Size = New System.Drawing.Size(549, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(142, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(295, 16)
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl1.Location = New System.Drawing.Point(11, 75)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(276, 13)
        Me.lbl1.TabIndex = 378
        Me.lbl1.Text = "※チェックを入れた曜日の週案の内容をクリアします。"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkNiti)
        Me.GroupBox1.Controls.Add(Me.chkDo)
        Me.GroupBox1.Controls.Add(Me.chkKin)
        Me.GroupBox1.Controls.Add(Me.chkMoku)
        Me.GroupBox1.Controls.Add(Me.chkSui)
        Me.GroupBox1.Controls.Add(Me.chkKa)
        Me.GroupBox1.Controls.Add(Me.chkGetu)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(14, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(521, 62)
        Me.GroupBox1.TabIndex = 377
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "曜日"
        '
        'chkNiti
        '
        Me.chkNiti.AutoSize = True
        Me.chkNiti.Checked = True
        Me.chkNiti.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNiti.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNiti.Location = New System.Drawing.Point(460, 27)
        Me.chkNiti.Name = "chkNiti"
        Me.chkNiti.Size = New System.Drawing.Size(42, 19)
        Me.chkNiti.TabIndex = 6
        Me.chkNiti.Text = "日"
        Me.chkNiti.UseVisualStyleBackColor = True
        '
        'chkDo
        '
        Me.chkDo.AutoSize = True
        Me.chkDo.Checked = True
        Me.chkDo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDo.Location = New System.Drawing.Point(386, 27)
        Me.chkDo.Name = "chkDo"
        Me.chkDo.Size = New System.Drawing.Size(42, 19)
        Me.chkDo.TabIndex = 5
        Me.chkDo.Text = "土"
        Me.chkDo.UseVisualStyleBackColor = True
        '
        'chkKin
        '
        Me.chkKin.AutoSize = True
        Me.chkKin.Checked = True
        Me.chkKin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKin.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKin.Location = New System.Drawing.Point(313, 27)
        Me.chkKin.Name = "chkKin"
        Me.chkKin.Size = New System.Drawing.Size(42, 19)
        Me.chkKin.TabIndex = 4
        Me.chkKin.Text = "金"
        Me.chkKin.UseVisualStyleBackColor = True
        '
        'chkMoku
        '
        Me.chkMoku.AutoSize = True
        Me.chkMoku.Checked = True
        Me.chkMoku.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMoku.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkMoku.Location = New System.Drawing.Point(239, 27)
        Me.chkMoku.Name = "chkMoku"
        Me.chkMoku.Size = New System.Drawing.Size(42, 19)
        Me.chkMoku.TabIndex = 3
        Me.chkMoku.Text = "木"
        Me.chkMoku.UseVisualStyleBackColor = True
        '
        'chkSui
        '
        Me.chkSui.AutoSize = True
        Me.chkSui.Checked = True
        Me.chkSui.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSui.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSui.Location = New System.Drawing.Point(166, 27)
        Me.chkSui.Name = "chkSui"
        Me.chkSui.Size = New System.Drawing.Size(42, 19)
        Me.chkSui.TabIndex = 2
        Me.chkSui.Text = "水"
        Me.chkSui.UseVisualStyleBackColor = True
        '
        'chkKa
        '
        Me.chkKa.AutoSize = True
        Me.chkKa.Checked = True
        Me.chkKa.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKa.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKa.Location = New System.Drawing.Point(92, 27)
        Me.chkKa.Name = "chkKa"
        Me.chkKa.Size = New System.Drawing.Size(42, 19)
        Me.chkKa.TabIndex = 1
        Me.chkKa.Text = "火"
        Me.chkKa.UseVisualStyleBackColor = True
        '
        'chkGetu
        '
        Me.chkGetu.AutoSize = True
        Me.chkGetu.Checked = True
        Me.chkGetu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGetu.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGetu.Location = New System.Drawing.Point(19, 27)
        Me.chkGetu.Name = "chkGetu"
        Me.chkGetu.Size = New System.Drawing.Size(42, 19)
        Me.chkGetu.TabIndex = 0
        Me.chkGetu.Text = "月"
        Me.chkGetu.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.lbl1)
        Me.Panel1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1.Location = New System.Drawing.Point(4, 38)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(549, 99)
        Me.Panel1.TabIndex = 379
        '
        'F_SyuuanClear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(557, 205)
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_SyuuanClear"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "週案のクリア"
        Me.TitleString = "週案のクリア"
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkNiti As ComControl.ComCheckBox
    Friend WithEvents chkDo As ComControl.ComCheckBox
    Friend WithEvents chkKin As ComControl.ComCheckBox
    Friend WithEvents chkMoku As ComControl.ComCheckBox
    Friend WithEvents chkSui As ComControl.ComCheckBox
    Friend WithEvents chkKa As ComControl.ComCheckBox
    Friend WithEvents chkGetu As ComControl.ComCheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
