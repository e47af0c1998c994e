Imports ComClass

''' <summary>
''' 子科目の設定 (F_Kamoku2Edit) の表: 一列に親科目 PARENT_KAMOKU の子科目の名前を並べる。
''' </summary>
Public Class Kamoku2Spread
    Inherits SyuuanSpread

    ''' <summary>
    ''' Must be set before SetKamokuData or SaveToClass. Its SubKamoku list is read by the former
    ''' and replaced by the latter.
    ''' </summary>
    Public Property PARENT_KAMOKU As JD_MSUBJECT

    ''' <summary>デザインの行数のまま、名前を入力するセルにする。</summary>
    Public Overrides Sub Initialize()
        ' The designer's row count is captured before MyBase.Initialize and restored after it. It
        ' is kept at 1 or more so the height division below never divides by zero.
        Dim rows As Integer = Math.Max(ActiveSheet.RowCount, 1)
        MyBase.Initialize()
        ActiveSheet.RowCount = rows
        ActiveSheet.ColumnCount = 1
        ActiveSheet.Columns(0).Width = ClientSize.Width - 2
        ' Example: a client height of 202 with 8 rows gives 200 \ 8 = 25 pixels per row. Any
        ' result under 20 is raised to 20.
        ActiveSheet.Rows(0, rows - 1).Height = Math.Max(20, (ClientSize.Height - 2) \ rows)
        CustomCellSetText(0, 0, rows - 1, 0, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center,
                          FarPoint.Win.TextOrientation.TextHorizontal, False, False, C_FONTNAME, 10, FontStyle.Regular, ImeMode.Hiragana, False, True, 10)
        CustomCellSetLineOnly(0, 0, rows - 1, 0, Color.Black, 1, True, True, True, True)
    End Sub

    ''' <summary>子科目を上の行から入れる (行の Tag に子科目)。</summary>
    Public Sub SetKamokuData()
        For r As Integer = 0 To ActiveSheet.RowCount - 1
            ' Rows past the last child are blank with a Nothing Tag. Only the first RowCount
            ' children appear in the table.
            Dim d As JD_MSUBJECT = If(r < PARENT_KAMOKU.SubKamoku.Count, PARENT_KAMOKU.SubKamoku(r), Nothing)
            ActiveSheet.Cells(r, 0).Text = If(d Is Nothing, String.Empty, d.SubjectNm)
            ActiveSheet.Rows(r).Tag = d
        Next
        CustomSaveBackColorAll()
    End Sub

    Public Sub UpRow()
        If ActiveSheet.ActiveRowIndex > 0 Then SwapRow(ActiveSheet.ActiveRowIndex - 1)
    End Sub

    Public Sub DownRow()
        If ActiveSheet.ActiveRowIndex < ActiveSheet.RowCount - 1 Then SwapRow(ActiveSheet.ActiveRowIndex + 1)
    End Sub

    ''' <summary>アクティブな行と prmTo の行の名前と子科目を入れ替え、prmTo へ移る。</summary>
    Private Sub SwapRow(ByVal prmTo As Integer)
        Dim r As Integer = ActiveSheet.ActiveRowIndex
        ' The name and Tag move together, so each existing child object follows its name.
        ' SaveToClass later reuses that Tag.
        Dim text As String = ActiveSheet.Cells(r, 0).Text, tag As Object = ActiveSheet.Rows(r).Tag
        ActiveSheet.Cells(r, 0).Text = ActiveSheet.Cells(prmTo, 0).Text
        ActiveSheet.Rows(r).Tag = ActiveSheet.Rows(prmTo).Tag
        ActiveSheet.Cells(prmTo, 0).Text = text
        ActiveSheet.Rows(prmTo).Tag = tag
        CustomSetActiveCell(prmTo, 0, True)
    End Sub

    ''' <summary>
    ''' 名前のある行を上から PARENT_KAMOKU.SubKamoku にする (新しい行は親の学年・教科の子科目)。
    ''' prmCheck なら、名前が重複していると知らせて False。
    ''' </summary>
    Public Function SaveToClass(ByVal prmCheck As Boolean) As Boolean
        Dim names As New List(Of String)
        For r As Integer = 0 To ActiveSheet.RowCount - 1
            Dim name As String = ActiveSheet.Cells(r, 0).Text
            ' Blank rows are skipped here and in the second pass. Duplicates are checked only
            ' among non-empty names, by exact text.
            If name = String.Empty Then Continue For
            If prmCheck AndAlso names.Contains(name) Then
                ComShare.MS.clsMsg.ShowMessage(FindForm(), ComShare.MS.clsMsg.メッセージID.科目名重複)
                CustomSetActiveCell(r, 0, True)
                ' All checking finishes before PARENT_KAMOKU is touched, so a failed check changes
                ' nothing.
                Return False
            End If
            names.Add(name)
        Next
        Dim ls As New List(Of JD_MSUBJECT)
        For r As Integer = 0 To ActiveSheet.RowCount - 1
            If ActiveSheet.Cells(r, 0).Text = String.Empty Then Continue For
            Dim d As JD_MSUBJECT = TryCast(ActiveSheet.Rows(r).Tag, JD_MSUBJECT)
            ' A row with no Tag is a new child. It copies the parent's teacher, year, grade and
            ' subject code, takes the parent's SubjectSeqNo as ParentSeqNo, and starts with
            ' SubjectSeqNo 0.
            If d Is Nothing Then
                d = New JD_MSUBJECT With {.TeacherId = PARENT_KAMOKU.TeacherId, .Nendo = PARENT_KAMOKU.Nendo, .Nen = PARENT_KAMOKU.Nen,
                                          .SubjectCd = PARENT_KAMOKU.SubjectCd, .ParentSeqNo = PARENT_KAMOKU.SubjectSeqNo, .SubjectSeqNo = 0}
            End If
            d.SubjectNm = ActiveSheet.Cells(r, 0).Text
            d.PrintSubNm = d.SubjectNm
            ' Sort is the row's position among named rows only. Names in rows 1, 3 and 4 get Sort
            ' 1, 2 and 3, and cleared rows drop out of the list.
            d.Sort = ls.Count + 1
            ls.Add(d)
        Next
        PARENT_KAMOKU.SubKamoku = ls
        Return True
    End Function

End Class
