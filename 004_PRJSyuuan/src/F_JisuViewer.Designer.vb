<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_JisuViewer
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Me.XlsExport1 = New GrapeCity.ActiveReports.Export.Excel.Section.XlsExport()
        Me.btnClose = New ComControl.ComButton()
        Me.rvwJisuu = New GrapeCity.ActiveReports.Viewer.Win.Viewer()
        Me.XlsCreator1 = New ComControl.ComExcel(Me.components)
        Me.SuspendLayout()
        '
        'XlsExport1
        '
        Me.XlsExport1.Pagination = True
        Me.XlsExport1.Tweak = 0
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.Location = New System.Drawing.Point(305, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(103, 22)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'rvwJisuu
        '
        Me.rvwJisuu.AllowSplitter = False
        Me.rvwJisuu.CurrentPage = 0
        Me.rvwJisuu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rvwJisuu.GalleyMode = False
        Me.rvwJisuu.Location = New System.Drawing.Point(0, 0)
        Me.rvwJisuu.Name = "rvwJisuu"
        Me.rvwJisuu.PreviewPages = 0
        Me.rvwJisuu.Sidebar.ParametersPanel.ContextMenu = Nothing
        Me.rvwJisuu.Sidebar.ParametersPanel.Width = 200
        Me.rvwJisuu.Sidebar.SearchPanel.ContextMenu = Nothing
        Me.rvwJisuu.Sidebar.SearchPanel.Width = 200
        Me.rvwJisuu.Sidebar.ThumbnailsPanel.ContextMenu = Nothing
        Me.rvwJisuu.Sidebar.ThumbnailsPanel.Width = 200
        Me.rvwJisuu.Sidebar.TocPanel.ContextMenu = Nothing
        Me.rvwJisuu.Sidebar.TocPanel.Width = 200
        Me.rvwJisuu.Sidebar.Width = 200
        Me.rvwJisuu.Size = New System.Drawing.Size(1012, 696)
        Me.rvwJisuu.TabIndex = 5
        '
        'XlsCreator1
        '
        Me.XlsCreator1.ChangeNameAddressMode = False
        Me.XlsCreator1.ChangeRefSheetAddressMode = False
        Me.XlsCreator1.DoubleMode = False
        Me.XlsCreator1.TemporaryPath = ""
        '
        'F_JisuViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 696)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.rvwJisuu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_JisuViewer"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "標準時数の設定"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XlsExport1 As GrapeCity.ActiveReports.Export.Excel.Section.XlsExport
    Friend WithEvents btnClose As ComControl.ComButton
    Friend WithEvents rvwJisuu As GrapeCity.ActiveReports.Viewer.Win.Viewer
    Friend WithEvents XlsCreator1 As ComControl.ComExcel
End Class
