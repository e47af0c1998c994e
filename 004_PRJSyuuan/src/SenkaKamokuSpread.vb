' Lets the user edit a list of subject entries, one per row, each with grade, class, subject area,
' subject name and a total-row check box. Initialize loads P_CL.L_JD_MSUBJECT.LIST into rows and
' keeps each JD_MSUBJECT in its row Tag. SetKamokuInfo paints a row from that object, and
' SetComoboData refills the row's class and subject dropdowns from grade/class/subject triples
' built once by SenkaClassList. SaveToCalss copies cell contents back into an object; UpRow and
' DownRow use it to swap two rows, and SaveToClass uses it to rebuild the list in row order after
' validating every row. P_CL must be set before Initialize, and Initialize must run before any
' dropdown is rebuilt.
Imports ComClass
Imports ComShare
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComShare.GL.clsGlobal

Public Class SenkaKamokuSpread
    Inherits PRJ_Syuuan.SyuuanSpread

    ''' <summary>
    ''' Read by Initialize to load rows and written by SaveToClass, so it must be assigned before
    ''' either is called.
    ''' </summary>
    Public Property P_CL As CL

    Dim _List As ListBox
    ''' <summary>
    ''' Built once in Initialize; SetComoboData loops over it, so until Initialize runs it is
    ''' Nothing and any dropdown rebuild would fail.
    ''' </summary>
    Dim _Senka As SenkaClassList

    ''' <summary>
    ''' Builds the grid layout, the per-column cell types and the header, then fills data rows from
    ''' P_CL. Later rows are painted through SetKamokuInfo, so the cell types must exist before that
    ''' loop.
    ''' </summary>
    Public Sub Initialize()


        MyBase.Initialize()

        Me.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never

        Me.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded

        '編集可能に
        Me.EditMode = True

        '常に編集可能
        Me.EditModePermanent = True

        ' One header row plus 40 data rows (indices 1 to 40). Every loop below and the bounds in
        ' UpRow and DownRow follow RowCount.
        Me.ActiveSheet.RowCount = 41
        Me.ActiveSheet.ColumnCount = 5

        Me.ActiveSheet.FrozenRowCount = 1

        Me.ActiveSheet.Columns(0).Width = 80
        Me.ActiveSheet.Columns(1).Width = 80
        Me.ActiveSheet.Columns(2).Width = 100
        Me.ActiveSheet.Columns(3).Width = 100
        Me.ActiveSheet.Columns(4).Width = 70


        '１行目のヘッダを設定
        Me.CustomCellSetText(0, 0, 0, Me.ActiveSheet.ColumnCount - 1, _
                             FarPoint.Win.Spread.CellHorizontalAlignment.Center, _
                             FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                             FarPoint.Win.TextOrientation.TextHorizontal, False, False, C_FONTNAME, 10, _
                             FontStyle.Regular, _
                             ImeMode.Disable, True, False)

        Me.CustomCellSetLineOnly(0, 0, Me.ActiveSheet.RowCount - 1, Me.ActiveSheet.ColumnCount - 1, Color.Black, 1, True, True, True, True)


        Me.ActiveSheet.Cells(0, 0, 0, Me.ActiveSheet.ColumnCount - 1).BackColor = CLR_ヘッダ

        Me.ActiveSheet.Cells(0, 0).Text = "学年"

        Me.ActiveSheet.Cells(0, 1).Text = "組"

        Me.ActiveSheet.Cells(0, 2).Text = "教科"

        Me.ActiveSheet.Cells(0, 3).Text = "科目名"
        Me.ActiveSheet.Cells(0, 4).Text = "集計行"


        ' The control height less 2 is divided by 31 and rounded by CInt, so about 31 rows fill
        ' the visible area and the rest scroll. For example, a height of 312 gives rows 10 high.
        Dim h As Integer = CInt((Me.Height - 2) / 31)

        Me.ActiveSheet.Rows(0, 40).Height = h

        _Senka = New SenkaClassList()


        CustomCellSetText(1, 3, Me.ActiveSheet.RowCount - 1, 3, _
                             FarPoint.Win.Spread.CellHorizontalAlignment.Left, _
                             FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                             FarPoint.Win.TextOrientation.TextHorizontal, False, False, _
                             C_FONTNAME, 10, FontStyle.Regular, ImeMode.Hiragana, False, True, 5)

        ' The grade dropdown is the same for every row: each grade from GetGakunen shows as "n年"
        ' and stores n as text. For example, grades 1 and 2 give items "1年", "2年", "-" with data
        ' "1", "2", "0".
        Dim ls As List(Of Integer) = ComDB.DBGlobal.G_TC.L_TC_CLASS.GetGakunen()

        Dim lstDisp As New List(Of String)
        Dim lstData As New List(Of String)

        For Each n As Integer In ls
            lstDisp.Add(n.ToString & "年")
            lstData.Add(n.ToString)
        Next
        ' The trailing "-" stores "0". SetComoboData, SaveToClass, SetDummyData and Clearその他 all
        ' treat "0" as the no-grade case.
        lstDisp.Add("-")
        lstData.Add("0")

        CustomCellSetCombo(1, 0, Me.ActiveSheet.RowCount - 1, 0, _
                           FarPoint.Win.Spread.CellHorizontalAlignment.Center, _
                           FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                           lstDisp.ToArray, lstData.ToArray, _
                           FarPoint.Win.Spread.CellType.EditorValue.ItemData, _
                           C_FONTNAME, 10, FontStyle.Regular, ImeMode.Disable, False, True)

        ' Class and subject start with empty item lists because their choices depend on the row's
        ' grade; SetComoboData replaces them row by row.
        Dim lstDisp2 As New List(Of String)
        Dim lstData2 As New List(Of String)

        CustomCellSetCombo(1, 1, Me.ActiveSheet.RowCount - 1, 1, _
                           FarPoint.Win.Spread.CellHorizontalAlignment.Center, _
                           FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                           lstDisp2.ToArray, lstData2.ToArray, _
                           FarPoint.Win.Spread.CellType.EditorValue.ItemData, _
                           C_FONTNAME, 10, FontStyle.Regular, ImeMode.Disable, False, True)

        CustomCellSetCombo(1, 2, Me.ActiveSheet.RowCount - 1, 2, _
                   FarPoint.Win.Spread.CellHorizontalAlignment.Center, _
                   FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                   lstDisp2.ToArray, lstData2.ToArray, _
                   FarPoint.Win.Spread.CellType.EditorValue.ItemData, _
                   C_FONTNAME, 10, FontStyle.Regular, ImeMode.Disable, False, True)

        CustomCellSetCheck(1, 4, Me.ActiveSheet.RowCount - 1, 4, _
             FarPoint.Win.Spread.CellHorizontalAlignment.Center, _
                      FarPoint.Win.Spread.CellVerticalAlignment.Center, False, False)

        ' The DirectCast relies on CustomCellSetCheck having given each of these cells a
        ' CustomCheckBoxCellType; any other cell type would throw here.
        For i As Integer = 1 To Me.ActiveSheet.RowCount - 1
            Dim cell As ComSpread.CustomCheckBoxCellType =
                DirectCast(Me.ActiveSheet.Cells(i, 4).CellType, ComSpread.CustomCheckBoxCellType)
            cell.ChangeBackColor = False
        Next


        ArrangeColumnWidth(0, 1, 2, 4)

        CustomSaveBackColorAll()

        ' Clears any objects left on the rows, so rows beyond the loaded list have no Tag until
        ' GetClass or SaveToClass creates one.
        Me.ActiveSheet.Rows(1, Me.ActiveSheet.RowCount - 1).Tag = Nothing

        ' Entries land in rows 1, 2, 3 and so on, in list order.
        Dim n1 As Integer = 1

        For Each d As JD_MSUBJECT In P_CL.L_JD_MSUBJECT.LIST

            SetKamokuInfo(n1, d)
            n1 += 1
        Next
    End Sub

    ''' <summary>
    ''' Writes one row from DAT: decides whether the grade/class/subject can be shown, applies
    ''' total-row styling and locks, and stores DAT in the row Tag. A Nothing DAT clears the grade,
    ''' class and subject cells and leaves the row as a normal unlocked row.
    ''' </summary>
    Private Sub SetKamokuInfo(ByVal intRow As Integer, ByVal DAT As JD_MSUBJECT)


        Dim bolOK As Boolean = False
        If DAT IsNot Nothing Then
            ' For an Integer, Nothing is 0. Grade 0 therefore skips the check and is always
            ' accepted, while any other grade, including the -1 stored for total rows, goes
            ' through CheckTantoSubjectNen.
            If DAT.SenkaNen <> Nothing Then
                ' Subject code 13 is checked with the ID of 教科コード_無し rather than 13; SetComoboData
                ' offers 13 only next to that code.
                If DAT.SubjectCd = 13 Then
                    bolOK = ComDB.DBGlobal.G_TC.L_TC_SENKA.CheckTantoSubjectNen(DAT.SenkaNen, _
                                      InputCharTypeExtend.ToID(clsCst.教科コード.教科コード_無し))
                Else
                    bolOK = ComDB.DBGlobal.G_TC.L_TC_SENKA.CheckTantoSubjectNen(DAT.SenkaNen, _
                                      DAT.SubjectCd)
                End If
            Else
                bolOK = True
            End If

        End If
        ' The subject name is shown even when the grade/class/subject combination is rejected.
        If DAT IsNot Nothing Then
            Me.ActiveSheet.Cells(intRow, 3).Value = DAT.SubjectNm
        End If

        ' SetComoboData runs first so the class and subject values written next are among the
        ' rebuilt items. On rejection the three cells are emptied, but DAT itself is not changed.
        If bolOK Then
            SetComoboData(intRow, DAT.SenkaNen, DAT.Kumi)
            Me.ActiveSheet.Cells(intRow, 0).Value = DAT.SenkaNen.ToString
            Me.ActiveSheet.Cells(intRow, 1).Value = DAT.Kumi
            Me.ActiveSheet.Cells(intRow, 2).Value = DAT.SubjectCd.ToString
        Else
            Me.ActiveSheet.Cells(intRow, 0).Value = String.Empty
            Me.ActiveSheet.Cells(intRow, 1).Value = Nothing
            Me.ActiveSheet.Cells(intRow, 2).Value = String.Empty
        End If

        ' A total row gets its own colour and a check mark. Its grade, class and subject cells are
        ' blanked and locked, and only the name stays.
        If DAT IsNot Nothing AndAlso DAT.KeiHyojiFlg = 1 Then

            Me.ActiveSheet.Cells(intRow, 0, intRow, 4).BackColor = CLR_集計行
            Me.ActiveSheet.Cells(intRow, 4).Value = True

            Me.ActiveSheet.Cells(intRow, 0).Value = String.Empty
            Me.ActiveSheet.Cells(intRow, 1).Value = Nothing
            Me.ActiveSheet.Cells(intRow, 2).Value = String.Empty
            Me.ActiveSheet.Cells(intRow, 3).Value = DAT.SubjectNm

            Me.ActiveSheet.Cells(intRow, 0).Locked = True
            Me.ActiveSheet.Cells(intRow, 1).Locked = True
            Me.ActiveSheet.Cells(intRow, 2).Locked = True
        Else
            ' Normal rows have their colour, check mark and locks reset explicitly, because a row
            ' reused by a swap or an uncheck may still carry total-row settings.
            Me.ActiveSheet.Cells(intRow, 0, intRow, 4).BackColor = Color.Empty
            Me.ActiveSheet.Cells(intRow, 4).Value = False
            Me.ActiveSheet.Cells(intRow, 0).Locked = False
            Me.ActiveSheet.Cells(intRow, 1).Locked = False
            Me.ActiveSheet.Cells(intRow, 2).Locked = False


        End If


        ' Storing DAT here is what GetClass, UpRow, DownRow and SaveToClass read back later.
        Me.ActiveSheet.Rows(intRow).Tag = DAT


        ' Called after the colour is set, so the saved back colour is the one just applied.
        CustomSaveBackColorRow(intRow)

    End Sub

    ''' <summary>
    ''' Repaints every data row from its Tag, passing Nothing for untagged rows, which clears their
    ''' grade, class and subject cells.
    ''' </summary>
    Private Sub PaintKamokuRow()

        Dim DAT As JD_MSUBJECT
        For intRow As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1

            DAT = DirectCast(Me.ActiveSheet.Rows(intRow).Tag, JD_MSUBJECT)

            SetKamokuInfo(intRow, DAT)

        Next

    End Sub

    ''' <summary>
    ''' Each time an editor opens, its context menu is set to em.
    ''' </summary>
    Protected Overrides Sub OnEditModeOn(ByVal e As System.EventArgs)
        MyBase.OnEditModeOn(e)
        Me.EditingControl.ContextMenuStrip = Me.em

    End Sub

    ''' <summary>
    ''' In the subject name column, arrow keys are handed to the text editor; other columns keep the
    ''' base behaviour.
    ''' </summary>
    Protected Overrides Sub AcceptsArrowKeys(ByVal ge As FarPoint.Win.Spread.CellType.GeneralEditor)

        If Me.ActiveSheet.ActiveColumnIndex = 3 Then
            ge.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.Text
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the class and subject dropdowns for one row. For example, with triples (1,A,5),
    ''' (1,A,7), (1,B,5) and (2,A,5), grade 1 with no class gives classes A and B and subjects 5 and
    ''' 7, while grade 1 with class B gives only subject 5.
    ''' </summary>
    Private Sub SetComoboData(ByVal prmRow As Integer, ByVal prmNen As Integer, ByVal prmKumi As String)

        Dim cell1 As ComSpread.CustomComboBoxCellType = _
           DirectCast(Me.ActiveSheet.Cells(prmRow, 1).CellType, ComSpread.CustomComboBoxCellType)

        Dim cell2 As ComSpread.CustomComboBoxCellType = _
          DirectCast(Me.ActiveSheet.Cells(prmRow, 2).CellType, ComSpread.CustomComboBoxCellType)

        Dim lstDisp As New List(Of String)
        Dim lstData As New List(Of String)

        Dim lstDisp2 As New List(Of String)
        Dim lstData2 As New List(Of String)

        ' For a nonzero grade, classes are the distinct Kumi values for that grade in first-seen
        ' order, and each class is both display text and data.
        If prmNen <> Nothing Then
            For Each dat As SenkaClass In _Senka
                If dat.Nen <> prmNen Then
                    Continue For
                End If

                If lstDisp.Contains(dat.Kumi) Then
                    Continue For
                End If

                lstDisp.Add(dat.Kumi)
                lstData.Add(dat.Kumi)

            Next
        Else
            ' Grade 0 gets a single "-" entry whose data is an empty string; SaveToClass accepts
            ' that because it only rejects a Nothing class.
            lstDisp.Add("-")
            lstData.Add("")
        End If

        cell1.Items = lstDisp.ToArray
        cell1.ItemData = lstData.ToArray

        ' Subjects are collected per grade and, when a class is given, only for that class.
        If prmNen <> Nothing Then
            For Each dat As SenkaClass In _Senka
                If dat.Nen <> prmNen Then
                    Continue For
                End If

                ' An empty prmKumi means no class filter, so after a grade change the list covers
                ' every class of the grade.
                If Not String.IsNullOrEmpty(prmKumi) Then
                    If dat.Kumi <> prmKumi Then
                        Continue For
                    End If
                End If

                ' Duplicates are skipped by code text. The integers 14 and 13 are stored as "14"
                ' and "13" in this string list, so the "14" check below matches them.
                If lstData2.Contains(dat.SubjectCd.ToString) Then
                    Continue For
                End If

                If dat.SubjectCd.ToString() = InputCharTypeExtend.ToID(clsCst.教科コード.特活教科コード) Then
                    ' For grades below 5, the 特活教科コード entry is replaced by code 14, named from
                    ' L_SY_KAMOKU rather than L_SY_SUBJECT, and added only once.
                    If prmNen < 5 Then
                        If lstData2.Contains("14") Then
                            Continue For
                        End If
                        Dim kamoku As ComSys.SY_KAMOKU = ComDB.DBGlobal.G_SY.L_SY_KAMOKU.FindData(14)
                        lstDisp2.Add(kamoku.SubjectNm)
                        lstData2.Add(14)
                    Else
                        Dim subject As ComSys.SY_SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(dat.SubjectCd)
                        lstDisp2.Add(subject.SubjectNm)
                        lstData2.Add(dat.SubjectCd.ToString)
                    End If
                Else
                    Dim subject As ComSys.SY_SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(dat.SubjectCd)
                    lstDisp2.Add(subject.SubjectNm)
                    lstData2.Add(dat.SubjectCd.ToString)

                    ' When the code is the one for 教科コード_無し, code 13 is offered as well, named
                    ' from the subject table.
                    If dat.SubjectCd.ToString() = InputCharTypeExtend.ToID(clsCst.教科コード.教科コード_無し) Then
                        subject = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(13)
                        lstDisp2.Add(subject.SubjectNm)
                        lstData2.Add(13)
                    End If
                End If

            Next
        Else
            ' Grade 0 offers only "その他" with code 99, which matches the "99" SetDummyData writes.
            lstDisp2.Add("その他")
            lstData2.Add(99)
        End If

        cell2.Items = lstDisp2.ToArray
        cell2.ItemData = lstData2.ToArray

    End Sub

    ''' <summary>
    ''' A grade change rebuilds both lists without a class filter, and a class change rebuilds them
    ''' filtered by the chosen class. Both read the grade from column 0.
    ''' </summary>
    Protected Overrides Sub OnComboSelChange(ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        MyBase.OnComboSelChange(e)

        If e.Column = 0 Then


            Dim n As Integer = CInt(Me.ActiveSheet.Cells(e.Row, 0).Value.ToString)
            SetComoboData(e.Row, n, String.Empty)

        ElseIf e.Column = 1 Then
            ' A Nothing class value becomes an empty string, which SetComoboData treats as no
            ' filter.
            Dim n As Integer = CInt(Me.ActiveSheet.Cells(e.Row, 0).Value.ToString)

            Dim strKumi As String = String.Empty
            If Me.ActiveSheet.Cells(e.Row, 1).Value IsNot Nothing Then
                strKumi = Me.ActiveSheet.Cells(e.Row, 1).Value.ToString
            End If

            SetComoboData(e.Row, n, strKumi)
        End If

    End Sub

    ''' <summary>
    ''' The event carries no row, so the active row is used. GetClass creates an object if the row
    ''' had none.
    ''' </summary>
    Private Sub Me_CustomCellCheckedChanged(sender As Object, e As System.EventArgs) Handles Me.CustomCellCheckedChanged

        Dim DAT As JD_MSUBJECT = GetClass(Me.ActiveSheet.ActiveRowIndex)
        ' The typed name is copied in first because SetKamokuInfo rewrites column 3 from SubjectNm
        ' and would otherwise lose it.
        DAT.SubjectNm = Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, 3).Text

        ' When checked, grade, class and subject are overwritten with -1/Nothing values before
        ' repainting as a total row.
        If CBool(Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, 4).Value) Then
            DAT.Nen = -1
            DAT.SenkaNen = -1
            DAT.KeiHyojiFlg = 1
            DAT.Kumi = Nothing
            DAT.SubjectCd = -1
        Else
            ' When unchecked, only the flag is cleared; grade and subject keep whatever the object
            ' held, so the repaint shows or empties those cells depending on CheckTantoSubjectNen
            ' for those stored values.
            DAT.KeiHyojiFlg = 0
        End If

        SetKamokuInfo(Me.ActiveSheet.ActiveRowIndex, DAT)

    End Sub

    ''' <summary>
    ''' Swaps the active row with the one above and moves the cursor with it. The first data row
    ''' cannot move up.
    ''' </summary>
    Public Sub UpRow()

        ' FrozenRowCount is 1, so this exits for the header and for row 1.
        If Me.ActiveSheet.ActiveRowIndex <= Me.ActiveSheet.FrozenRowCount Then
            Exit Sub
        End If

        '上へ
        Dim intSelectRow As Integer = Me.ActiveSheet.ActiveRowIndex
        Dim intToRow As Integer = intSelectRow - 1


        ' The class and subject cell types carry row-specific item lists, so they are swapped. The
        ' grade list is the same everywhere and is left in place.
        For intCol As Integer = 1 To 2

            Dim cell1 As ComSpread.CustomComboBoxCellType = _
          DirectCast(Me.ActiveSheet.Cells(intSelectRow, intCol).CellType, ComSpread.CustomComboBoxCellType)

            Dim cell2 As ComSpread.CustomComboBoxCellType = _
              DirectCast(Me.ActiveSheet.Cells(intToRow, intCol).CellType, ComSpread.CustomComboBoxCellType)

            Me.ActiveSheet.Cells(intSelectRow, intCol).CellType = cell2

            Me.ActiveSheet.Cells(intToRow, intCol).CellType = cell1

        Next

        Dim D1 As JD_MSUBJECT = GetClass(intSelectRow)
        Dim D2 As JD_MSUBJECT = GetClass(intToRow)

        ' Both rows are saved from the grid before either is repainted; repainting first would
        ' overwrite cells that had not been read yet.
        SaveToCalss(intSelectRow, D1)
        SaveToCalss(intToRow, D2)

        ' Each object is then written into the other row, completing the swap of contents and
        ' Tags.
        Me.SetKamokuInfo(intSelectRow, D2)
        Me.SetKamokuInfo(intToRow, D1)

        ' The cursor follows the moved row, staying in the same column.
        CustomSetActiveCell(intToRow, Me.ActiveSheet.ActiveColumnIndex, True)

    End Sub

    ''' <summary>
    ''' Returns the row's JD_MSUBJECT, creating and attaching one with the global teacher ID and
    ''' Nendo when the row has none, so callers never get Nothing.
    ''' </summary>
    Private Function GetClass(ByVal intRow As Integer) As JD_MSUBJECT
        Dim DAT As JD_MSUBJECT = DirectCast(Me.ActiveSheet.Rows(intRow).Tag, JD_MSUBJECT)

        If DAT Is Nothing Then
            DAT = New JD_MSUBJECT
            DAT.TeacherId = G_TeacherId
            DAT.Nendo = G_Nendo
            Me.ActiveSheet.Rows(intRow).Tag = DAT
        End If

        Return DAT

    End Function

    ''' <summary>
    ''' Mirror of UpRow: swaps the active row with the one below and moves the cursor down.
    ''' </summary>
    Public Sub DownRow()

        ' Exits for the header row.
        If Me.ActiveSheet.ActiveRowIndex < Me.ActiveSheet.FrozenRowCount Then
            Exit Sub
        End If
        ' Exits for the last row, which has nothing below it.
        If Me.ActiveSheet.ActiveRowIndex = Me.ActiveSheet.RowCount - 1 Then
            Exit Sub
        End If

        Dim intSelectRow As Integer = Me.ActiveSheet.ActiveRowIndex
        Dim intToRow As Integer = intSelectRow + 1


        For intCol As Integer = 1 To 2

            Dim cell1 As ComSpread.CustomComboBoxCellType = _
          DirectCast(Me.ActiveSheet.Cells(intSelectRow, intCol).CellType, ComSpread.CustomComboBoxCellType)

            Dim cell2 As ComSpread.CustomComboBoxCellType = _
              DirectCast(Me.ActiveSheet.Cells(intToRow, intCol).CellType, ComSpread.CustomComboBoxCellType)

            Me.ActiveSheet.Cells(intSelectRow, intCol).CellType = cell2

            Me.ActiveSheet.Cells(intToRow, intCol).CellType = cell1

        Next

        Dim D1 As JD_MSUBJECT = GetClass(intSelectRow)
        Dim D2 As JD_MSUBJECT = GetClass(intToRow)

        SaveToCalss(intSelectRow, D1)
        SaveToCalss(intToRow, D2)

        Me.SetKamokuInfo(intSelectRow, D2)
        Me.SetKamokuInfo(intToRow, D1)

        CustomSetActiveCell(intToRow, Me.ActiveSheet.ActiveColumnIndex, True)

    End Sub

    ''' <summary>
    ''' Copies one row's cells into MSB. SubjectSeqNo is reset to 0 whenever the row's identity
    ''' changes, and ParentSeqNo is always set to 0. A Nothing MSB is ignored.
    ''' </summary>
    Public Sub SaveToCalss(ByVal intRow As Integer, ByVal MSB As JD_MSUBJECT)

        If MSB Is Nothing Then
            Exit Sub
        End If

        If CBool(Me.ActiveSheet.Cells(intRow, 4).Value) Then
            ' SubjectSeqNo is reset only when a normal row becomes a total row; an existing total
            ' row keeps its number.
            If MSB.KeiHyojiFlg <> 1 Then
                MSB.SubjectSeqNo = 0
            End If
            MSB.Nen = -1
            MSB.SenkaNen = -1
            MSB.Kumi = String.Empty
            MSB.SubjectCd = 99
            MSB.SubjectNm = Me.ActiveSheet.Cells(intRow, 3).Text
            MSB.PrintSubNm = Me.ActiveSheet.Cells(intRow, 3).Text

            MSB.ParentSeqNo = 0
            MSB.KeiHyojiFlg = 1
        Else

            ' For a normal row, changing grade, class or subject resets SubjectSeqNo to 0. For
            ' example, stored subject 5 with 7 now in the cell resets it, while changing only the
            ' name keeps it.
            If MSB.SenkaNen <> StringToIntger(CStr(Me.ActiveSheet.Cells(intRow, 0).Value)) OrElse
                MSB.Kumi <> Me.ActiveSheet.Cells(intRow, 1).Value OrElse
                MSB.SubjectCd <> StringToIntger(CStr(Me.ActiveSheet.Cells(intRow, 2).Value)) Then
                MSB.SubjectSeqNo = 0
            End If


            ' Nen and SenkaNen both take the grade, and an empty grade or subject becomes -1
            ' through StringToIntger.
            MSB.Nen = StringToIntger(CStr(Me.ActiveSheet.Cells(intRow, 0).Value))
            MSB.SenkaNen = StringToIntger(CStr(Me.ActiveSheet.Cells(intRow, 0).Value))
            MSB.Kumi = CStr(Me.ActiveSheet.Cells(intRow, 1).Value)
            MSB.SubjectCd = StringToIntger(CStr(Me.ActiveSheet.Cells(intRow, 2).Value))
            MSB.SubjectNm = Me.ActiveSheet.Cells(intRow, 3).Text()
            MSB.PrintSubNm = Me.ActiveSheet.Cells(intRow, 3).Text()
            MSB.ParentSeqNo = 0
            MSB.KeiHyojiFlg = 0
        End If
    End Sub

    ''' <summary>
    ''' Null or empty gives -1, so "" becomes -1 and "3" becomes 3; any other text goes through
    ''' CInt, which throws if it is not numeric.
    ''' </summary>
    Private Function StringToIntger(ByVal strValue As String) As Integer
        If String.IsNullOrEmpty(strValue) Then
            Return -1
        End If
        Return CInt(strValue)
    End Function

    ''' <summary>
    ''' Validates all rows, then replaces P_CL.L_JD_MSUBJECT.LIST with the rows in order. On the
    ''' first invalid row it shows a message, moves focus to the offending cell and returns False
    ''' before the list is touched.
    ''' </summary>
    Public Function SaveToClass() As Boolean


        Dim lstKamoku As New List(Of String)

        Dim lstKBN As New List(Of String)

        ' The first pass validates only. lstKamoku holds the names already seen in total and
        ' normal rows, so names must be unique across both kinds.
        For intRow As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1

            Dim MSB As JD_MSUBJECT = _
                DirectCast(Me.ActiveSheet.Rows(intRow).Tag, JD_MSUBJECT)

            ' Total rows need a non-empty name that is unique and not "-".
            If CBool(Me.ActiveSheet.Cells(intRow, 4).Value) Then
                If String.IsNullOrEmpty(Me.ActiveSheet.Cells(intRow, 3).Text()) Then
                    ComShare.MS.clsMsg.ShowMessage(Me.FindForm(), ComShare.MS.clsMsg.メッセージID.未入力エラー, "科目名")

                    CustomSetActiveCell(intRow, 3, True)
                    Me.Focus()
                    Return False
                End If

                If lstKamoku.Contains(Me.ActiveSheet.Cells(intRow, 3).Text()) Then
                    '科目名前行処理済み
                    ComShare.MS.clsMsg.ShowMessage(Me.FindForm(), ComShare.MS.clsMsg.メッセージID.科目名重複)

                    CustomSetActiveCell(intRow, 3, True)
                    Me.Focus()
                    Return False
                End If

                If Me.ActiveSheet.Cells(intRow, 3).Text() = "-" Then

                    ComShare.MS.clsMsg.ShowMessage(Me.FindForm(), ComShare.MS.clsMsg.メッセージID.入力文字エラー)

                    CustomSetActiveCell(intRow, 3, True)
                    Me.Focus()
                    Return False

                End If


                '前行処理済み
                lstKamoku.Add(Me.ActiveSheet.Cells(intRow, 3).Text())

                '前にデータが存在するかどうか

                If MSB IsNot Nothing Then
                    ' A total row whose object's SubjectSeqNo has timetable entries is refused,
                    ' and the first entry's timetable name is shown.
                    Dim ls As List(Of JD_JIKANWARI) = P_CL.L_JD_JIKANWARI.FindListSubjectSeqNo(MSB.SubjectSeqNo)


                    If ls.Count > 0 Then
                        Dim w As ComClass.JD_JIKANWARI_NAME = P_CL.L_JD_JIKANWARI_NAME.FindData(ls(0).RenNo)
                        ComShare.MS.clsMsg.ShowMessage(Me.FindForm(), ComShare.MS.clsMsg.メッセージID.利用されているためデータ削除不可, "時間割：" & w.Name)

                        CustomSetActiveCell(intRow, 4, True)
                        Me.Focus()
                        Return False

                    End If

                End If

            Else

                ' Normal rows with an empty name are skipped here and dropped in the second pass.
                If String.IsNullOrEmpty(Me.ActiveSheet.Cells(intRow, 3).Text()) = False Then

                    If lstKamoku.Contains(Me.ActiveSheet.Cells(intRow, 3).Text()) Then
                        '科目名前行処理済み
                        ComShare.MS.clsMsg.ShowMessage(Me.FindForm(), ComShare.MS.clsMsg.メッセージID.科目名重複)

                        CustomSetActiveCell(intRow, 3, True)
                        Me.Focus()
                        Return False
                    End If

                    If Me.ActiveSheet.Cells(intRow, 3).Text() = "-" Then

                        ComShare.MS.clsMsg.ShowMessage(Me.FindForm(), ComShare.MS.clsMsg.メッセージID.入力文字エラー)

                        CustomSetActiveCell(intRow, 3, True)
                        Me.Focus()
                        Return False

                    End If


                    '前行処理済み
                    lstKamoku.Add(Me.ActiveSheet.Cells(intRow, 3).Text())

                    ' Grade must be non-empty. Class only has to be non-Nothing, so the empty
                    ' class stored for grade 0 passes.
                    If Me.ActiveSheet.Cells(intRow, 0).Value Is Nothing OrElse String.IsNullOrEmpty(CStr(Me.ActiveSheet.Cells(intRow, 0).Value)) Then
                        ComShare.MS.clsMsg.ShowMessage(Me.FindForm(), ComShare.MS.clsMsg.メッセージID.必須項目エラー, "学年")

                        CustomSetActiveCell(intRow, 0, True)
                        Me.Focus()
                        Return False
                    End If

                    If Me.ActiveSheet.Cells(intRow, 1).Value Is Nothing Then
                        ComShare.MS.clsMsg.ShowMessage(Me.FindForm(), ComShare.MS.clsMsg.メッセージID.必須項目エラー, "組")

                        CustomSetActiveCell(intRow, 1, True)
                        Me.Focus()
                        Return False
                    End If

                    ' Subject must have both a value and display text.
                    If Me.ActiveSheet.Cells(intRow, 2).Value Is Nothing OrElse String.IsNullOrEmpty(CStr(Me.ActiveSheet.Cells(intRow, 2).Value)) OrElse _
                            String.IsNullOrEmpty(Me.ActiveSheet.Cells(intRow, 2).Text()) Then
                        ComShare.MS.clsMsg.ShowMessage(Me.FindForm(), ComShare.MS.clsMsg.メッセージID.必須項目エラー, "教科")

                        CustomSetActiveCell(intRow, 2, True)
                        Me.Focus()
                        Return False
                    End If

                    ' For grades other than "0", grade, class and "_" subject form a key that must
                    ' be unique. For example, grade 2, class 1 and subject 5 give "21_5". Grade-0
                    ' rows may repeat.
                    If Me.ActiveSheet.Cells(intRow, 0).Value.ToString <> "0" Then
                        Dim wKey As String = Me.ActiveSheet.Cells(intRow, 0).Value.ToString & Me.ActiveSheet.Cells(intRow, 1).Value.ToString _
                                                     & "_" & Me.ActiveSheet.Cells(intRow, 2).Value.ToString

                        If lstKBN.Contains(wKey) Then
                            ComShare.MS.clsMsg.ShowMessage(Me.FindForm(), ComShare.MS.clsMsg.メッセージID.重複エラー, "学年・組・教科")

                            CustomSetActiveCell(intRow, 0, True)
                            Me.Focus()
                            Return False
                        End If

                        lstKBN.Add(wKey)
                    End If

                    If MSB IsNot Nothing Then
                        Dim ls As List(Of JD_JIKANWARI) = P_CL.L_JD_JIKANWARI.FindListSubjectSeqNo(MSB.SubjectSeqNo)

                        If ls.Count > 0 Then

                            ' A scratch object reads the cells so MSB is compared without being
                            ' changed.
                            Dim wM As New JD_MSUBJECT
                            SaveToCalss(intRow, wM)

                            ' For rows used by a timetable, a subject change is refused only when
                            ' the old or new code is 99. For example, 5 to 99 is refused, but 5 to
                            ' 7 is allowed.
                            If MSB.SubjectCd <> wM.SubjectCd AndAlso (MSB.SubjectCd = 99 OrElse wM.SubjectCd = 99) Then
                                ComShare.MS.clsMsg.ShowMessage(Me.FindForm(), ComShare.MS.clsMsg.メッセージID.データ削除不可)

                                CustomSetActiveCell(intRow, 2, True)
                                Me.Focus()
                                Return False

                            End If

                        End If

                    End If
                End If



            End If
        Next


        ' Reached only when every row passed, so the list is rebuilt from scratch.
        P_CL.L_JD_MSUBJECT.LIST.Clear()

        Dim intSort As Integer = 1

        For intRow As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1

            Dim MSB As JD_MSUBJECT = DirectCast(Me.ActiveSheet.Rows(intRow).Tag, JD_MSUBJECT)

            ' Every row with a name is kept, total rows included. Objects are reused from Tags, so
            ' their SubjectSeqNo values survive.
            If String.IsNullOrEmpty(Me.ActiveSheet.Cells(intRow, 3).Text()) = False Then

                If MSB Is Nothing Then
                    MSB = New JD_MSUBJECT
                    MSB.TeacherId = G_TeacherId
                    MSB.Nendo = G_Nendo
                    MSB.SubjectSeqNo = 0
                End If

                SaveToCalss(intRow, MSB)

                ' Sort numbers are consecutive over the kept rows only. For example, named rows 1,
                ' 3 and 4 get sort values 1, 2 and 3.
                MSB.Sort = intSort
                P_CL.L_JD_MSUBJECT.LIST.Add(MSB)
                intSort += 1

            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Fills each non-total row that has no grade with a placeholder: grade "0", empty class,
    ''' subject "99", and a full-width counter as the name.
    ''' </summary>
    Public Sub SetDummyData()
        Dim num As Integer = 1
        For intRow As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1
            If CBool(Me.ActiveSheet.Cells(intRow, 4).Value) Then
                Continue For
            End If

            If Me.ActiveSheet.Cells(intRow, 0).Value Is Nothing OrElse String.IsNullOrEmpty(CStr(Me.ActiveSheet.Cells(intRow, 0).Value)) Then
                Me.ActiveSheet.Cells(intRow, 0).Value = "0"
                ' Passing Nothing gives grade 0, so the dropdowns hold only "-" and "その他",
                ' matching the values written next.
                SetComoboData(intRow, Nothing, String.Empty)
                Me.ActiveSheet.Cells(intRow, 1).Value = String.Empty
                Me.ActiveSheet.Cells(intRow, 2).Value = "99"
                ' The counter advances only for filled rows, giving names "１", "２" and so on; any
                ' name already typed in such a row is overwritten.
                Me.ActiveSheet.Cells(intRow, 3).Text = StrConv(num.ToString, VbStrConv.Wide)
                num += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Empties the name of each non-total row whose grade is "0", so SaveToClass drops those rows.
    ''' </summary>
    Public Sub Clearその他()

        For intRow As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1
            If CBool(Me.ActiveSheet.Cells(intRow, 4).Value) Then
                Continue For
            End If

            If Me.ActiveSheet.Cells(intRow, 0).Value IsNot Nothing AndAlso Me.ActiveSheet.Cells(intRow, 0).Value = "0" Then
                Me.ActiveSheet.Cells(intRow, 3).Text = String.Empty
            End If

        Next

    End Sub
    ''' <summary>
    ''' Builds the grade/class/subject triples that SetComoboData filters. All クラス1 entries come
    ''' first and then the クラス2 entries, and duplicates are left for SetComoboData to skip.
    ''' </summary>
    Public Class SenkaClassList
        Inherits List(Of SenkaClass)

        Public Sub New()

            Dim CL As List(Of ComTeacher.TC_CLASS) = ComDB.DBGlobal.G_TC.L_TC_CLASS.LIST
            Dim SEN As List(Of ComTeacher.TC_SENKA)
            For Each dat As ComTeacher.TC_CLASS In CL
                ' Classes of kind クラス1 get one triple per entry FindList returns for their grade.
                If dat.ClassKbn.ToString <> ComShare.CS.InputCharTypeExtend.ToID(clsCst.クラス区分.クラス1) Then
                    Continue For
                End If

                SEN = ComDB.DBGlobal.G_TC.L_TC_SENKA.FindList(dat.Nen, -1)


                For Each d As ComTeacher.TC_SENKA In SEN

                    Dim obj As New SenkaClass
                    obj.Nen = dat.Nen
                    obj.Kumi = dat.Kumi
                    obj.SubjectCd = d.SubjectCd
                    Me.Add(obj)

                Next
            Next

            ' Classes of kind クラス2 add a single triple using the class's own SubjectCd.
            For Each dat As ComTeacher.TC_CLASS In CL

                If dat.ClassKbn.ToString <> ComShare.CS.InputCharTypeExtend.ToID(clsCst.クラス区分.クラス2) Then
                    Continue For
                End If

                Dim obj As New SenkaClass
                obj.Nen = dat.Nen
                obj.Kumi = dat.Kumi
                obj.SubjectCd = dat.SubjectCd
                Me.Add(obj)

            Next

        End Sub

    End Class

    ''' <summary>
    ''' Holds one grade, class and subject code triple.
    ''' </summary>
    Public Class SenkaClass
        Public Property Nen As Integer

        Public Property SubjectCd As Integer

        Public Property Kumi As String

    End Class

End Class
