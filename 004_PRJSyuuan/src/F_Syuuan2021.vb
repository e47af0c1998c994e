''' <summary>
''' 2021年版の週案の画面。この版には画面が無く、画面の間で共有する値だけを持つ。
''' </summary>
Public Class F_Syuuan2021

    ''' <summary>標準1時数 (1コマ) の分数。F_TukiJisu で選び直すと変わる。</summary>
    Public Shared G_標準１時数の分数 As Integer = 45

End Class
