<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_InsertTabgen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_InsertTabgen))
        Me.lblNotice = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbTangen = New ComControl.ComClassicComboBox()
        Me.cmbJisuu = New ComControl.ComClassicComboBox()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 160)
        Me.pnlBottom.Size = New System.Drawing.Size(367, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(50, 17)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(203, 17)
        '
        'lblNotice
        '
        Me.lblNotice.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNotice.Location = New System.Drawing.Point(57, 71)
        Me.lblNotice.Name = "lblNotice"
        Me.lblNotice.Size = New System.Drawing.Size(139, 20)
        Me.lblNotice.TabIndex = 2
        Me.lblNotice.Text = "追加する単元数："
        Me.lblNotice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(57, 110)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "１単元あたりの時数："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTangen
        '
        Me.cmbTangen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTangen.FirstBrank = False
        Me.cmbTangen.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTangen.FormattingEnabled = True
        Me.cmbTangen.IntegralHeight = False
        Me.cmbTangen.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cmbTangen.Location = New System.Drawing.Point(202, 66)
        Me.cmbTangen.Name = "cmbTangen"
        Me.cmbTangen.Size = New System.Drawing.Size(55, 28)
        Me.cmbTangen.TabIndex = 3
        Me.cmbTangen.Value = ""
        '
        'cmbJisuu
        '
        Me.cmbJisuu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJisuu.FirstBrank = False
        Me.cmbJisuu.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbJisuu.FormattingEnabled = True
        Me.cmbJisuu.IntegralHeight = False
        Me.cmbJisuu.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cmbJisuu.Location = New System.Drawing.Point(202, 107)
        Me.cmbJisuu.Name = "cmbJisuu"
        Me.cmbJisuu.Size = New System.Drawing.Size(55, 28)
        Me.cmbJisuu.TabIndex = 3
        Me.cmbJisuu.Value = ""
        '
        'F_InsertTabgen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(375, 227)
        Me.Controls.Add(Me.cmbJisuu)
        Me.Controls.Add(Me.cmbTangen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblNotice)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_InsertTabgen"
        Me.Text = "単元の追加"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.黄色
        Me.TitleString = "単元の追加"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.lblNotice, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.cmbTangen, 0)
        Me.Controls.SetChildIndex(Me.cmbJisuu, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNotice As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbTangen As ComControl.ComClassicComboBox
    Friend WithEvents cmbJisuu As ComControl.ComClassicComboBox
End Class
