Imports GrapeCity.ActiveReports

Namespace Global.ComReport

    '*****************************************************************************
    '*  機能：帳票プレビュー画面
    '*  備考：Report に DataSource を設定してから ShowDialog する。
    '*        表示時に Report.Run() し、印刷は抑止して pdf 出力のみ許可する。
    '*****************************************************************************
    Public Class ComViewer
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Docked to fill the form, so it resizes with the window.
        ''' </summary>
        Private WithEvents rvwReport As New GrapeCity.ActiveReports.Viewer.Win.Viewer With {.Dock = DockStyle.Fill}

#Region "プロパティ"

        '画面タイトル
        Public Property Title As String = String.Empty

        '表示する帳票
        Public Property Report As SectionReport = Nothing

#End Region

        Public Sub New()
            Me.Controls.Add(rvwReport)
            ' ClientSize is the restored size; the form opens maximized, centered when restored,
            ' with no minimize or maximize box and no taskbar entry.
            Me.ClientSize = New Size(1012, 696)
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.WindowState = FormWindowState.Maximized
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ShowIcon = False
            Me.ShowInTaskbar = False
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)

            Me.Text = Me.Title
            If Me.Report Is Nothing Then Return

            ' The viewer takes the report's document before Run, so the pages Run produces appear
            ' in it; without a Report the form shows only its title and an empty viewer.
            rvwReport.Document = Me.Report.Document
            Me.Report.Run()

            rvwReport.ReportViewer.Zoom = -2  'ページ幅
            ' Items(10) は既定の並びの位置なので、削除の前に設定する。
            CType(rvwReport.Toolbar.ToolStrip.Items(10), ToolStripComboBox).SelectedIndex = 9 '倍率を100%に

            '印刷を抑止する。pdf出力のみ許可
            ' 大きい番号から削除するので、各番号は既定の並びの位置を指す。
            ' 残るのは 2, 3, 8, 9, 10, 20, 22 と、最後に戻す 21（pdf出力）。
            With rvwReport.Toolbar.ToolStrip.Items
                For i As Integer = 37 To 23 Step -1
                    .RemoveAt(i)
                Next
                ' Worked count: once 23 to 37 are gone, 23 items remain; taking out 21 and the
                ' fifteen listed leaves seven, so Insert(7) appends the pdf item and Insert(8)
                ' puts a separator after it.
                Dim btnPdf As ToolStripItem = .Item(21)
                .RemoveAt(21)
                For Each i As Integer In New Integer() {19, 18, 17, 16, 15, 14, 13, 12, 11, 7, 6, 5, 4, 1, 0}
                    .RemoveAt(i)
                Next
                .Insert(7, btnPdf)
                .Insert(8, New ToolStripSeparator)
                ' Close ends the dialog when the form was opened with ShowDialog.
                .Add(New ToolStripButton("閉じる", Nothing, Sub() Me.Close()))
            End With

            rvwReport.TouchModeButtonVisibility = GrapeCity.Viewer.Common.Model.TouchModeButtonVisibility.Hidden
        End Sub

    End Class

End Namespace
