' Lays out a 30-row, 13-column grid: columns 0–1 form a light blue label area with left-aligned
' text, and columns 2–12 hold right-aligned figures in a slightly smaller font. Initialize runs
' the base setup first, then sizes the grid, formats the cells, clears them, draws borders and
' merges the label columns.
Imports System.Drawing
Imports FarPoint.Win.Spread

''' <summary>
''' JisuuHyoSpread(指数表Spreadクラス)
''' </summary>
Public Class JisuuHyoSpread
    Inherits SyuuanSpread

#Region "Initialize"

    ''' <summary>
    ''' Sheet初期処理を行う
    ''' </summary>
    Public Overrides Sub Initialize()

        MyBase.Initialize()

        ' 行列数の設定
        Me.ActiveSheet.RowCount = 30
        Me.ActiveSheet.ColumnCount = 13

        ' セル幅の設定
        Me.ActiveSheet.Columns(0).Width = 20.0F
        Me.ActiveSheet.Columns(1).Width = 58.0F
        ' Column ranges here are inclusive, so columns 2 through 12 all get the same width of 30.
        Me.ActiveSheet.Columns(2, 12).Width = 30.0F

        ' 表示設定
        Me.ActiveSheet.Columns(0, 12).Visible = True


        CustomCellSetText(0, 0, 29, 1, CellHorizontalAlignment.Left, CellVerticalAlignment.Center, _
        FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)
        '件数部分
        CustomCellSetText(0, 2, 29, 12, CellHorizontalAlignment.Right, CellVerticalAlignment.Center, _
                        FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 8.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)


        ' Cell背景色の設定
        ' 名前
        Me.ActiveSheet.Cells(0, 0, 29, 1).BackColor = Color.PowderBlue


        Me.ActiveSheet.Cells(0, 0, 29, 12).ForeColor = Color.Black

        ' Clearing both Value and Tag means a repeated Initialize leaves no earlier data in any
        ' cell.
        Me.ActiveSheet.Cells(0, 0, 29, 12).Value = String.Empty
        Me.ActiveSheet.Cells(0, 0, 29, 12).Tag = Nothing

        ' 罫線設定 
        ' 全部
        Me.CustomCellSetLineOnly(0, 0, 29, 12, Color.Black, 1, True, True, True, True)

        '合併セルを設定する
        For i As Integer = 0 To 29
            ' Each row joins columns 0 and 1 into one label cell, 20 + 58 = 78 wide.
            Me.ActiveSheet.Cells(i, 0).ColumnSpan = 2
            Me.ActiveSheet.Cells(i, 0).RowSpan = 1
        Next

    End Sub

#End Region

End Class
