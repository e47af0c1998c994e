<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_WeekPlan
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
        Me.lblNen = New System.Windows.Forms.Label()
        Me.cmbNen = New ComControl.ComHimaNenCombo()
        Me.lvwJikanwari = New System.Windows.Forms.ListView()
        Me.colNo = New System.Windows.Forms.ColumnHeader()
        Me.colName = New System.Windows.Forms.ColumnHeader()
        Me.colKikan = New System.Windows.Forms.ColumnHeader()
        Me.btnNew = New ComControl.ComButton()
        Me.btnEdit = New ComControl.ComButton()
        Me.btnCopy = New ComControl.ComButton()
        Me.btnDelete = New ComControl.ComButton()
        Me.btnName = New ComControl.ComButton()
        Me.pnlFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.lblNen)
        Me.pnlFill.Controls.Add(Me.cmbNen)
        Me.pnlFill.Controls.Add(Me.lvwJikanwari)
        Me.pnlFill.Controls.Add(Me.btnNew)
        Me.pnlFill.Controls.Add(Me.btnEdit)
        Me.pnlFill.Controls.Add(Me.btnCopy)
        Me.pnlFill.Controls.Add(Me.btnDelete)
        Me.pnlFill.Controls.Add(Me.btnName)
        '
        'lblNen
        '
        Me.lblNen.AutoSize = True
        Me.lblNen.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblNen.Location = New System.Drawing.Point(24, 22)
        Me.lblNen.Name = "lblNen"
        Me.lblNen.Text = "学年"
        '
        'cmbNen
        '
        Me.cmbNen.Font = New System.Drawing.Font("メイリオ", 10.0!)
        Me.cmbNen.Location = New System.Drawing.Point(80, 18)
        Me.cmbNen.Name = "cmbNen"
        Me.cmbNen.Size = New System.Drawing.Size(120, 28)
        Me.cmbNen.TabIndex = 0
        '
        'lvwJikanwari
        '
        Me.lvwJikanwari.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colNo, Me.colName, Me.colKikan})
        Me.lvwJikanwari.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.lvwJikanwari.FullRowSelect = True
        Me.lvwJikanwari.GridLines = True
        Me.lvwJikanwari.HideSelection = False
        Me.lvwJikanwari.Location = New System.Drawing.Point(24, 64)
        Me.lvwJikanwari.MultiSelect = False
        Me.lvwJikanwari.Name = "lvwJikanwari"
        Me.lvwJikanwari.Size = New System.Drawing.Size(680, 470)
        Me.lvwJikanwari.TabIndex = 1
        Me.lvwJikanwari.View = System.Windows.Forms.View.Details
        Me.colNo.Text = "番号"
        Me.colNo.Width = 70
        Me.colName.Text = "時間割の名称"
        Me.colName.Width = 340
        Me.colKikan.Text = "使用期間"
        Me.colKikan.Width = 250
        '
        'btnNew, btnEdit, btnCopy, btnDelete, btnName
        '
        Me.btnNew.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.btnEdit.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.btnCopy.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.btnDelete.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.btnName.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.btnNew.Location = New System.Drawing.Point(740, 64)
        Me.btnEdit.Location = New System.Drawing.Point(740, 120)
        Me.btnCopy.Location = New System.Drawing.Point(740, 176)
        Me.btnDelete.Location = New System.Drawing.Point(740, 232)
        Me.btnName.Location = New System.Drawing.Point(740, 304)
        Me.btnNew.Size = New System.Drawing.Size(200, 44)
        Me.btnEdit.Size = New System.Drawing.Size(200, 44)
        Me.btnCopy.Size = New System.Drawing.Size(200, 44)
        Me.btnDelete.Size = New System.Drawing.Size(200, 44)
        Me.btnName.Size = New System.Drawing.Size(200, 44)
        Me.btnNew.Name = "btnNew"
        Me.btnEdit.Name = "btnEdit"
        Me.btnCopy.Name = "btnCopy"
        Me.btnDelete.Name = "btnDelete"
        Me.btnName.Name = "btnName"
        Me.btnNew.TabIndex = 2
        Me.btnEdit.TabIndex = 3
        Me.btnCopy.TabIndex = 4
        Me.btnDelete.TabIndex = 5
        Me.btnName.TabIndex = 6
        Me.btnNew.Text = "新規作成"
        Me.btnEdit.Text = "編集"
        Me.btnCopy.Text = "コピーして作成"
        Me.btnDelete.Text = "削除"
        Me.btnName.Text = "名称の設定"
        '
        'F_WeekPlan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.園児情報
        Me.IsSubDialog = True
        Me.Name = "F_WeekPlan"
        Me.Title = "時間割の設定"
        Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.戻る
        Me.教科コンボ使用 = False
        Me.pnlFill.ResumeLayout(False)
        Me.pnlFill.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblNen As System.Windows.Forms.Label
    Friend WithEvents cmbNen As ComControl.ComHimaNenCombo
    Friend WithEvents lvwJikanwari As System.Windows.Forms.ListView
    Friend WithEvents colNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colKikan As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnNew As ComControl.ComButton
    Friend WithEvents btnEdit As ComControl.ComButton
    Friend WithEvents btnCopy As ComControl.ComButton
    Friend WithEvents btnDelete As ComControl.ComButton
    Friend WithEvents btnName As ComControl.ComButton
End Class
