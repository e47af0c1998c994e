<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComPrintSettei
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
        Me.components = New System.ComponentModel.Container()
        Dim Spin2 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComPrintSettei))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rdbBairitsu2 = New System.Windows.Forms.RadioButton()
        Me.rdbBairitsu1 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.numScale = New ComControl.ComNumber()
        Me.cmbPaperSize = New ComControl.ComClassicComboBox()
        Me.pnlPrintInfo = New System.Windows.Forms.Panel()
        Me.pnlBottom.SuspendLayout()
        CType(Me.numScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPrintInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 184)
        Me.pnlBottom.Size = New System.Drawing.Size(362, 63)
        Me.pnlBottom.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(48, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(201, 16)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(48, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 15)
        Me.Label4.TabIndex = 152
        Me.Label4.Text = "用紙サイズ"
        '
        'rdbBairitsu2
        '
        Me.rdbBairitsu2.AutoSize = True
        Me.rdbBairitsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbBairitsu2.Location = New System.Drawing.Point(51, 97)
        Me.rdbBairitsu2.Name = "rdbBairitsu2"
        Me.rdbBairitsu2.Size = New System.Drawing.Size(153, 19)
        Me.rdbBairitsu2.TabIndex = 3
        Me.rdbBairitsu2.Text = "１ページに収める"
        Me.rdbBairitsu2.UseVisualStyleBackColor = True
        '
        'rdbBairitsu1
        '
        Me.rdbBairitsu1.AutoSize = True
        Me.rdbBairitsu1.Checked = True
        Me.rdbBairitsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbBairitsu1.Location = New System.Drawing.Point(51, 61)
        Me.rdbBairitsu1.Name = "rdbBairitsu1"
        Me.rdbBairitsu1.Size = New System.Drawing.Size(137, 19)
        Me.rdbBairitsu1.TabIndex = 1
        Me.rdbBairitsu1.TabStop = True
        Me.rdbBairitsu1.Text = "倍率を指定する"
        Me.rdbBairitsu1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(293, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 165
        Me.Label1.Text = "％"
        '
        'numScale
        '
        Me.numScale.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.numScale.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0", "", "", "-", "", "", "")
        Me.numScale.DropDown = New GrapeCity.Win.Input.Interop.DropDown(CType(0, GrapeCity.Win.Input.Interop.ButtonPosition), False, CType(0, GrapeCity.Win.Input.Interop.Visibility))
        Me.numScale.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numScale.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0", "", "", "-", "", "", "")
        Me.numScale.Location = New System.Drawing.Point(222, 58)
        Me.numScale.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numScale.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numScale.Name = "numScale"
        Me.numScale.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numScale.Size = New System.Drawing.Size(63, 28)
        Spin2.Visible = GrapeCity.Win.Input.Interop.Visibility.Show
        Spin2.Wrap = False
        Me.numScale.Spin = Spin2
        Me.numScale.TabIndex = 2
        Me.numScale.TagSave = False
        Me.numScale.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.numScale.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.numScale.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numScale.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Unsigned
        '
        'cmbPaperSize
        '
        Me.cmbPaperSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaperSize.FirstBrank = False
        Me.cmbPaperSize.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPaperSize.IntegralHeight = False
        Me.cmbPaperSize.Location = New System.Drawing.Point(155, 19)
        Me.cmbPaperSize.Name = "cmbPaperSize"
        Me.cmbPaperSize.Size = New System.Drawing.Size(149, 23)
        Me.cmbPaperSize.TabIndex = 0
        Me.cmbPaperSize.Value = ""
        '
        'pnlPrintInfo
        '
        Me.pnlPrintInfo.Controls.Add(Me.cmbPaperSize)
        Me.pnlPrintInfo.Controls.Add(Me.Label4)
        Me.pnlPrintInfo.Controls.Add(Me.numScale)
        Me.pnlPrintInfo.Controls.Add(Me.Label1)
        Me.pnlPrintInfo.Controls.Add(Me.rdbBairitsu1)
        Me.pnlPrintInfo.Controls.Add(Me.rdbBairitsu2)
        Me.pnlPrintInfo.Location = New System.Drawing.Point(4, 38)
        Me.pnlPrintInfo.Name = "pnlPrintInfo"
        Me.pnlPrintInfo.Size = New System.Drawing.Size(362, 138)
        Me.pnlPrintInfo.TabIndex = 168
        '
        'ComPrintSettei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(370, 251)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlPrintInfo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IconImage = "アイコン_印刷"
        Me.Name = "ComPrintSettei"
        Me.Text = "用紙サイズの指定"
        Me.TitleString = "用紙サイズの指定"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlPrintInfo, 0)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.numScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPrintInfo.ResumeLayout(False)
        Me.pnlPrintInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Protected WithEvents Label4 As System.Windows.Forms.Label
    Protected WithEvents rdbBairitsu2 As System.Windows.Forms.RadioButton
    Protected WithEvents rdbBairitsu1 As System.Windows.Forms.RadioButton
    Protected WithEvents Label1 As System.Windows.Forms.Label
    Protected WithEvents cmbPaperSize As ComControl.ComClassicComboBox
    Protected WithEvents numScale As ComControl.ComNumber
    Protected WithEvents pnlPrintInfo As System.Windows.Forms.Panel
End Class
