' Edits one day's list of JD_MODULE entries (P_SYUUAN) in a FarPoint Spread grid. Row 0 is a
' frozen header. Each later row either carries its module in Rows(r).Tag or is a trailing empty
' row with a Nothing tag, which is used to add a new entry. The caller sets the P_ properties,
' calls Initialize to lay out the seven columns (subject or class, minutes, unit, めあて, category,
' moral items, delete button) and then calls SetModule to paint one row per module. Clicks open
' menus built by the SyuuanSpread base; the overridden click handlers write the choice into the
' row's module, repaint the row through PaintModule and push the list to P_BAR. CheckInputData
' validates the rows and copies the めあて column back into each module.
Imports ComClass
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports ComTangen
Imports ComTeacher
Imports FarPoint.Win.Spread

Public Class DetailSpread
    Inherits SyuuanSpread

    ''' <summary>
    ''' Only 0 is tested: SetBackColor uses the 予定 colors when it is 0 and the 実施 colors for any
    ''' other value.
    ''' </summary>
    Public Property P_YJ As Integer     '予定(0)／実施(1)

    '先科かどうか
    Public Property P_SENKA As Boolean = False
    ''' <summary>ログインしている先生</summary>
    Public Property P_TCN As TCN
    ''' <summary>
    ''' Supplies L_JD_MSUBJECT, which rows use to resolve their subject by G_Nen and SubjectSeqNo,
    ''' and L_JD_SYUUAN_JUNKYO, which KamokuMenuClick reads.
    ''' </summary>
    Public Property P_CL As CL
    ''' <summary>
    ''' Read here only to hand it on to the F_TangenInfo dialog opened from columns 4 and 5.
    ''' </summary>
    Public Property P_FX As FX

    ''' <summary>
    ''' The module list the grid edits in place. Rows started through the subject menu are appended
    ''' to it, DeleteRow removes from it, and CheckInputData adds a filler entry when it ends up
    ''' empty.
    ''' </summary>
    Public Property P_SYUUAN As LIST_JD_MODULE
    ''' <summary>
    ''' Passed unchanged to CreateTangenMenu whenever the unit menu is built.
    ''' </summary>
    Public Property P_WK As TangenMeateWeek

    ''' <summary>
    ''' Optional; when set, it is handed the whole module list after each change to rows or minutes,
    ''' so it stays in step with the grid.
    ''' </summary>
    Public Property P_BAR As KamokuBarEx
    ''' <summary>週案対象コマ数</summary>
    Public Property P_KOMA As Integer
    ''' <summary>標準１時数の分数</summary>
    Public Property P_標準１時数の分数 As Integer

    ''' <summary>
    ''' Together with P_SENKA, a non-Nothing value switches the grid to the class layout: taller
    ''' rows, a hidden column 1, the header 'クラス' and no row cap. A SubjectCd of 99 also changes how
    ''' empty rows and sequence numbers are handled.
    ''' </summary>
    Public Property P_SUBJECT As JD_MSUBJECT

    ''' <summary>
    ''' Read-only input to SetManualTangenKaisu. Keys are built the same way as there (subject code,
    ''' or the sequence number for 管理職, then '_' and the unit name). value(0) is a count to add to,
    ''' and value(1) is the Kaisuu offset that numbering continues from.
    ''' </summary>
    Public Property P_TANGENDIC As Generic.Dictionary(Of String, Integer())

    ''' <summary>
    ''' Pixel sizes. 行高さ1 is the header row height and 行高さ2 the data row height in the class layout;
    ''' the width constants follow the column order of the header.
    ''' </summary>
    Private Const 行高さ1 As Integer = 24
    Private Const 行高さ2 As Integer = 36
    Private Const 科目幅 As Integer = 80
    Private Const 分数幅 As Integer = 80
    Private Const 単元幅 As Integer = 200
    Private Const めあて幅 As Integer = 240
    Private Const カテゴリー幅 As Integer = 120
    Private Const 道徳幅 As Integer = 120

    ''' <summary>
    ''' Rebuilt on every column-0 click, so it reflects P_SUBJECT at that moment.
    ''' </summary>
    Private _KamokuMenu As ContextMenuStrip = Nothing
    ''' <summary>
    ''' Built once in Initialize from P_KOMA and the standard minutes, so those properties must be
    ''' assigned before Initialize runs.
    ''' </summary>
    Private _MinuteMenu As ContextMenuStrip = Nothing
    ''' <summary>
    ''' Shared by every delete cell that shows no button (empty rows and subject-code-0 rows); its
    ''' default back color is the not-editable color.
    ''' </summary>
    Private _TextType As ComSpread.CustomTextCellType
    ''' <summary>
    ''' Shared button type put on column 6 of rows whose SubjectCd is not 0; a click on it reaches
    ''' OnButtonClicked.
    ''' </summary>
    Private _ButtonType As FarPoint.Win.Spread.CellType.ButtonCellType

    ''' <summary>
    ''' Sets up the header and the layout only. P_SENKA, P_SUBJECT, P_KOMA and P_標準１時数の分数 are read
    ''' here, so they must be assigned first, and SetModule must follow to fill the data rows.
    ''' </summary>
    Public Sub Initialize(ByVal f As ComControl.ComHimaSubFormA)
        Call MyBase.Initialize()
        Me.EditMode = True
        Me.EditModePermanent = True
        Me.SetContextMenu = False

        ' Column indexes used only for the ArrangeColumnWidth call; the rest of the class uses the
        ' literal numbers 0 to 6 in the same order.
        Const 科目 As Integer = 0
        Const 分数 As Integer = 1
        Const 単元 As Integer = 2
        Const めあて As Integer = 3
        Const カテゴリー = 4
        Const 道徳 = 5
        Const 削除 = 6

        ' Starts from the header row alone; SetModule adds the data rows.
        Me.ActiveSheet.RowCount = 1
        Me.ActiveSheet.ColumnCount = 7

        Me.ActiveSheet.FrozenRowCount = 1

        Me.ActiveSheet.Rows(0).Height = 行高さ1
        ' The class layout gets a fixed 36-pixel row. Otherwise the default height is a third of
        ' what remains below the header, so three data rows fill the control; for example, a
        ' 134-pixel control gives (134 - 2 - 24) / 3 = 36.
        If Me.P_SENKA AndAlso Me.P_SUBJECT IsNot Nothing Then
            CType(Me.ActiveSheet.Rows.Default, Row).Height = 行高さ2
        Else
            Me.ActiveSheet.Rows.Default.Height =
            (Me.Size.Height - 2 - 行高さ1) / 3
        End If

        Me.ActiveSheet.Columns(0).Width = 科目幅
        Me.ActiveSheet.Columns(1).Width = 分数幅
        Me.ActiveSheet.Columns(1).Visible = True
        Me.ActiveSheet.Columns(2).Width = 単元幅
        Me.ActiveSheet.Columns(3).Width = めあて幅
        Me.ActiveSheet.Columns(4).Width = カテゴリー幅
        Me.ActiveSheet.Columns(5).Width = 道徳幅
        Me.ActiveSheet.Columns(6).Width = 60

        Me._TextType = New ComSpread.CustomTextCellType
        Me._TextType.DefaultBackColor = ComShare.CS.clsCst.Color_編集不可
        Me._ButtonType = New FarPoint.Win.Spread.CellType.ButtonCellType
        Me._ButtonType.Text = "削除"

        ' The minutes column is both hidden and given zero width in the class layout.
        If Me.P_SENKA AndAlso Me.P_SUBJECT IsNot Nothing Then
            Me.ActiveSheet.Columns(1).Width = 0
            Me.ActiveSheet.Columns(1).Visible = False
        End If

        With Me.ActiveSheet

            Call Me.CustomCellSetText(0, 0, 0, 6, _
                         CellHorizontalAlignment.Center, _
                         CellVerticalAlignment.Center, _
                         FarPoint.Win.TextOrientation.TextHorizontal, False, False, _
                         "ＭＳ ゴシック", 10, FontStyle.Regular, ImeMode.Hiragana, True, False)

            .Cells(0, 0, 0, 6).BackColor = SyuuanSpread.CLR_ヘッダ

            If Me.P_SENKA AndAlso Me.P_SUBJECT IsNot Nothing Then
                .Cells(0, 0).Text = "クラス"
            Else
                .Cells(0, 0).Text = "科目"
            End If
            .Cells(0, 1).Text = "授業時間"
            .Cells(0, 2).Text = "単元"
            .Cells(0, 3).Text = "めあて"
            .Cells(0, 4).Text = "カテゴリー"
            .Cells(0, 5).Text = "道徳内容項目"
            .Cells(0, 6).Text = ""

            ' Draws grid lines only over the rows present now, which at this point is the header
            ' row alone.
            Call Me.CustomCellSetLineOnly(0, 0, Me.ActiveSheet.RowCount - 1, Me.ActiveSheet.ColumnCount - 1, _
                ComShare.CS.clsCst.Color_パワーアップ罫線, 1, True, True, True, True)

        End With

        Me._MinuteMenu = Me.CreateMinuteMenu(Me.P_KOMA, Me.P_標準１時数の分数)

        Call Me.ArrangeColumnWidth(New Integer() {科目, 分数, 単元, カテゴリー, 道徳, 削除})
        Call Me.CustomSaveBackColorAll()

    End Sub

    Protected Overrides Function ControlArrowKey() As Boolean
        Return False
    End Function
    Protected Overrides Function ControlEnterKey() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Rebuilds all data rows from P_SYUUAN in list order, so data row r holds item r - 1. Any
    ''' earlier rows below the header are dropped first.
    ''' </summary>
    Public Sub SetModule()

        Dim linModule As JD_MODULE
        Dim intRow As Integer

        Me.ActiveSheet.RowCount = 1

        If Me.P_SYUUAN.Count > 0 Then

            Me.ActiveSheet.Rows.Add(1, Me.P_SYUUAN.Count)
            intRow = 1

            For Each linModule In Me.P_SYUUAN
                Call Me.PaintModule(intRow, linModule)
                intRow += 1
            Next

        End If

        ' AndAlso binds tighter than OrElse, so an empty row is added unless the grid is in the
        ' class layout with subject code 99 and already has modules. Short-circuiting keeps
        ' P_SUBJECT from being read when it is Nothing.
        If Not Me.P_SENKA OrElse Me.P_SENKA AndAlso Me.P_SUBJECT Is Nothing OrElse _
           Me.P_SUBJECT.SubjectCd <> 99 OrElse _
           Me.P_SYUUAN.Count = 0 Then
            Call Me.AddEmptyRow()
        End If

        If Me.P_BAR IsNot Nothing Then
            Me.P_BAR.SetModule(Me.P_CL, Me.P_KOMA, Me.P_SYUUAN)
        End If

        ' Leaves row 1, column 0 active; that is either the first module or the empty row.
        Call Me.CustomSetActiveCell(1, 0, False)

    End Sub

    ''' <summary>
    ''' Repaints one row entirely from its module: SetCellType resets the cell types and colors,
    ''' each column is rewritten from MDL, and the locks are reapplied. Callers that change MDL
    ''' therefore only need to call this. Column 3 is overwritten with MDL.Comment, so any typed めあて
    ''' must be copied into MDL.Comment before calling.
    ''' </summary>
    Private Sub PaintModule(ByVal intRow As Integer, ByVal MDL As JD_MODULE)

        Me.SetCellType(intRow)
        Me.ActiveSheet.Rows(intRow).Tag = MDL

        Dim tgtMSUBJECT As JD_MSUBJECT

        ' This is the cell type SetCellType just installed; PaintFrame is switched off on it once
        ' the subject has been painted.
        Dim cellKamoku As ComSpread.CustomTextCellType = Me.ActiveSheet.Cells(intRow, 0).CellType

        If Me.P_SENKA AndAlso Me.P_SUBJECT Is Nothing Then
            Me.PaintKamoku(Me.P_CL, intRow, 0, 1, MDL, False, True)
        Else
            Me.PaintKamoku(Me.P_CL, intRow, 0, 0, MDL, False, True)
        End If

        cellKamoku.PaintFrame = False


        ' The resolved subject is stored in the column-0 cell Tag, where OnEditModeOn and the
        ' column-2 click read it back. It is looked up by the global year and the module's
        ' sequence number.
        tgtMSUBJECT = Me.P_CL.L_JD_MSUBJECT.FindDataEx _
            (ComShare.GL.clsGlobal.G_Nen, MDL.SubjectSeqNo)
        Me.ActiveSheet.Cells(intRow, 0).Tag = tgtMSUBJECT

        Me.PaintMinute(intRow, 1, MDL)
        Me.PaintTangenName(intRow, 2, MDL)
        Me.ActiveSheet.Cells(intRow, 3).Text = MDL.Comment
        Me.PaintCategoryName(intRow, 4, MDL)
        Me.PaintDotokuName(intRow, 5, MDL)

        ' Minutes and めあて are editable on every painted row; the unit column stays locked for 管理職
        ' users when the subject code is 99.
        Me.LockCellEx(intRow, 1, False)

        If G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.管理職) Then
            If MDL.SubjectCd = 99 Then
                Me.LockCellEx(intRow, 2, True)
            Else
                Me.LockCellEx(intRow, 2, False)
            End If
        Else
            Me.LockCellEx(intRow, 2, False)
        End If

        Me.LockCellEx(intRow, 3, False)

        ' Subject code 0 rows get no delete button and locked category and moral cells. This is
        ' the same code CheckInputData gives the filler module it adds to an empty list.
        If MDL.SubjectCd = 0 Then
            Me.LockCellEx(intRow, 4, True)
            Me.LockCellEx(intRow, 5, True)
            Me.ActiveSheet.Cells(intRow, 6).CellType = Me._TextType
            Me.ActiveSheet.Cells(intRow, 6).Locked = True
            Me.LockCellEx(intRow, 6, True)
        Else
            ' Category and moral cells open the F_TangenInfo dialog, so they are unlocked only for
            ' textbook units, not for an empty unit or a hand-typed one ("MI").
            If String.IsNullOrEmpty(MDL.TangenCd) OrElse MDL.TangenCd = "MI" Then
                Me.LockCellEx(intRow, 4, True)
                Me.LockCellEx(intRow, 5, True)
            Else
                Me.LockCellEx(intRow, 4, False)
                Me.LockCellEx(intRow, 5, False)
            End If
            Me.ActiveSheet.Cells(intRow, 6).CellType = Me._ButtonType
            Me.ActiveSheet.Cells(intRow, 6).Locked = False
            Me.LockCellEx(intRow, 6, False)
        End If

        Me.CustomSaveBackColorRow(intRow)
    End Sub
    ''' <summary>
    ''' Resets the cell types and fonts on the row and turns the delete cell into a locked plain
    ''' text cell; PaintModule or AddEmptyRow then set the real locks and the button. Columns 3 to 5
    ''' are top-aligned in a 9.75-point font, unlike columns 0 to 2.
    ''' </summary>
    Private Sub SetCellType(ByVal intRow As Integer)

        Call Me.CustomCellSetText(intRow, 0, CellHorizontalAlignment.Center, _
                   CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, _
                   False, False, "ＭＳ ゴシック", 10, FontStyle.Regular, ImeMode.Hiragana, True, True)

        Call Me.CustomCellSetText(intRow, 1, _
                   CellHorizontalAlignment.Center, CellVerticalAlignment.Center, _
                   FarPoint.Win.TextOrientation.TextHorizontal, False, False, _
                    "ＭＳ ゴシック", 10, FontStyle.Regular, ImeMode.Hiragana, True, True)

        Call Me.CustomCellSetText(intRow, 2, _
                    CellHorizontalAlignment.Left, CellVerticalAlignment.Center, _
            FarPoint.Win.TextOrientation.TextHorizontal, False, True, _
                    "ＭＳ ゴシック", 10, FontStyle.Regular, ImeMode.Hiragana, True, True)

        Call Me.CustomCellSetText(intRow, 3, CellHorizontalAlignment.Left, CellVerticalAlignment.Top, _
                        FarPoint.Win.TextOrientation.TextHorizontal, True, True, _
                        "ＭＳ ゴシック", 9.75, FontStyle.Regular, ImeMode.Hiragana, False, True)

        Call Me.CustomCellSetText(intRow, 4, CellHorizontalAlignment.Left, CellVerticalAlignment.Top, _
                       FarPoint.Win.TextOrientation.TextHorizontal, True, True, _
                       "ＭＳ ゴシック", 9.75, FontStyle.Regular, ImeMode.Hiragana, True, False)

        Call Me.CustomCellSetText(intRow, 5, CellHorizontalAlignment.Left, CellVerticalAlignment.Top, _
                        FarPoint.Win.TextOrientation.TextHorizontal, True, True, _
                        "ＭＳ ゴシック", 9.75, FontStyle.Regular, ImeMode.Hiragana, True, False)

        Me.ActiveSheet.Cells(intRow, 6).CellType = Me._TextType
        Me.ActiveSheet.Cells(intRow, 6).Font = New Font("ＭＳ ゴシック", 10)
        Me.ActiveSheet.Cells(intRow, 6).Locked = True
        Me.LockCellEx(intRow, 6, True)

        Call SetBackColor(intRow)

    End Sub
    ''' <summary>
    ''' Column 6 is skipped, so the delete cell keeps the color of its own cell type.
    ''' </summary>
    Private Sub SetBackColor(ByVal intRow As Integer)

        For intCol As Integer = 0 To 5
            Me.SetBackColor(intRow, intCol)
        Next

    End Sub
    ''' <summary>
    ''' Only column 2 can take the hand-typed unit colors, and only when the row's module has
    ''' TangenCd "MI"; every other cell gets the plain 予定 or 実施 color chosen by P_YJ. The color is
    ''' written both to the cell and to its cell type's DefaultBackColor. The cast expects a
    ''' CustomTextCellType, which columns 0 to 5 hold after SetCellType.
    ''' </summary>
    Private Sub SetBackColor(ByVal intRow As Integer, ByVal intCol As Integer)

        Dim blnIsManualTangen As Boolean = False

        If intCol = 2 Then

            Dim MDL As JD_MODULE = CType(Me.ActiveSheet.Rows(intRow).Tag, JD_MODULE)

            If MDL IsNot Nothing AndAlso _
               MDL.TangenCd = "MI" Then
                blnIsManualTangen = True
            End If

        End If

        Dim cellType As ComSpread.CustomTextCellType

        If blnIsManualTangen Then
            If Me.P_YJ = 0 Then
                Me.ActiveSheet.Cells(intRow, intCol).BackColor = SyuuanMainSpread.Color_手入力単元予定
                cellType = Me.ActiveSheet.Cells(intRow, intCol).CellType
                cellType.DefaultBackColor = SyuuanMainSpread.Color_手入力単元予定
            Else
                Me.ActiveSheet.Cells(intRow, intCol).BackColor = SyuuanMainSpread.Color_手入力単元実施
                cellType = Me.ActiveSheet.Cells(intRow, intCol).CellType
                cellType.DefaultBackColor = SyuuanMainSpread.Color_手入力単元実施
            End If
        Else
            If Me.P_YJ = 0 Then
                Me.ActiveSheet.Cells(intRow, intCol).BackColor = SyuuanMainSpread.Color_予定週案
                cellType = Me.ActiveSheet.Cells(intRow, intCol).CellType
                cellType.DefaultBackColor = SyuuanMainSpread.Color_予定週案
            Else
                Me.ActiveSheet.Cells(intRow, intCol).BackColor = SyuuanMainSpread.Color_実施週案
                cellType = Me.ActiveSheet.Cells(intRow, intCol).CellType
                cellType.DefaultBackColor = SyuuanMainSpread.Color_実施週案

            End If
        End If


    End Sub

    ''' <summary>
    ''' Appends one empty row with a Nothing tag on which only column 0 is left unlocked, so a
    ''' subject can be chosen there to start a new module.
    ''' </summary>
    Private Sub AddEmptyRow()

        ' 先科でないか、先科で科目指定がない場合
        If Not Me.P_SENKA OrElse Me.P_SENKA AndAlso Me.P_SUBJECT Is Nothing Then
            ' Row cap outside the class layout: no row is added once there are three data rows, or
            ' two when P_KOMA is 5.
            If Me.ActiveSheet.RowCount = Me.ActiveSheet.FrozenRowCount + 3 Then
                Exit Sub
            ElseIf Me.P_KOMA = 5 Then
                If Me.ActiveSheet.RowCount = Me.ActiveSheet.FrozenRowCount + 2 Then
                    Exit Sub
                End If
            End If
        End If

        Me.ActiveSheet.Rows.Add(Me.ActiveSheet.RowCount, 1)
        Me.SetCellType(Me.ActiveSheet.RowCount - 1)
        Me.LockCell(Me.ActiveSheet.RowCount - 1, 1, True)
        Me.LockCell(Me.ActiveSheet.RowCount - 1, 2, True)
        Me.LockCell(Me.ActiveSheet.RowCount - 1, 3, True)
        Me.LockCell(Me.ActiveSheet.RowCount - 1, 4, True)
        Me.LockCell(Me.ActiveSheet.RowCount - 1, 5, True)
        Me.LockCell(Me.ActiveSheet.RowCount - 1, 6, True)
        ' The Nothing tag marks this as the empty row for IsCanSelect, OnCellClick,
        ' KamokuMenuClick and every row loop.
        Me.ActiveSheet.Rows(Me.ActiveSheet.RowCount - 1).Tag = Nothing

    End Sub
    ''' <summary>
    ''' Minutes show as, for example, '45分'; zero shows as a blank cell.
    ''' </summary>
    Private Sub PaintMinute(ByVal intRow As Integer, ByVal intCol As Integer, ByVal MDL As JD_MODULE)
        If MDL.Minutes <> 0 Then
            Me.ActiveSheet.Cells(intRow, intCol).Text = MDL.Minutes.ToString & "分"
        Else
            Me.ActiveSheet.Cells(intRow, intCol).Text = String.Empty

        End If
    End Sub
    ''' <summary>
    ''' Renumbers hand-typed units ("MI" with a name). The first pass counts modules per key,
    ''' starting from P_TANGENDIC's count and offset when the key already exists there. The second
    ''' pass hands out Kaisuu as a running number and Jisu as the total. Example: P_TANGENDIC holds
    ''' {2, 2} for the key and two modules share it; the first pass yields {4, 2}, and the second
    ''' gives Kaisuu 3 and 4, both with Jisu 4. Without a P_TANGENDIC entry, the same two modules
    ''' get Kaisuu 1 and 2 with Jisu 2.
    ''' </summary>
    Private Sub SetManualTangenKaisu()

        '手入力の単元を拾っておく
        Dim manualDic As New Generic.Dictionary(Of String, Integer())

        Dim linModule As JD_MODULE
        For Each linModule In Me.P_SYUUAN
            If linModule.TangenCd = "MI" AndAlso
               Not String.IsNullOrEmpty(linModule.TangenNm) Then
                Dim key As String = linModule.SubjectCd.ToString & "_" & linModule.TangenNm
                ' 管理職 users key on the sequence number instead of the subject code. Both passes
                ' must build the key the same way, or the lookup in the second pass fails.
                If G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.管理職) Then
                    key = linModule.SubjectSeqNo.ToString & "_" & linModule.TangenNm
                End If
                If manualDic.ContainsKey(key) Then
                    Dim value As Integer() = manualDic.Item(key)
                    value(0) += 1
                Else
                    '既存の手入力中単元と重複するかどうか調べる
                    If Me.P_TANGENDIC.ContainsKey(key) Then
                        Dim value As Integer() = Me.P_TANGENDIC.Item(key)
                        ' A new array is stored, so the array held in P_TANGENDIC is not changed.
                        manualDic.Add(key, New Integer() {value(0) + 1, value(1)})
                    Else
                        manualDic.Add(key, New Integer() {1, 0})
                    End If
                End If
            End If
        Next

        '最後に割り当てる
        For Each linModule In Me.P_SYUUAN
            If linModule.TangenCd = "MI" AndAlso
               Not String.IsNullOrEmpty(linModule.TangenNm) Then
                Dim key As String = linModule.SubjectCd.ToString & "_" & linModule.TangenNm
                If G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.管理職) Then
                    key = linModule.SubjectSeqNo.ToString & "_" & linModule.TangenNm
                End If
                Dim value As Integer() = manualDic.Item(key)
                value(1) += 1
                linModule.Jisu = value(0)
                linModule.Kaisuu = value(1)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Repaints column 2 on every data row; empty rows are skipped by their Nothing tag.
    ''' </summary>
    Private Sub PaintTangenName()
        For Rw As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1
            Dim MDL As JD_MODULE = CType(Me.ActiveSheet.Rows(Rw).Tag, JD_MODULE)
            If MDL IsNot Nothing Then
                Call Me.PaintTangenName(Rw, 2, MDL)
            End If
        Next
    End Sub
    ''' <summary>
    ''' With no unit, the cell is blank and locked. A hand-typed unit shows the module's own name
    ''' and stays editable. A textbook unit is looked up by subject code and unit code and shown
    ''' locked, but only when the subject has no sub-subjects. The background is recolored last
    ''' because switching to or from "MI" changes the column color.
    ''' </summary>
    Private Sub PaintTangenName(ByVal intRow As Integer, ByVal intCol As Integer, ByVal MDL As JD_MODULE)

        If Not String.IsNullOrEmpty(MDL.TangenCd) Then

            Dim tgtMSUBJECT As JD_MSUBJECT = Me.P_CL.L_JD_MSUBJECT.FindDataEx _
                (ComShare.GL.clsGlobal.G_Nen, MDL.SubjectSeqNo)

            If MDL.TangenCd = "MI" Then
                Me.ActiveSheet.Cells(intRow, intCol).Text = MDL.GetTangenName
                Me.ActiveSheet.Cells(intRow, intCol).Locked = False
            Else
                If tgtMSUBJECT.GetSubKamokuCount = 0 Then
                    Dim tgtKYO As TC_KYOUKASHO_TANGEN

                    tgtKYO = Me.P_TCN.L_TC_KYOUKASHO_TANGEN.FindData _
                        (MDL.SubjectCd, MDL.TangenCd)

                    Me.ActiveSheet.Cells(intRow, intCol).Text = Me.GetTangenName(tgtKYO, MDL)
                Else
                    Me.ActiveSheet.Cells(intRow, intCol).Text = String.Empty
                End If
                Me.ActiveSheet.Cells(intRow, intCol).Locked = True
            End If

        Else
            Me.ActiveSheet.Cells(intRow, intCol).Text = String.Empty
            Me.ActiveSheet.Cells(intRow, intCol).Locked = True
        End If

        Call Me.SetBackColor(intRow, intCol)

    End Sub

    Private Sub PaintCategoryName()
        For Rw As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1
            Dim MDL As JD_MODULE = CType(Me.ActiveSheet.Rows(Rw).Tag, JD_MODULE)
            If MDL IsNot Nothing Then
                Call Me.PaintCategoryName(Rw, 4, MDL)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Category names come from the classification ids for this unit code and division number,
    ''' resolved in the textbook unit's year and joined with CRLF. Hand-typed units and subjects
    ''' with sub-subjects show nothing. If the textbook unit is not found, the cell text is left as
    ''' it was.
    ''' </summary>
    Private Sub PaintCategoryName(ByVal intRow As Integer, ByVal intCol As Integer, ByVal MDL As JD_MODULE)

        If Not String.IsNullOrEmpty(MDL.TangenCd) Then

            Dim tgtMSUBJECT As JD_MSUBJECT = Me.P_CL.L_JD_MSUBJECT.FindDataEx _
                (ComShare.GL.clsGlobal.G_Nen, MDL.SubjectSeqNo)

            If MDL.TangenCd = "MI" Then
                Me.ActiveSheet.Cells(intRow, intCol).Text = String.Empty
            Else
                If tgtMSUBJECT.GetSubKamokuCount = 0 Then

                    Dim tgtKYO As TC_KYOUKASHO_TANGEN
                    tgtKYO = Me.P_TCN.L_TC_KYOUKASHO_TANGEN.FindData _
                        (MDL.SubjectCd, MDL.TangenCd)
                    If tgtKYO IsNot Nothing Then
                        Dim lst As List(Of Integer)
                        lst = Me.P_TCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.GetBunruiId _
                            (MDL.TangenCd, MDL.BunkatuNo)
                        Me.ActiveSheet.Cells(intRow, intCol).Text = _
                            Me.P_TCN.L_TC_BUNRUI_KOMOKU.GetNames(tgtKYO.Nen, lst, vbCrLf)
                    End If
                Else
                    Me.ActiveSheet.Cells(intRow, intCol).Text = String.Empty
                End If
            End If

        Else
            Me.ActiveSheet.Cells(intRow, intCol).Text = String.Empty
        End If
    End Sub

    Private Sub PaintDotokuName()
        For Rw As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1
            Dim MDL As JD_MODULE = CType(Me.ActiveSheet.Rows(Rw).Tag, JD_MODULE)
            If MDL IsNot Nothing Then
                Call Me.PaintDotokuName(Rw, 5, MDL)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Follows the same pattern as PaintCategoryName, but reads moral content item ids and joins
    ''' the names with commas.
    ''' </summary>
    Private Sub PaintDotokuName(ByVal intRow As Integer, ByVal intCol As Integer, ByVal MDL As JD_MODULE)

        If Not String.IsNullOrEmpty(MDL.TangenCd) Then

            Dim tgtMSUBJECT As JD_MSUBJECT = Me.P_CL.L_JD_MSUBJECT.FindDataEx _
                (ComShare.GL.clsGlobal.G_Nen, MDL.SubjectSeqNo)

            If MDL.TangenCd = "MI" Then
                Me.ActiveSheet.Cells(intRow, intCol).Text = String.Empty
            Else
                If tgtMSUBJECT.GetSubKamokuCount = 0 Then

                    Dim tgtKYO As TC_KYOUKASHO_TANGEN
                    tgtKYO = Me.P_TCN.L_TC_KYOUKASHO_TANGEN.FindData _
                        (MDL.SubjectCd, MDL.TangenCd)
                    If tgtKYO IsNot Nothing Then
                        Dim lst As List(Of Integer)
                        lst = Me.P_TCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.GetDotokuiId _
                            (MDL.TangenCd, MDL.BunkatuNo)

                        Me.ActiveSheet.Cells(intRow, intCol).Text =
                            ComDB.DBGlobal.G_SY.L_SY_DOTOKU_NAIYO_KOMOKU.GetNames(tgtKYO.Nen, lst, ",", True)

                    End If
                Else
                    Me.ActiveSheet.Cells(intRow, intCol).Text = String.Empty
                End If
            End If

        Else
            Me.ActiveSheet.Cells(intRow, intCol).Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Runs when an editor opens. On column 2 it attaches the unit menu to the editor and seeds the
    ''' editor with the raw unit name; on column 3 it attaches the めあて menu.
    ''' </summary>
    Protected Overrides Sub OnEditModeOn(ByVal e As System.EventArgs)

        MyBase.OnEditModeOn(e)

        Select Case Me.ActiveSheet.ActiveColumnIndex
            Case 2
                Dim MDL As JD_MODULE = CType(Me.ActiveSheet.Rows(Me.ActiveSheet.ActiveRowIndex).Tag, JD_MODULE)
                If True Then

                    ' The subject comes from the column-0 Tag set in PaintModule. The menu
                    ' receives the stored sequence number as it is, whereas the click path first
                    ' converts it with 科目連番変換.
                    Dim sbj As JD_MSUBJECT = CType(Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, 0).Tag, JD_MSUBJECT)
                    Me.EditingControl.ContextMenuStrip = Me.CreateTangenMenu _
                        (Me.P_TCN, Me.P_WK, sbj.Nen, sbj.SubjectCd, sbj.SubjectSeqNo, Me.P_SYUUAN, True)
                Else
                    Me.EditingControl.ContextMenuStrip = Me.em
                End If

                ' The editor shows the unit name as stored in the textbook table, not the text
                ' painted by GetTangenName; a hand-typed unit shows its TangenNm.
                If MDL.TangenCd <> "MI" Then '単元コード
                    If True Then
                        Dim tgtKYO As TC_KYOUKASHO_TANGEN

                        tgtKYO = Me.P_TCN.L_TC_KYOUKASHO_TANGEN.FindData _
                            (MDL.SubjectCd, MDL.TangenCd)

                        If tgtKYO IsNot Nothing Then
                            Me.EditingControl.Text = tgtKYO.TangenNm
                        Else
                            Me.EditingControl.Text = String.Empty
                        End If
                    Else
                        Me.EditingControl.Text = String.Empty

                    End If
                Else
                    Me.EditingControl.Text = MDL.TangenNm
                End If

            Case 3

                Dim MDL As JD_MODULE = CType(Me.ActiveSheet.Rows(Me.ActiveSheet.ActiveRowIndex).Tag, JD_MODULE)

                ' The index passed is the active row index less the one header row.
                Dim menu As ContextMenuStrip = Me.CreateMeateMenu _
                    (Me.P_TCN, Me.P_SYUUAN, Me.ActiveSheet.ActiveRowIndex - 1)

                Me.EditingControl.ContextMenuStrip = menu

        End Select

    End Sub
    ''' <summary>
    ''' Set by TangenMeateClick while it cancels editing, so OnEditModeOff does not treat the
    ''' cancelled editor text as a typed unit name.
    ''' </summary>
    Private _CancelFlag As Boolean = False
    ''' <summary>
    ''' Writes back column 2 only: whatever was left in the unit cell becomes a hand-typed unit
    ''' ("MI"), and a blank cell clears both the unit and the めあて. Column 3 is copied first because
    ''' PaintModule rewrites it from MDL.Comment.
    ''' </summary>
    Protected Overrides Sub OnEditModeOff(ByVal e As System.EventArgs)

        MyBase.OnEditModeOff(e)
        If _CancelFlag Then Exit Sub

        If Me.ActiveSheet.ActiveColumnIndex <> 2 Then Exit Sub

        Dim MDL As JD_MODULE = CType(Me.ActiveSheet.Rows(Me.ActiveSheet.ActiveRowIndex).Tag, JD_MODULE)

        MDL.TangenNm = Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, 2).Text
        MDL.Comment = Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, 3).Text
        If String.IsNullOrEmpty(MDL.TangenNm) Then
            MDL.TangenCd = String.Empty
            MDL.Comment = String.Empty
            Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, 3).Text = String.Empty
            Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, 3).Locked = True
        Else
            MDL.TangenCd = "MI"
            Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, 3).Locked = False
        End If

        ' PaintModule unlocks column 3 on every row, so a row whose unit was just cleared is
        ' locked again afterwards.
        Call PaintModule(Me.ActiveSheet.ActiveRowIndex, MDL)
        If String.IsNullOrEmpty(MDL.TangenNm) Then
            Me.LockCellEx(Me.ActiveSheet.ActiveRowIndex, 3, True)
        End If
    End Sub

    ''' <summary>
    ''' Inside the めあて editor, the arrow keys move the caret instead of leaving the cell.
    ''' </summary>
    Protected Overrides Sub AcceptsArrowKeys(ByVal ge As FarPoint.Win.Spread.CellType.GeneralEditor)
        If Me.ActiveSheet.ActiveColumnIndex = 3 Then
            ge.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.DataAndCaretMovement
        End If
    End Sub
    ''' <summary>
    ''' Only column 6 carries a button, and only rows with a non-zero subject code get one, so the
    ''' clicked row holds a module.
    ''' </summary>
    Protected Overrides Sub OnButtonClicked(ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        DeleteRow(e.Row)
    End Sub

    ''' <summary>
    ''' Left clicks on columns other than 3 open that column's menu or dialog. On the めあて column,
    ''' only non-left clicks do anything, opening the めあて menu. Empty rows accept clicks only on
    ''' column 0, and the header row accepts none.
    ''' </summary>
    Protected Overrides Sub OnCellClick(ByVal e As FarPoint.Win.Spread.CellClickEventArgs)

        If Me.ActiveSheet.Rows(e.Row).Tag Is Nothing AndAlso e.Column <> 0 Then
            e.Cancel = True
        ElseIf e.Row < Me.ActiveSheet.FrozenRowCount Then
            e.Cancel = True
        Else

            If e.Column <> 3 Then
                Select Case e.Column
                    Case 0 '科目

                        ' With a fixed P_SUBJECT, the subject menu is built for that subject code;
                        ' otherwise -1 is passed.
                        If Me.P_SUBJECT Is Nothing Then
                            Me._KamokuMenu = CreateKamokuMenu _
                                (Me.P_CL, Me.P_SENKA, -1, False)
                        Else
                            Me._KamokuMenu = CreateKamokuMenu _
                                (Me.P_CL, Me.P_SENKA, Me.P_SUBJECT.SubjectCd, False)
                        End If

                        Call Me.ShowMenu(e, Me._KamokuMenu, True)

                    Case 1 '分数
                        Call Me.ShowMenu(e, Me._MinuteMenu, True)

                    Case 2 '単元

                        ' Stops without a menu when the row has no resolved subject or the subject
                        ' has sub-subjects. For 管理職 users on subject code 99 the click is
                        ' cancelled, matching the lock set in PaintModule. Hand-typed units are
                        ' edited by typing instead.
                        Dim tgtMSUBJECT As JD_MSUBJECT = CType(Me.ActiveSheet.Cells(e.Row, 0).Tag, JD_MSUBJECT)

                        If tgtMSUBJECT Is Nothing Then
                            Exit Sub
                        End If

                        If tgtMSUBJECT.GetSubKamokuCount <> 0 Then
                            Exit Sub
                        End If

                        If G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.管理職) Then
                            '管理職なので
                            If tgtMSUBJECT.SubjectCd = 99 Then
                                e.Cancel = True
                                Exit Sub
                            End If
                        End If

                        Dim MDL As JD_MODULE = CType(Me.ActiveSheet.Rows(e.Row).Tag, JD_MODULE)

                        If MDL.TangenCd = "MI" Then
                            Exit Sub
                        End If

                        Dim menu As ContextMenuStrip
                        Dim intSubjectSeqNo As Integer

                        ' The menu needs the sequence number converted by 科目連番変換 with the
                        ' subject's BaseFlg.
                        intSubjectSeqNo = ComShare.clsUtil.科目連番変換 _
                            (tgtMSUBJECT.SubjectCd, tgtMSUBJECT.SubjectSeqNo, tgtMSUBJECT.BaseFlg)
                        menu = Me.CreateTangenMenu _
                            (Me.P_TCN, Me.P_WK, tgtMSUBJECT.Nen, tgtMSUBJECT.SubjectCd, intSubjectSeqNo, Me.P_SYUUAN, False)

                        Call Me.ShowMenu(e, menu, True)

                    Case 4, 5

                        Dim MDL As JD_MODULE = CType(Me.ActiveSheet.Rows(e.Row).Tag, JD_MODULE)

                        ' The textbook unit is found by unit code, division number and sequence
                        ' number; for 管理職 users the sequence number is first converted with flag
                        ' 1.
                        Dim intJkSubSeq As Integer = MDL.SubjectSeqNo
                        If G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.管理職) Then
                            intJkSubSeq = ComShare.clsUtil.科目連番変換(MDL.SubjectCd, MDL.SubjectSeqNo, 1)
                        End If
                        Dim kyo As TC_KYOUKASHO_TANGEN = Me.P_TCN.L_TC_KYOUKASHO_TANGEN.FindData _
                            (MDL.TangenCd, MDL.BunkatuNo, intJkSubSeq)

                        If kyo Is Nothing Then
                            Exit Sub
                        End If

                        ' The めあて text is saved into the module first because PaintModule below
                        ' rewrites column 3 from MDL.Comment.
                        MDL.Comment = Me.ActiveSheet.Cells(e.Row, 3).Text

                        Dim f As New F_TangenInfo

                        Try
                            f.P_TCN = Me.P_TCN
                            f.P_CL = Me.P_CL
                            f.P_FX = Me.P_FX

                            f.P_KYO = kyo
                            ' Any result other than DialogResult.None repaints this row and
                            ' refreshes columns 4 and 5 on every other row with the same unit
                            ' code, so they all show the same names.
                            If f.ShowDialog(Me.FindForm) <> DialogResult.None Then

                                Call Me.PaintModule(e.Row, MDL)

                                ' 同一単元はその列すべて
                                For currentRow As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1

                                    If currentRow <> e.Row Then
                                        Dim mdlAi As JD_MODULE = CType(Me.ActiveSheet.Rows(currentRow).Tag, JD_MODULE)

                                        If mdlAi IsNot Nothing Then
                                            If mdlAi.TangenCd = MDL.TangenCd Then
                                                Call Me.PaintCategoryName(currentRow, 4, mdlAi)
                                                Call Me.PaintDotokuName(currentRow, 5, mdlAi)
                                            End If
                                        End If
                                    End If
                                Next

                            End If
                        Finally
                            If f IsNot Nothing Then
                                f.Dispose()
                            End If
                        End Try

                End Select
            Else
                ' A left click on the めあて column falls through to normal editing. Other buttons
                ' make the cell active and show the めあて menu.
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    Exit Sub
                End If
                Me.CustomSetActiveCell(e.Row, e.Column, True)
                Dim MDL As JD_MODULE = CType(Me.ActiveSheet.Rows(e.Row).Tag, JD_MODULE)
                Dim menu As ContextMenuStrip
                menu = Me.CreateMeateMenu(Me.P_TCN, Me.P_SYUUAN, e.Row - 1)
                Call Me.ShowMenu(e, menu, False)


            End If

        End If

    End Sub
    ''' <summary>
    ''' Empty rows allow only column 0. Otherwise a cell is refused when its back color is the
    ''' not-editable color, or when it is a locked delete cell.
    ''' </summary>
    Protected Overrides Function IsCanSelect(ByVal intRow As Integer, ByVal intCol As Integer) As Boolean

        If Me.ActiveSheet.Rows(intRow).Tag Is Nothing Then
            If intCol >= 1 Then
                Return False
            End If
        End If

        Dim col As Color = Me.ActiveSheet.Cells(intRow, intCol).BackColor

        If col.Equals(ComShare.CS.clsCst.Color_編集不可) Then
            Return False
        ElseIf intCol = 6 AndAlso Me.ActiveSheet.Cells(intRow, intCol).Locked Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Applies a chosen subject to the active row. On the empty row, a new module is created and
    ''' appended to P_SYUUAN, and another empty row is added afterwards. Choosing the sequence
    ''' number already on the row does nothing. Any other change resets the row's minutes, unit,
    ''' Kaisuu and めあて.
    ''' </summary>
    Protected Overrides Sub KamokuMenuClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim JKS As JD_MSUBJECT = CType(menuItem.Tag, JD_MSUBJECT)

        Dim MDL As JD_MODULE = CType(Me.ActiveSheet.Rows(Me.ActiveSheet.ActiveRowIndex).Tag, JD_MODULE)
        Dim cntFlg As Boolean = False

        If MDL Is Nothing Then
            MDL = New JD_MODULE
            Me.P_SYUUAN.Add(MDL)
            cntFlg = True
        Else
            If MDL.SubjectSeqNo = JKS.SubjectSeqNo Then
                Exit Sub
            End If
        End If

        ' In the class layout with subject code 99, no extra empty row is added; SetModule and
        ' DeleteRow follow the same rule.
        If Me.P_SENKA AndAlso Me.P_SUBJECT IsNot Nothing AndAlso Me.P_SUBJECT.SubjectCd = 99 Then
            cntFlg = False
        End If

        MDL.SubjectCd = JKS.SubjectCd
        ' With subject code 99, the module takes P_SUBJECT's sequence number; otherwise the chosen
        ' subject's number is converted with its BaseFlg.
        If Me.P_SUBJECT IsNot Nothing AndAlso Me.P_SUBJECT.SubjectCd = 99 Then
            MDL.SubjectSeqNo = Me.P_SUBJECT.SubjectSeqNo
        Else
            MDL.SubjectSeqNo = ComShare.clsUtil.科目連番変換 _
                (JKS.SubjectCd, JKS.SubjectSeqNo, JKS.BaseFlg)
        End If
        MDL.Minutes = 0
        MDL.TangenCd = String.Empty
        MDL.Kaisuu = 0

        MDL.Comment = String.Empty
        ' For 一般 users, a JD_SYUUAN_JUNKYO record with JunkyoCd "SN" for this year and subject
        ' prefills the めあて with '「専科で実施」'.
        If G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.一般) Then
            '管理職モードでは行わない
            Dim syuuanJukyo As JD_SYUUAN_JUNKYO = Me.P_CL.L_JD_SYUUAN_JUNKYO.Pickup(ComShare.GL.clsGlobal.G_Nen, MDL.SubjectCd)
            If syuuanJukyo IsNot Nothing AndAlso syuuanJukyo.JunkyoCd = "SN" Then
                If String.IsNullOrEmpty(MDL.Comment) Then
                    MDL.Comment = "「専科で実施」"
                End If
            End If

        End If
        Call Me.PaintModule(Me.ActiveSheet.ActiveRowIndex, MDL)

        ' Outside the class layout, a subject change shares the minutes out evenly over all
        ' modules, replacing any minutes chosen by hand.
        If Not Me.P_SENKA OrElse
           Me.P_SENKA AndAlso Me.P_SUBJECT Is Nothing Then
            Call CalculateMinutes()
        End If

        If cntFlg Then
            Call Me.AddEmptyRow()
        End If

        If Me.P_BAR IsNot Nothing Then
            Me.P_BAR.SetModule(Me.P_CL, Me.P_KOMA, Me.P_SYUUAN)
        End If

    End Sub
    ''' <summary>
    ''' Rejects a choice when it plus the minutes of every other module exceeds twice P_KOMA, and
    ''' shows message 566. Example: P_KOMA 45 allows 90; other rows totalling 50 plus a choice of 45
    ''' gives 95 and is refused, while 40 is accepted.
    ''' </summary>
    Protected Overrides Sub MinuteMenuClick(ByVal decMinute As Decimal)

        Dim check As Decimal = decMinute
        Dim MDL As JD_MODULE

        For Rw As Integer = 1 To Me.ActiveSheet.RowCount - 1
            MDL = CType(Me.ActiveSheet.Rows(Rw).Tag, JD_MODULE)
            If MDL IsNot Nothing Then
                If Rw <> Me.ActiveSheet.ActiveRowIndex Then
                    check += MDL.Minutes
                End If
            End If
        Next

        If check > Me.P_KOMA * 2 Then
            ComShare.MS.clsMsg.ShowMessage(Me.FindForm, ComShare.MS.clsMsg.メッセージID._566)

            Me.Focus()

        Else

            ' Column 1 cannot be clicked on the empty row, so the active row here carries a
            ' module.
            MDL = Me.ActiveSheet.Rows(Me.ActiveSheet.ActiveRowIndex).Tag

            MDL.Minutes = decMinute

            Call Me.PaintMinute(Me.ActiveSheet.ActiveRowIndex, 1, MDL)

            If Me.P_BAR IsNot Nothing Then
                Me.P_BAR.SetModule(Me.P_CL, Me.P_KOMA, Me.P_SYUUAN)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Applies a unit and めあて chosen from the unit menu. Editing is cancelled first with
    ''' _CancelFlag set, so OnEditModeOff leaves the module alone; the flag is cleared on both
    ''' exits.
    ''' </summary>
    Protected Overrides Sub TangenMeateClick(ByVal prmKYO As TC_KYOUKASHO_TANGEN, ByVal prmKaisuu As Integer, ByVal prmMTE As TC_MEATE)

        _CancelFlag = True

        Me.CancelCellEditing()

        Dim MDL As JD_MODULE = Me.ActiveSheet.Rows(Me.ActiveSheet.ActiveRowIndex).Tag
        'この処理はフォーカスをはずしてルーチンにしないと正常に動作しない

        If prmKYO Is Nothing Then
            ' No unit with prmKaisuu -1 switches the cell to typing: column 2 is unlocked and an
            ' editor is opened, and OnEditModeOff saves the typed text later. No unit with any
            ' other prmKaisuu clears the unit and the めあて.
            If prmKaisuu = -1 Then
                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, 2).Locked = False

                Me.StartCellEditing(EventArgs.Empty, False)

                _CancelFlag = False
                Exit Sub

            Else
                MDL.TangenCd = String.Empty
                MDL.Kaisuu = 0
                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, 3).Text = String.Empty
                MDL.Comment = String.Empty
            End If
        Else
            ' Kaisuu is replaced only when the unit or the division changes, so picking the same
            ' unit again keeps the row's count.
            If MDL.TangenCd <> prmKYO.KyoukashoTangenCd OrElse _
               MDL.BunkatuNo <> prmKYO.BunkatuNo Then
                MDL.TangenCd = prmKYO.KyoukashoTangenCd
                MDL.BunkatuNo = prmKYO.BunkatuNo

                '０からのカウントなので＋１
                MDL.Kaisuu = prmKaisuu + 1
            End If

            If prmMTE IsNot Nothing Then
                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, 3).Text = prmMTE.Meate
                MDL.Comment = prmMTE.Meate
            Else
                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, 3).Text = String.Empty
                MDL.Comment = String.Empty
            End If
        End If

        Call PaintModule(Me.ActiveSheet.ActiveRowIndex, MDL)
        _CancelFlag = False

    End Sub
    ''' <summary>
    ''' Only the cell is written. The text reaches MDL.Comment later, when CalculateMinutes,
    ''' OnEditModeOff, a column 4 or 5 click, or CheckInputData copies column 3 back.
    ''' </summary>
    Protected Overrides Sub MeateMenuClick(ByVal strMeate As String)
        Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, 3).Text = strMeate
    End Sub
    ''' <summary>各科目の分数を算出する</summary>
    Private Sub CalculateMinutes()

        ' P_KOMA is used here as the minutes to share: each module gets P_KOMA divided by the
        ' module count, but at least 5. When the division is not exact, the share is replaced by
        ' the Minute of the last item in the menu list that does not exceed it. Example: 45 over 3
        ' modules gives exactly 15, while 45 over 2 gives 22.5, which drops to the last listed
        ' value up to 22.5. The floor is applied first, so 20 over 5 gives 5 even though that
        ' division is exact.
        Dim lstMinuteItem As List(Of MinuteItem) = MinuteItem.GetMinuteList(Me.P_KOMA, Me.P_標準１時数の分数)

        Dim lstModule As New List(Of JD_MODULE)      '対象モジュール

        Dim MDL As JD_MODULE

        For Rw As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1

            MDL = Me.ActiveSheet.Rows(Rw).Tag
            If MDL IsNot Nothing Then
                ' The めあて text is copied into each module because the repaint at the end rewrites
                ' column 3 from MDL.Comment.
                MDL.Comment = Me.ActiveSheet.Cells(Rw, 3).Text
                lstModule.Add(MDL)
            End If
        Next

        If lstModule.Count = 0 Then
            Exit Sub
        End If

        Dim decCalcMinute As Decimal = CDec(Me.P_KOMA) / lstModule.Count
        If decCalcMinute < 5 Then
            decCalcMinute = 5
        End If

        If Me.P_KOMA Mod lstModule.Count <> 0 Then

            Dim intIndex As Integer = -1

            For ix As Integer = 0 To lstMinuteItem.Count - 1
                If lstMinuteItem(ix).Minute <= decCalcMinute Then
                    intIndex = ix
                End If
            Next

            decCalcMinute = lstMinuteItem(intIndex).Minute

        End If

        For Each MDL In lstModule
            MDL.Minutes = decCalcMinute
        Next

        For Rw As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1
            MDL = Me.ActiveSheet.Rows(Rw).Tag
            If MDL IsNot Nothing Then
                Call PaintModule(Rw, MDL)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Removes the row's module from P_SYUUAN and the row from the grid together, so both keep the
    ''' same order.
    ''' </summary>
    Private Sub DeleteRow(ByVal intRow As Integer)

        Dim MDL As JD_MODULE, intModuleCount As Integer

        MDL = Me.ActiveSheet.Rows(intRow).Tag

        Me.P_SYUUAN.Remove(MDL)
        Me.ActiveSheet.Rows.Remove(intRow, 1)

        ' Removing a hand-typed unit renumbers the remaining ones.
        If MDL.TangenCd = "MI" Then
            Call SetManualTangenKaisu()
        End If

        ' Outside the class layout, an empty row is restored if none is left, and the minutes are
        ' shared out again over the remaining modules. In the class layout with subject code 99,
        ' an empty row returns only when the list is now empty.
        If Not Me.P_SENKA OrElse Me.P_SUBJECT Is Nothing Then

            intModuleCount = 0
            For Rw As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1
                If Me.ActiveSheet.Rows(Rw).Tag Is Nothing Then
                    intModuleCount += 1
                End If
            Next

            If intModuleCount = 0 Then
                Me.AddEmptyRow()
            End If
            Call Me.CalculateMinutes()
        ElseIf Me.P_SUBJECT.SubjectCd = 99 AndAlso Me.P_SYUUAN.Count = 0 Then
            Me.AddEmptyRow()
        End If

        ' Column 2 is repainted on every row because the renumbering above changes other rows'
        ' modules.
        Call Me.PaintTangenName()

        If Me.P_BAR IsNot Nothing Then
            Me.P_BAR.SetModule(Me.P_CL, Me.P_KOMA, Me.P_SYUUAN)
        End If

    End Sub


    ''' <summary>入力チェック</summary>
    ''' <param name="f">親フォーム（メッセージ表示を行う）</param>
    Public Function CheckInputData(ByVal f As Form, blnJikanBunkatu As Boolean) As Boolean

        ' In the non-class layout, every module needs non-zero minutes; otherwise message 4 names
        ' 分数 and column 1 gets the focus. The めあて is copied back, and Kaisuu is recounted from the
        ' nearest earlier row with the same subject and unit code. Rows are handled top down, so
        ' three rows of one unit whose first row has Kaisuu 2 end with 2, 3 and 4; a row with no
        ' earlier match keeps its Kaisuu.
        If Not Me.P_SENKA Then
            Dim MDL As JD_MODULE
            Dim MDLii As JD_MODULE
            For Rw As Integer = 1 To Me.ActiveSheet.RowCount - 1
                MDL = CType(Me.ActiveSheet.Rows(Rw).Tag, JD_MODULE)
                If MDL Is Nothing Then
                Else
                    If MDL.Minutes = 0 Then
                        ComShare.MS.clsMsg.ShowMessage(f, ComShare.MS.clsMsg.メッセージID._4, "分数")

                        Call Me.CustomSetActiveCell(Rw, 1, False)

                        Return False
                    End If
                    MDL.Comment = Me.ActiveSheet.Cells(Rw, 3).Text

                    For rwrw As Integer = Rw - 1 To Me.ActiveSheet.FrozenRowCount Step -1
                        MDLii = CType(Me.ActiveSheet.Rows(rwrw).Tag, JD_MODULE)
                        If MDL.SubjectCd = MDLii.SubjectCd AndAlso MDL.TangenCd = MDLii.TangenCd Then
                            MDL.Kaisuu = MDLii.Kaisuu + 1
                            Exit For
                        End If
                    Next

                End If
            Next

        ElseIf Not blnJikanBunkatu Then

            ' In the class layout without time splitting, each sequence number may appear only
            ' once; a repeat shows message 116 and focuses that row's column 0.
            Dim lstSubject As New List(Of Integer)

            Dim MDL As JD_MODULE
            For Rw As Integer = 1 To Me.ActiveSheet.RowCount - 1
                MDL = CType(Me.ActiveSheet.Rows(Rw).Tag, JD_MODULE)
                If MDL Is Nothing Then
                Else
                    If lstSubject.Contains(MDL.SubjectSeqNo) Then
                        ComShare.MS.clsMsg.ShowMessage(f, ComShare.MS.clsMsg.メッセージID._116, "クラス")

                        Call Me.CustomSetActiveCell(Rw, 0, False)

                        Return False
                    Else
                        lstSubject.Add(MDL.SubjectSeqNo)
                    End If

                    MDL.Comment = Me.ActiveSheet.Cells(Rw, 3).Text

                End If
            Next
        Else

            ' With time splitting, only the めあて text is copied back.
            Dim MDL As JD_MODULE
            For Rw As Integer = 1 To Me.ActiveSheet.RowCount - 1

                MDL = CType(Me.ActiveSheet.Rows(Rw).Tag, JD_MODULE)
                If MDL Is Nothing Then
                Else
                    MDL.Comment = Me.ActiveSheet.Cells(Rw, 3).Text
                End If
            Next


        End If

        ' An empty list gets one filler module with subject code 0 and P_KOMA minutes, so a
        ' successful check never leaves the list empty.
        If Me.P_SYUUAN.Count = 0 Then

            Dim MDL As New JD_MODULE
            MDL.SubjectCd = 0
            MDL.SubjectSeqNo = 0
            MDL.Minutes = Me.P_KOMA
            MDL.Comment = String.Empty
            MDL.TangenCd = String.Empty
            Me.P_SYUUAN.Add(MDL)
        End If

        Return True

    End Function


End Class
