<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SyuuanViewer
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XlsExport1 = New GrapeCity.ActiveReports.Export.Excel.Section.XlsExport()
        Me.btnClose = New ComControl.ComButton()
        Me.rvwSyuuan = New GrapeCity.ActiveReports.Viewer.Win.Viewer()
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
        Me.btnClose.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.Location = New System.Drawing.Point(305, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(103, 22)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'rvwSyuuan
        '
        Me.rvwSyuuan.AllowSplitter = False
        Me.rvwSyuuan.CurrentPage = 0
        Me.rvwSyuuan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rvwSyuuan.GalleyMode = False
        Me.rvwSyuuan.Location = New System.Drawing.Point(0, 0)
        Me.rvwSyuuan.Name = "rvwSyuuan"
        Me.rvwSyuuan.PreviewPages = 0
        Me.rvwSyuuan.Sidebar.ParametersPanel.ContextMenu = Nothing
        Me.rvwSyuuan.Sidebar.ParametersPanel.Width = 200
        Me.rvwSyuuan.Sidebar.SearchPanel.ContextMenu = Nothing
        Me.rvwSyuuan.Sidebar.SearchPanel.Width = 200
        Me.rvwSyuuan.Sidebar.ThumbnailsPanel.ContextMenu = Nothing
        Me.rvwSyuuan.Sidebar.ThumbnailsPanel.Width = 200
        Me.rvwSyuuan.Sidebar.TocPanel.ContextMenu = Nothing
        Me.rvwSyuuan.Sidebar.TocPanel.Width = 200
        Me.rvwSyuuan.Sidebar.Width = 200
        Me.rvwSyuuan.Size = New System.Drawing.Size(1012, 696)
        Me.rvwSyuuan.TabIndex = 3
        '
        'F_SyuuanViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 696)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.rvwSyuuan)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_SyuuanViewer"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "週案の作成"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XlsExport1 As GrapeCity.ActiveReports.Export.Excel.Section.XlsExport
    Friend WithEvents btnClose As ComControl.ComButton
    Friend WithEvents rvwSyuuan As GrapeCity.ActiveReports.Viewer.Win.Viewer
End Class
