''' <summary>
''' カテゴリーの設定 (F_BunruiKomoku) の表: 見出しの下に、番号 1-10 とカテゴリー名の 10 行。
''' </summary>
Public Class BunruiSpread
    Inherits SyuuanSpread

    ''' <summary>先生 prmTCN の学年 prmNen のカテゴリー名を入れる。</summary>
    Public Overloads Sub Initialize(ByVal prmTCN As ComTeacher.TCN, ByVal prmNen As Integer)
        ' The base setup runs first. Then the sheet gets 11 rows: one header row and ten category
        ' rows.
        MyBase.Initialize()
        With ActiveSheet
            .RowCount = 11
            .ColumnCount = 2
            .Columns(0).Width = 50
            ' Column 1 takes the client width left after column 0's 50 and 2 more pixels.
            .Columns(1).Width = ClientSize.Width - 2 - 50
            ' The height is split evenly by integer division. A client height of 332 gives rows 30
            ' high each.
            .Rows(0, 10).Height = (ClientSize.Height - 2) \ 11
            CustomCellSetText(0, 0, 10, 0, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center,
                              FarPoint.Win.TextOrientation.TextHorizontal, False, False, C_FONTNAME, 10, FontStyle.Regular, ImeMode.Disable, True, False)
            CustomCellSetText(0, 1, 0, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center,
                              FarPoint.Win.TextOrientation.TextHorizontal, False, False, C_FONTNAME, 10, FontStyle.Regular, ImeMode.Disable, True, False)
            ' Only the name cells in rows 1-10 of column 1 are set up for Japanese input. The
            ' number column and the header use ImeMode.Disable.
            CustomCellSetText(1, 1, 10, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center,
                              FarPoint.Win.TextOrientation.TextHorizontal, False, False, C_FONTNAME, 10, FontStyle.Regular, ImeMode.Hiragana, False, True, 20)
            CustomCellSetLineOnly(0, 0, 10, 1, Color.Black, 1, True, True, True, True)
            .Cells(0, 0, 0, 1).BackColor = CLR_ヘッダ
            .Cells(0, 0).Text = "No"
            .Cells(0, 1).Text = "カテゴリー名"
            For i As Integer = 1 To 10
                .Cells(i, 0).Text = i.ToString()
                ' Pickup yields Nothing for an unused number, and that row shows an empty name.
                Dim b As ComTeacher.TC_BUNRUI_KOMOKU = prmTCN.L_TC_BUNRUI_KOMOKU.Pickup(prmNen, i)
                .Cells(i, 1).Text = If(b Is Nothing, String.Empty, b.NAME)
            Next
        End With
        ' This is called after the header color is set, so the saved colors include it.
        CustomSaveBackColorAll()
        ' Focus starts on the first name cell.
        CustomSetActiveCell(1, 1, False)
    End Sub

End Class
