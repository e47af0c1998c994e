<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AutoInsert
    Inherits ComControl.ComHimaSubFormA

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AutoInsert))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdbMode1 = New ComControl.ComRadioButton()
        Me.rdbMode2 = New ComControl.ComRadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 247)
        Me.pnlBottom.Size = New System.Drawing.Size(433, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(84, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(237, 16)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(33, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(335, 50)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "教科書・時間割の設定をもとに、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "週案に単元とめあてを自動挿入しますか？"
        '
        'rdbMode1
        '
        Me.rdbMode1.AutoSize = True
        Me.rdbMode1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbMode1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.rdbMode1.Location = New System.Drawing.Point(60, 184)
        Me.rdbMode1.Name = "rdbMode1"
        Me.rdbMode1.Size = New System.Drawing.Size(163, 27)
        Me.rdbMode1.TabIndex = 2
        Me.rdbMode1.Text = "単元のみを自動挿入"
        Me.rdbMode1.UseVisualStyleBackColor = True
        '
        'rdbMode2
        '
        Me.rdbMode2.AutoSize = True
        Me.rdbMode2.Checked = True
        Me.rdbMode2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbMode2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.rdbMode2.Location = New System.Drawing.Point(60, 148)
        Me.rdbMode2.Name = "rdbMode2"
        Me.rdbMode2.Size = New System.Drawing.Size(193, 27)
        Me.rdbMode2.TabIndex = 2
        Me.rdbMode2.TabStop = True
        Me.rdbMode2.Text = "単元とめあてを自動挿入"
        Me.rdbMode2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(32, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(139, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "※帯時間は対象外です"
        '
        'F_AutoInsert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(441, 314)
        Me.Controls.Add(Me.rdbMode2)
        Me.Controls.Add(Me.rdbMode1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_AutoInsert"
        Me.Text = "単元・めあての自動挿入"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.渋紙色
        Me.TitleString = "単元・めあての自動挿入"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.rdbMode1, 0)
        Me.Controls.SetChildIndex(Me.rdbMode2, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rdbMode1 As ComControl.ComRadioButton
    Friend WithEvents rdbMode2 As ComControl.ComRadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
