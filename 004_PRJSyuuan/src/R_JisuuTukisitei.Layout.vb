''' <summary>
''' 時数表 (月指定) の枠。元の帳票の設計 (日・科目ごとの枠を動かす R_JisuuTukisitei.vb, .2-.6.vb) は
''' 設計ファイルが無いので、他の時数表と同じ JisuuHyoLayout で作る。
''' </summary>
Partial Public Class R_JisuuTukisitei

    Private Sub InitializeComponent()
        JisuuHyoLayout.Build(Me)
    End Sub

End Class
