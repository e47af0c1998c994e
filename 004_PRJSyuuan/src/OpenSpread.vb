''' <summary>
''' 公開の設定 (F_SetteiOpen) の表: 学年 1-6 ごとに「公開する」のチェック。
''' </summary>
Public Class OpenSpread
    Inherits SyuuanSpread

    ''' <summary>
    ''' Must be set before Initialize. Both Initialize and SaveToClass map sheet row i to LIST(i -
    ''' 1), so the list must not change between the two calls.
    ''' </summary>
    Public Property P_JD_SYUUAN_OPEN As ComClass.LIST_JD_SYUUAN_OPEN

    Public Overrides Sub Initialize()
        MyBase.Initialize()
        Dim n As Integer = P_JD_SYUUAN_OPEN.LIST.Count
        With ActiveSheet
            ' Row 0 is the header and rows 1 to n hold one list entry each.
            .RowCount = 1 + n
            .ColumnCount = 2
            ' The client width minus 2 is split between the two columns, and the second column
            ' takes the remainder. For example, a width of 301 gives 149 and 150.
            .Columns(0).Width = (ClientSize.Width - 2) \ 2
            .Columns(1).Width = ClientSize.Width - 2 - .Columns(0).Width
            ' Rows(0, n) covers the header and every data row, all the same height. For example, 6
            ' grades in a height of 302 give 300 \ 7 = 42.
            .Rows(0, n).Height = (ClientSize.Height - 2) \ (n + 1)
            CustomCellSetText(0, 0, n, 0, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center,
                              FarPoint.Win.TextOrientation.TextHorizontal, False, False, C_FONTNAME, 10, FontStyle.Regular, ImeMode.Disable, True, False)
            ' Only the header cell of column 1 is text, because the data cells below it become
            ' checkboxes on the next call.
            CustomCellSetText(0, 1, 0, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center,
                              FarPoint.Win.TextOrientation.TextHorizontal, False, False, C_FONTNAME, 10, FontStyle.Regular, ImeMode.Disable, True, False)
            CustomCellSetCheck(1, 1, n, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, False, True)
            CustomCellSetLineOnly(0, 0, n, 1, Color.Black, 1, True, True, True, True)
            .Cells(0, 0, 0, 1).BackColor = CLR_ヘッダ
            .Cells(0, 0).Text = "学年"
            .Cells(0, 1).Text = "公開する"
            For i As Integer = 1 To n
                .Cells(i, 0).Text = P_JD_SYUUAN_OPEN.LIST(i - 1).Nen.ToString() & "年"
                ' A box is checked only when OpenFlg is exactly 1, so any other stored value shows
                ' as unchecked.
                .Cells(i, 1).Value = P_JD_SYUUAN_OPEN.LIST(i - 1).OpenFlg = 1
            Next
        End With
        CustomSaveBackColorAll()
        CustomSetActiveCell(1, 1, False)
    End Sub

    ''' <summary>チェックを P_JD_SYUUAN_OPEN に入れる。</summary>
    Public Sub SaveToClass()
        For i As Integer = 1 To P_JD_SYUUAN_OPEN.LIST.Count
            ' CBool turns an unchecked or empty cell into False, which is written back as 0. Rows
            ' are read with the same offset of one that Initialize used.
            P_JD_SYUUAN_OPEN.LIST(i - 1).OpenFlg = If(CBool(ActiveSheet.Cells(i, 1).Value), 1, 0)
        Next
    End Sub

End Class
