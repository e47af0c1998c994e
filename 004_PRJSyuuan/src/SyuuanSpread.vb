''' <summary>
''' 週案の画面のスプレッドの基底 (SenkaKamokuSpread・Kamoku2Spread などが使う分だけ)。
''' </summary>
Public Class SyuuanSpread
    Inherits ComSpread.ComSpread

    ''' <summary>セルのフォント</summary>
    Public Const C_FONTNAME As String = "ＭＳ ゴシック"
    ''' <summary>見出しの行の背景色</summary>
    Public Shared ReadOnly CLR_ヘッダ As Color = Color.FromArgb(255, 230, 200)
    ''' <summary>集計行の背景色</summary>
    Public Shared ReadOnly CLR_集計行 As Color = Color.FromArgb(220, 235, 255)

    ''' <summary>シートを空にし、行・列の見出しを隠す (派生クラスが行と列を作る)。</summary>
    Public Overridable Sub Initialize()
        ActiveSheet.Reset()
        ActiveSheet.ColumnHeader.Visible = False
        ActiveSheet.RowHeader.Visible = False
    End Sub

End Class
