''' <summary>
''' A dialog for editing the names of 25 timetable slots, split across two spreadsheet controls.
''' When 全校 is set it edits slots 1 to 25 and shows a year combo; otherwise it edits slots 26 to 50.
''' Names are read from and written back to P_CL.L_JD_JIKANWARI_NAME, keyed by P_NEN and slot
''' number. GetSpreadAndRow maps each slot to a spreadsheet and row. CheckName blocks duplicate
''' names before any save, both on OK and when the year changes, and _LoadFlag stops the combo
''' handler from running while the code itself sets the combo.
''' </summary>
Public Class F_WeekPlanName

    ''' <summary>
    ''' Column indices shared by both spreadsheets: column 0 holds the slot label and column 1 holds
    ''' the editable name.
    ''' </summary>
    Private ReadOnly COL_Header As Integer = 0    ' 列　番号
    Private ReadOnly COL_JikanwariNm As Integer = 1       ' 列　時間割名称

    ''' <summary>
    ''' Set to True while code changes cmbNen itself, so cmbNen_SelectedIndexChanged exits instead
    ''' of saving and reloading.
    ''' </summary>
    Private _LoadFlag As Boolean = False
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Result of GetSpreadAndRow: the spreadsheet that holds a slot and the zero-based row within
    ''' it.
    ''' </summary>
    Public Class SpreadAndRow
        Public Property Spread As ComSpread.ComSpread
        Public Property Row As Integer
    End Class
    ''' <summary>
    ''' Must be set before the form is shown, because OnShown reads names from it at once.
    ''' </summary>
    Public Property P_CL As ComClass.CL
    ''' <summary>
    ''' Chooses the slot range (1 to 25 when True, 26 to 50 when False) and whether the year combo
    ''' is shown.
    ''' </summary>
    Public Property 全校 As Boolean = False
    ''' <summary>
    ''' Year key passed to FindData; it is updated only after the edits for the old year have been
    ''' saved.
    ''' </summary>
    Public Property P_NEN As Integer = 0
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        If 全校 Then
            For i As Integer = 1 To 6
                cmbNen.AddNen(i)
            Next
            ' The flag keeps the preselect from running the change handler before the spreadsheets
            ' are set up.
            _LoadFlag = True
            cmbNen.SelectedValue = P_NEN
            _LoadFlag = False
            cmbNen.Visible = True
        End If
        '　画面の初期化（見出し以外を表示）
        InitializeSpread()
        ' Runs after InitializeSpread, because the name cells must already have their cell types
        ' and the row mapping in place.
        SetJikanwariName()
        sprWeekPlanName.Focus()
        sprWeekPlanName.CustomSetActiveCell(0, COL_JikanwariNm, True)
    End Sub
    Private Sub cmbNen_SelectedIndexChanged() Handles cmbNen.SelectedIndexChanged
        '年をコンボから選んだ時
        If _LoadFlag Then Exit Sub
        Try
            _LoadFlag = True
            ' On a duplicate, the combo is set back to the old year; CheckName has already focused
            ' the bad cell. _LoadFlag is still True, so this reset does not re-enter the handler.
            If Not CheckName() Then
                cmbNen.SelectedValue = P_NEN
                Exit Sub
            End If
            ' Saves before P_NEN changes, so the edits are stored under the year they were typed
            ' for and not under the new one.
            SaveToClass()
            P_NEN = cmbNen.SelectedValue
            SetJikanwariName()
        Finally
            _LoadFlag = False
        End Try
    End Sub
    Private Sub sprWeekPlanName_EditModeOn(sender As Object, e As EventArgs) Handles sprWeekPlanName.EditModeOn
        '　 スプレッド入力時に上余白、右余白を設定

        Dim gce As FarPoint.Win.Spread.CellType.GeneralEditor
        ' Assumes the active editor is a GeneralEditor; the margins line up the editing text with
        ' the displayed cell text.
        gce = sprWeekPlanName.EditingControl
        gce.MarginTop = 4
        gce.MarginRight = 1
    End Sub
    Private Sub sprWeekPlanName2_EditModeOn(sender As Object, e As EventArgs) Handles sprWeekPlanName2.EditModeOn
        '　 スプレッド入力時に上余白、右余白を設定

        Dim gce As FarPoint.Win.Spread.CellType.GeneralEditor
        gce = sprWeekPlanName2.EditingControl
        gce.MarginTop = 4
        gce.MarginRight = 1
    End Sub
    ''' <summary>
    ''' Rejects OK when names are duplicated, returning False without saving; otherwise the names
    ''' are written back to P_CL.
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean

        If Not CheckName() Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.存在しません, "時間割の名称")
            Return False
        End If
        SaveToClass()
        Return True
    End Function
    ''' <summary>
    ''' Fills each name cell for the current P_NEN; a slot with no record in L_JD_JIKANWARI_NAME
    ''' shows as an empty cell.
    ''' </summary>
    Private Sub SetJikanwariName()
        If 全校 Then
            For i = 1 To 25
                Dim sa = GetSpreadAndRow(i)
                Dim DC = P_CL.L_JD_JIKANWARI_NAME.FindData(P_NEN, i)
                sa.Spread.ActiveSheet.Cells(sa.Row, COL_JikanwariNm).Text = If(DC Is Nothing, String.Empty, DC.Name)
            Next
        Else
            For i = 26 To 50
                Dim sa = GetSpreadAndRow(i)
                Dim DC = P_CL.L_JD_JIKANWARI_NAME.FindData(P_NEN, i)
                sa.Spread.ActiveSheet.Cells(sa.Row, COL_JikanwariNm).Text = If(DC Is Nothing, String.Empty, DC.Name)
            Next
        End If
    End Sub
    Private Sub SaveToClass()
        If 全校 Then
            For i = 1 To 25
                Dim sa = GetSpreadAndRow(i)
                Dim DC = P_CL.L_JD_JIKANWARI_NAME.FindData(P_NEN, i)
                ' Only slots that already have a record are updated; text typed into a slot with
                ' no record is not stored anywhere.
                If DC IsNot Nothing Then DC.Name = sa.Spread.ActiveSheet.Cells(sa.Row, COL_JikanwariNm).Text
            Next
        Else
            For i = 26 To 50
                Dim sa = GetSpreadAndRow(i)
                Dim DC = P_CL.L_JD_JIKANWARI_NAME.FindData(P_NEN, i)
                If DC IsNot Nothing Then DC.Name = sa.Spread.ActiveSheet.Cells(sa.Row, COL_JikanwariNm).Text
            Next
        End If
    End Sub
    ''' <summary>
    ''' Scans slots in ascending order and collects non-empty names, so any number of blanks is
    ''' allowed. Matching is exact and case-sensitive through List.Contains. Example: if slot 3 and
    ''' slot 7 both read "A", the cell for slot 7 gets focus and False is returned.
    ''' </summary>
    Private Function CheckName() As Boolean
        Dim ret As New List(Of String)
        '時間割名の重複チェック
        If 全校 Then
            For i = 1 To 25
                Dim sa = GetSpreadAndRow(i)
                If Not String.IsNullOrEmpty(sa.Spread.ActiveSheet.Cells(sa.Row, COL_JikanwariNm).Text) Then
                    If ret.Contains(sa.Spread.ActiveSheet.Cells(sa.Row, COL_JikanwariNm).Text) Then
                        sa.Spread.CustomSetActiveCell(sa.Row, COL_JikanwariNm, True)
                        sa.Spread.Focus()
                        Return False
                    Else
                        ret.Add(sa.Spread.ActiveSheet.Cells(sa.Row, COL_JikanwariNm).Text)
                    End If
                End If
            Next
        Else
            For i = 26 To 50
                Dim sa = GetSpreadAndRow(i)
                If Not String.IsNullOrEmpty(sa.Spread.ActiveSheet.Cells(sa.Row, COL_JikanwariNm).Text) Then
                    If ret.Contains(sa.Spread.ActiveSheet.Cells(sa.Row, COL_JikanwariNm).Text) Then
                        sa.Spread.CustomSetActiveCell(sa.Row, COL_JikanwariNm, True)
                        sa.Spread.Focus()
                        Return False
                    Else
                        ret.Add(sa.Spread.ActiveSheet.Cells(sa.Row, COL_JikanwariNm).Text)
                    End If
                End If
            Next
        End If
        Return True
    End Function
    ''' <summary>
    ''' 　スプレッドシートの初期化
    ''' </summary>
    ''' <remarks>シートが表示された画面の値を設定する後に処理を行う</remarks>
    Private Sub InitializeSpread()

        '相互にTabキーを使えるようペアスプレッドを設定する
        sprWeekPlanName.PairSpread = sprWeekPlanName2
        ' Each spreadsheet points to the other, so Tab can move between them in both directions.
        sprWeekPlanName2.PairSpread = sprWeekPlanName

        '2画面にまたがる時にMove先を設定する 
        sprWeekPlanName.PasteNextSpread = sprWeekPlanName2

        ' フォーカスを表示しない
        sprWeekPlanName.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        ' インターフェイスを表示しない
        sprWeekPlanName.InterfaceRenderer = Nothing

        'フォーカスを表示しない
        sprWeekPlanName2.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        'インターフェイスを表示しない
        sprWeekPlanName2.InterfaceRenderer = Nothing

        ' 見出し列
        sprWeekPlanName.CustomCellSetText(0, COL_Header, sprWeekPlanName_Sheet1.RowCount - 1, COL_Header, _
                                   FarPoint.Win.Spread.CellHorizontalAlignment.Left, _
                                   FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                   FarPoint.Win.TextOrientation.TextHorizontal, False, False, _
                                   "ＭＳ ゴシック", 11, FontStyle.Regular, ImeMode.Hiragana, True, False)
        '名称
        sprWeekPlanName.CustomCellSetText(0, COL_JikanwariNm, sprWeekPlanName_Sheet1.RowCount - 1, COL_JikanwariNm, _
                           FarPoint.Win.Spread.CellHorizontalAlignment.Left, _
                           FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                           FarPoint.Win.TextOrientation.TextHorizontal, False, False, _
                           "ＭＳ ゴシック", 11, FontStyle.Regular, ImeMode.Hiragana, False, True)
        ' 見出し列（２枚目のスプレッドの見出し行）
        '2-1列目
        sprWeekPlanName2.CustomCellSetText(0, COL_Header, sprWeekPlanName2_Sheet1.RowCount - 1, COL_Header, _
                                   FarPoint.Win.Spread.CellHorizontalAlignment.Left, _
                                   FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                   FarPoint.Win.TextOrientation.TextHorizontal, False, False, _
                                   "ＭＳ ゴシック", 11, FontStyle.Regular, ImeMode.Hiragana, True, False)

        ' 名称（２枚目のスプレッドの見出し行）

        sprWeekPlanName2.CustomCellSetText(0, COL_JikanwariNm, sprWeekPlanName2_Sheet1.RowCount - 1, COL_JikanwariNm, _
                      FarPoint.Win.Spread.CellHorizontalAlignment.Left, _
                      FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                      FarPoint.Win.TextOrientation.TextHorizontal, False, False, _
                      "ＭＳ ゴシック", 11, FontStyle.Regular, ImeMode.Hiragana, False, True)
        '文字長制限
        For i As Integer = 0 To sprWeekPlanName_Sheet1.RowCount - 1
            ' Limits each name cell to 37 characters. The double cast expects every name cell to
            ' already use ComSpread.CustomTextCellType.
            CType(CType(sprWeekPlanName_Sheet1.Cells(i, COL_JikanwariNm).CellType, FarPoint.Win.Spread.CellType.TextCellType), ComSpread.CustomTextCellType).MaxLength = 37
        Next
        For i As Integer = 0 To sprWeekPlanName2_Sheet1.RowCount - 1
            CType(CType(sprWeekPlanName2_Sheet1.Cells(i, COL_JikanwariNm).CellType, FarPoint.Win.Spread.CellType.TextCellType), ComSpread.CustomTextCellType).MaxLength = 37
        Next

        ' 列幅と見出し (時間割１～２５)。画面設計の Models (.resx) に持っていたもの
        For Each spr As ComSpread.ComSpread In {sprWeekPlanName, sprWeekPlanName2}
            spr.ActiveSheet.Columns(COL_Header).Width = 80
            spr.ActiveSheet.Columns(COL_JikanwariNm).Width = 150
        Next
        ' The labels always count from 1 to 25, even when the slots are 26 to 50. Example: i = 12
        ' gives "時間割１２", with the number turned into full-width digits by StrConv.
        For i As Integer = 1 To 25
            Dim sa = GetSpreadAndRow(If(全校, i, i + 25))
            sa.Spread.ActiveSheet.Cells(sa.Row, COL_Header).Text = "時間割" & StrConv(i.ToString(), VbStrConv.Wide)
        Next

        'セル色の自動保存
        sprWeekPlanName.CustomSaveBackColorAll()
        sprWeekPlanName2.CustomSaveBackColorAll()

    End Sub
    ''' <summary>
    ''' Finds the spreadsheet and zero-based row for slot intRenNo. When 全校 is False, 25 is
    ''' subtracted first, so slot 26 lands at row 0 of the first spreadsheet. Example, if the first
    ''' sheet had 13 rows: slot 14 gives 14 &gt; 13, so sheet 2, row 14 - 13 - 1 = 0; slot 39
    ''' becomes 14 and gives the same cell.
    ''' </summary>
    Private Function GetSpreadAndRow(ByVal intRenNo As Integer) As SpreadAndRow

        Dim ret As New SpreadAndRow
        If 全校 Then
            '指定の時間割がspread１に属する場合、spreadとrowを取得
            If intRenNo <= sprWeekPlanName_Sheet1.RowCount Then
                ret.Spread = sprWeekPlanName
                ret.Row = intRenNo - 1
            Else
                ret.Spread = sprWeekPlanName2
                ' Rows on the second spreadsheet start at zero after the first sheet's RowCount
                ' slots.
                ret.Row = intRenNo - sprWeekPlanName_Sheet1.RowCount - 1
            End If
        Else
            '指定の時間割がspread１に属する場合、spreadとrowを取得
            If intRenNo - 25 <= sprWeekPlanName_Sheet1.RowCount Then
                ret.Spread = sprWeekPlanName
                ret.Row = intRenNo - 25 - 1
            Else
                ret.Spread = sprWeekPlanName2
                ret.Row = intRenNo - 25 - sprWeekPlanName_Sheet1.RowCount - 1
            End If
        End If

        ' A new instance is created on each call; callers use it right away and do not keep it.
        Return ret
    End Function
End Class
