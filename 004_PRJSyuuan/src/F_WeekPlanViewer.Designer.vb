<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_WeekPlanViewer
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
        Me.components = New System.ComponentModel.Container()
        Me.XlsExport1 = New GrapeCity.ActiveReports.Export.Excel.Section.XlsExport()
        Me.btnClose = New ComControl.ComButton()
        Me.rvwJikanwari = New GrapeCity.ActiveReports.Viewer.Win.Viewer()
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
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'rvwJikanwari
        '
        Me.rvwJikanwari.AllowSplitter = False
        Me.rvwJikanwari.CurrentPage = 0
        Me.rvwJikanwari.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rvwJikanwari.GalleyMode = False
        Me.rvwJikanwari.Location = New System.Drawing.Point(0, 0)
        Me.rvwJikanwari.Name = "rvwJikanwari"
        Me.rvwJikanwari.PreviewPages = 0
        '
        '
        '
        Me.rvwJikanwari.Sidebar.ParametersPanel.ContextMenu = Nothing
        Me.rvwJikanwari.Sidebar.ParametersPanel.Width = 200
        '
        '
        '
        Me.rvwJikanwari.Sidebar.SearchPanel.ContextMenu = Nothing
        Me.rvwJikanwari.Sidebar.SearchPanel.Width = 200
        '
        '
        '
        Me.rvwJikanwari.Sidebar.ThumbnailsPanel.ContextMenu = Nothing
        Me.rvwJikanwari.Sidebar.ThumbnailsPanel.Width = 200
        '
        '
        '
        Me.rvwJikanwari.Sidebar.TocPanel.ContextMenu = Nothing
        Me.rvwJikanwari.Sidebar.TocPanel.Width = 200
        Me.rvwJikanwari.Sidebar.Width = 200
        Me.rvwJikanwari.Size = New System.Drawing.Size(1012, 696)
        Me.rvwJikanwari.TabIndex = 3
        '
        'XlsCreator1
        '
        Me.XlsCreator1.ChangeNameAddressMode = False
        Me.XlsCreator1.ChangeRefSheetAddressMode = False
        Me.XlsCreator1.DoubleMode = False
        Me.XlsCreator1.TemporaryPath = ""
        '
        'F_WeekPlanViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 696)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.rvwJikanwari)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_WeekPlanViewer"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "時間割の登録"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents XlsExport1 As GrapeCity.ActiveReports.Export.Excel.Section.XlsExport
    Friend WithEvents btnClose As ComControl.ComButton
    Friend WithEvents rvwJikanwari As GrapeCity.ActiveReports.Viewer.Win.Viewer
    Friend WithEvents XlsCreator1 As ComControl.ComExcel

End Class
