Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports ComShare.clsUtil
Imports ComShare.GL.clsGlobal
Imports ComShare.MS
Imports System.Drawing.Printing

Public Class ComPrintSettei
    Inherits ComHimaSubFormA

#Region "メンバー変数"

    '*****************************************************************************
    '*  機能：コンストラクタ
    '*  備考：
    '*****************************************************************************
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    '*****************************************************************************
    '*  機能：イベント定義
    '*  備考：
    '*****************************************************************************
    Public Event RequestHeaderFooterString(ByVal sender As System.Object, ByVal e As System.EventArgs)

    '*****************************************************************************
    '*  機能：メンバ定数定義
    '*  備考：
    '*****************************************************************************
    Private _LoadFlg As Boolean = False
    Private _Scale As Integer = -1           '倍率
    Private _PrintDialogTitle As String = String.Empty

    '用紙サイズ
    Private Const PAPER_SIZE_A3 As String = "A3"
    Private Const PAPER_SIZE_A4 As String = "A4"
    Private Const PAPER_SIZE_B4 As String = "B4"
    Private Const PAPER_SIZE_B5 As String = "B5"

    '余白初期値
    Private Const PRINT_LEFT_MARGIN As Integer = 56
    Private Const PRINT_TOP_MARGIN As Integer = 40

#End Region

#Region "プロパティ"

    Private _Title As String = Nothing
    Public WriteOnly Property Title() As String
        Set(ByVal value As String)
            _Title = value
        End Set
    End Property

    Private WithEvents _FpSpread As FarPoint.Win.Spread.FpSpread
    Public Property FpSpread() As FarPoint.Win.Spread.FpSpread
        Get
            Return _FpSpread
        End Get
        Set(ByVal value As FarPoint.Win.Spread.FpSpread)
            _FpSpread = value
        End Set
    End Property

    Private _HeaderString As String = String.Empty
    Public Property HeaderString() As String
        Get
            Return _HeaderString
        End Get
        Set(ByVal value As String)
            _HeaderString = value
        End Set
    End Property

    Private _FooterString As String = String.Empty
    Public Property FooterString() As String
        Get
            Return _FooterString
        End Get
        Set(ByVal value As String)
            _FooterString = value
        End Set
    End Property

    Private _SetBreakCol As Integer() = Nothing
    Public WriteOnly Property SetBreakCol() As Integer()
        Set(ByVal value As Integer())
            _SetBreakCol = value
        End Set
    End Property

    '実帳票サイズ（幅）
    Public Property TotalWidth As Integer = 0

    '実帳票サイズ（高さ）
    Public Property TotalHeight As Integer = 0

    '一番上の余白
    Public Property TopMargin As Integer = PRINT_TOP_MARGIN

    '一番左の余白
    Public Property LeftMargin As Integer = 0

    'フォーム名
    Public Property FormName As String = ""

    '印刷向き
    Public Property Orientation As PrintOrientation = PrintOrientation.Landscape
    '*****************************************************************************
    '*  機能：用紙サイズ
    '*  返り：               なし
    '*  機能：
    '*  備考：
    '*****************************************************************************
    Public ReadOnly Property PaperName() As String
        Get
            Return cmbPaperSize.Text
        End Get
    End Property
    Public ReadOnly Property PaperWidth() As Integer
        Get
            Select Case cmbPaperSize.Text
                Case PAPER_SIZE_A3
                    Return 1169
                Case PAPER_SIZE_A4
                    Return 827
                Case PAPER_SIZE_B4
                    Return 1012
                Case PAPER_SIZE_B5
                    Return 717
            End Select
        End Get
    End Property
    Public ReadOnly Property PaperHeight() As Integer
        Get
            Select Case cmbPaperSize.Text
                Case PAPER_SIZE_A3
                    Return 1654
                Case PAPER_SIZE_A4
                    Return 1169
                Case PAPER_SIZE_B4
                    Return 1433
                Case PAPER_SIZE_B5
                    Return 1012
            End Select
        End Get
    End Property
    Public ReadOnly Property PaperKind() As Integer
        Get
            Select Case cmbPaperSize.Text
                Case PAPER_SIZE_A3
                    Return 8
                Case PAPER_SIZE_A4
                    Return 9
                Case PAPER_SIZE_B4
                    Return 12
                Case PAPER_SIZE_B5
                    Return 13
            End Select
        End Get
    End Property

    '*****************************************************************************
    '*  機能：１ページに収める
    '*  返り：               なし
    '*  機能：
    '*  備考：
    '*****************************************************************************
    Public ReadOnly Property IsOnePage() As Boolean
        Get
            Return rdbBairitsu2.Checked
        End Get
    End Property

    '*****************************************************************************
    '*  機能：印刷倍率
    '*  返り：               なし
    '*  機能：
    '*  備考：
    '*****************************************************************************
    Public ReadOnly Property PrintScale() As Double
        Get
            If rdbBairitsu1.Checked Then
                Return numScale.Value
            Else
                If _Scale = -1 Then
                    Dim dbCalcWidth As Double = (PaperHeight - LeftMargin * 2) / TotalWidth
                    Dim dbCalcHeight As Double = (PaperWidth - TopMargin * 2) / TotalHeight
                    If dbCalcWidth < dbCalcHeight Then
                        Return Fix(dbCalcWidth * 100)
                    Else
                        Return Fix(dbCalcHeight * 100)
                    End If
                Else
                    Return _Scale
                End If
            End If
        End Get
    End Property

#End Region

#Region "ダイアログ表示"

    '*****************************************************************************
    '*  機能：ダイアログ表示
    '*  返り：               ダイアログ結果
    '*  機能：
    '*  備考：
    '*****************************************************************************
    Public Shadows Function ShowDialog() As DialogResult
        Dim result As DialogResult

        Using doc As New PrintDocument()
            If doc.PrinterSettings Is Nothing Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.プリンター未設定)
                Me.Close()
                Return DialogResult.Cancel
            End If

            If Not doc.PrinterSettings.IsValid Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.プリンター未設定)
                Me.Close()
                Return DialogResult.Cancel
            End If
        End Using

        result = MyBase.ShowDialog()

        If result = DialogResult.OK Then
            If Not _FpSpread Is Nothing Then
                PrintSpread()
                ProcExecute()
            End If
        End If

        Return result
    End Function

    Public Shadows Function ShowDialog(ByVal Parent As Form) As DialogResult
        Dim result As DialogResult

        Using doc As New PrintDocument()
            If doc.PrinterSettings Is Nothing Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.プリンター未設定)
                Me.Close()
                Return DialogResult.Cancel
            End If

            If Not doc.PrinterSettings.IsValid Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.プリンター未設定)
                Me.Close()
                Return DialogResult.Cancel
            End If
        End Using

        result = MyBase.ShowDialog(Parent)

        If result = DialogResult.OK Then
            If Not _FpSpread Is Nothing Then
                ProcExecute()
                OKProc()
            End If
        End If

        Return result
    End Function

#End Region

    '*****************************************************************************
    '*  機能：フォームLOAD処理
    '*  返り：               なし
    '*  機能：
    '*  備考：
    '*****************************************************************************
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        Try
            _LoadFlg = True
            _PrintDialogTitle = _Title

            If Me.DesignMode = True Then
                Exit Sub
            End If

            ProcInit()
        Finally
            _LoadFlg = False
        End Try
    End Sub

    '*****************************************************************************
    '*  機能：倍率TextBoxのValueChanged処理
    '*  返り：               なし
    '*  機能：
    '*  備考：
    '*****************************************************************************
    Private Sub numScale_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles numScale.Validating
        If CInt(numScale.Value) > 400 Then
            numScale.Value = 400
        ElseIf CInt(numScale.Value) < 1 Then
            numScale.Value = 1
        End If
    End Sub

    Private Sub numScale_SpinUp(sender As Object, e As EventArgs) Handles numScale.SpinUp
        If CInt(numScale.Value) > 400 Then
            numScale.Value = 400
        End If
    End Sub

    Private Sub numScale_SpinDown(sender As Object, e As EventArgs) Handles numScale.SpinDown
        If CInt(numScale.Value) < 1 Then
            numScale.Value = 1
        End If
    End Sub

    Private Sub numScale_xxx(sender As Object, e As PreviewKeyDownEventArgs) Handles numScale.PreviewKeyDown
        If e.KeyCode = Keys.Return AndAlso e.Control = False AndAlso e.Shift = False Then
            If CInt(numScale.Value) > 400 Then
                numScale.Value = 400
            ElseIf CInt(numScale.Value) < 1 Then
                numScale.Value = 1
            End If
            e.IsInputKey = True
        End If
    End Sub

#Region "処理関数"

#Region "OK"
    '*****************************************************************************
    '*  機能：OKボタン
    '*  返り：               なし
    '*  機能：
    '*  備考：
    '*****************************************************************************
    Protected Overrides Function OnOkButton() As Boolean

        If _FpSpread Is Nothing Then
            If ProcExecute() = False Then
                Return False
            End If
        End If

        Return True

    End Function

#End Region

#Region "倍率１"

    Private Sub rbtBairitsu1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbBairitsu1.CheckedChanged
        If rdbBairitsu1.Checked Then
            numScale.Enabled = True
        Else
            numScale.Enabled = False
        End If
    End Sub

#End Region

    '*****************************************************************************
    '*  機能：プレビューの状態設定処理
    '*  返り：               なし
    '*  機能：
    '*  備考：
    '*****************************************************************************
    Private Sub FpSpread_PrintPreviewShowing(ByVal sender As Object, ByVal e As PrintPreviewShowingEventArgs) Handles _FpSpread.PrintPreviewShowing

        e.PreviewDialog.Height = Me.Height
        e.PreviewDialog.Width = Me.Width
        e.PreviewControl.AutoZoom = True

    End Sub

    '*****************************************************************************
    '*  機能：初期処理
    '*  返り：               なし
    '*  機能：
    '*  備考：
    '*****************************************************************************
    Private Sub ProcInit()

        cmbPaperSize.Items.Add(PAPER_SIZE_A3)
        cmbPaperSize.Items.Add(PAPER_SIZE_A4)
        cmbPaperSize.Items.Add(PAPER_SIZE_B4)
        cmbPaperSize.Items.Add(PAPER_SIZE_B5)
        cmbPaperSize.SelectedIndex = 1

        Dim defaultPrint = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(FormName)

        If Not String.IsNullOrEmpty(defaultPrint.S01) Then
            cmbPaperSize.Text = defaultPrint.S01
        End If

        If Not String.IsNullOrEmpty(defaultPrint.S04) Then
            If G_SubjectCd = Integer.Parse(defaultPrint.S04) Then
                If defaultPrint.S02 = "1" Then
                    rdbBairitsu1.Checked = True
                Else
                    rdbBairitsu2.Checked = True
                End If

                numScale.Value = Decimal.Parse(defaultPrint.S03)
            End If
        End If

        If Not _FpSpread Is Nothing Then
            Dim intTotalWidth As Integer = 0
            Dim intTotalHeight As Integer = 0

            For rowIdx As Integer = 0 To _FpSpread.ActiveSheet.RowCount - 1
                If _FpSpread.ActiveSheet.Rows(rowIdx).Visible Then
                    intTotalHeight += CInt(_FpSpread.ActiveSheet.Rows(rowIdx).Height)
                End If
            Next rowIdx

            For colIdx As Integer = 0 To _FpSpread.ActiveSheet.ColumnCount - 1
                If _FpSpread.ActiveSheet.Columns(colIdx).Visible Then
                    intTotalWidth += CInt(_FpSpread.ActiveSheet.Columns(colIdx).Width)
                End If
            Next colIdx

            TotalWidth = intTotalWidth
            TotalHeight = intTotalHeight
        End If
    End Sub

#End Region

#Region "データ更新・取得"

    Private Function ProcExecute() As Boolean

        Try
            ComDB.DBGlobal.G_DB.Connect()

            Try
                ComDB.DBGlobal.G_DB.BeginTransaction()

                '親・子の更新
                Dim recDefaultPrint As ComTeacher.TC_PRINT_DEFAULT = SetTC_PRINT_DEFAULT()
                ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(recDefaultPrint)

                SetPRINT_DEFAULT()
                ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()

                ComDB.DBGlobal.G_DB.Commit()

                Return True

            Catch e As Exception
                ComDB.DBGlobal.G_DB.RollBack()
                Throw
            End Try

        Finally
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try

    End Function

    Protected Overridable Sub OKProc()
        '印刷処理
        PrintSpread()
    End Sub

#End Region

#Region "データ取得"

#Region "TC_PRINT_DEFAULTテーブル用"

    Private Function SetTC_PRINT_DEFAULT() As ComTeacher.TC_PRINT_DEFAULT

        Dim recDefaultPrint = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(FormName)

        recDefaultPrint.TeacherId = G_TeacherId
        recDefaultPrint.Title = FormName
        recDefaultPrint.S01 = cmbPaperSize.Text

        If True = rdbBairitsu1.Checked Then
            recDefaultPrint.S02 = "1"
        ElseIf True = rdbBairitsu2.Checked Then
            recDefaultPrint.S02 = "2"
        End If

        recDefaultPrint.S03 = PrintScale.ToString()
        recDefaultPrint.S04 = G_SubjectCd.ToString()
        Return recDefaultPrint

    End Function

    Protected Overridable Sub SetPRINT_DEFAULT()
    End Sub

#End Region

#End Region

#Region "印刷処理"

    '行位置構造体
    Private Structure BORDER_POS
        Dim intRow As Integer
        Dim intCol As Integer
        Dim intPos As Integer
    End Structure

    ''' <summary>
    ''' Spreadを印刷する
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub PrintSpread()

        Dim doc As New PrintDocument()
        Dim pi As New PrintInfo()

        '用紙設定
        pi.PaperSize = New PaperSize(PaperName, PaperWidth, PaperHeight)
        pi.PaperSize.RawKind = PaperKind

        'プリンタセット
        pi.Printer = doc.PrinterSettings.PrinterName

        RaiseEvent RequestHeaderFooterString(Me, System.EventArgs.Empty)

        Dim intTotalWidth As Integer = 0
        Dim intTotlHeight As Integer = 0
        For rowIdx As Integer = 0 To _FpSpread.ActiveSheet.RowCount - 1
            If _FpSpread.ActiveSheet.Rows(rowIdx).Visible Then
                intTotlHeight += CInt(_FpSpread.ActiveSheet.Rows(rowIdx).Height)
            End If

        Next rowIdx

        For colIdx As Integer = 0 To _FpSpread.ActiveSheet.ColumnCount - 1
            If _FpSpread.ActiveSheet.Columns(colIdx).Visible Then
                intTotalWidth += CInt(_FpSpread.ActiveSheet.Columns(colIdx).Width)
            End If
        Next colIdx

        TotalWidth = intTotalWidth
        TotalHeight = intTotlHeight

        _Scale = GetScale(doc)

        If IsOnePage Then
            _Scale += 5
        End If

        pi.ZoomFactor = CSng(PrintScale / 100)
        pi.Orientation = Orientation

        '印刷ページ設定がデフォルトなら、ダイアログを表示
        pi.ShowPrintDialog = True

        'プレビューを表示する
        pi.Preview = True

        pi.Colors = New Color() {Color.Black, Color.Red, Color.Green}
        pi.Header = _HeaderString
        pi.Footer = _FooterString
        pi.Margin.Top = TopMargin
        pi.Margin.Left = 56
        pi.Margin.Right = doc.DefaultPageSettings.HardMarginX
        pi.Margin.Bottom = doc.DefaultPageSettings.HardMarginY


        Dim ppd As New PrintPreviewDialog() _
            With {
                .Text = _PrintDialogTitle _
                , .StartPosition = FormStartPosition.CenterScreen _
                , .MinimizeBox = False _
                , .MaximizeBox = False _
                , .FormBorderStyle = FormBorderStyle.FixedSingle _
                , .WindowState = FormWindowState.Maximized _
                , .ShowIcon = False _
            }

        Dim toolstrip As ToolStrip = TryCast(ppd.Controls(1), ToolStrip)
        If toolstrip IsNot Nothing Then   ' Mono のプレビュー画面は ToolStrip を持たない
            toolstrip.Items(3).Visible = False
            toolstrip.Items(4).Visible = False
            toolstrip.Items(5).Visible = False
            toolstrip.Items(6).Visible = False
            toolstrip.Items(7).Visible = False
        End If

        _FpSpread.SetPrintPreview(ppd)

        _FpSpread.ActiveSheet.PrintInfo = pi

        '縦単位でページ改ページを取得
        Dim arrColBreak As Integer() = _FpSpread.GetColumnPageBreaks(0)
        Dim arrRowBreak As Integer() = _FpSpread.GetRowPageBreaks(0)
        Dim lstBreakColPos As List(Of Integer) = Nothing
        Dim lstBorderPos As New List(Of BORDER_POS)

        'プレビューでページ改ページを残すための処理
        If Not IsOnePage Then
            If PrintScale = 100 Then
                '縦単位で改ページ列を取得
                If arrColBreak.Length > 0 Then

                    'プレビュー時にページ改ページされないために、一度改ページを解除する
                    For Each intPos As Integer In arrColBreak
                        _FpSpread.ActiveSheet.SetColumnPageBreak(intPos, False)
                    Next intPos

                    '改ページセットメソッドがNULLの時のみGetColumnページブレークの取得
                    If _SetBreakCol Is Nothing Then

                        ' 仮で行列のページブレイクを行う、現在の倍率でページブレイク
                        lstBreakColPos = PageBreakSet(arrColBreak(0))

                        _FpSpread.ActiveSheet.PrintInfo = pi
                        arrColBreak = _FpSpread.GetColumnPageBreaks(0)

                        lstBreakColPos = New List(Of Integer)
                        For Each intPos As Integer In arrColBreak
                            lstBreakColPos.Add(intPos)
                        Next intPos
                    Else
                        lstBreakColPos = New List(Of Integer)
                        For Each intPos As Integer In _SetBreakCol
                            _FpSpread.ActiveSheet.SetColumnPageBreak(intPos, True)
                            lstBreakColPos.Add(intPos)
                        Next intPos
                    End If
                Else
                    lstBreakColPos = New List(Of Integer)
                End If
            Else
                '行単位の改ページが見つかった時点で拡大率が100%でない時（手動で改ページを設定したとき）
                lstBreakColPos = New List(Of Integer)
                For Each intPos As Integer In arrColBreak
                    lstBreakColPos.Add(intPos)
                Next intPos
            End If
        Else
            Do While _FpSpread.GetPrintPageCount(0) > 1
                _Scale -= 1
                pi.ZoomFactor = (CSng(PrintScale / 100))
                _FpSpread.ActiveSheet.PrintInfo = pi
            Loop
        End If

        'プレビュー用の罫線処理
        If Not IsOnePage Then
            EraseRightLine(lstBreakColPos, lstBorderPos)
        End If
        EraseRightLine(lstBorderPos)
        EraseBottomLine(arrRowBreak, lstBorderPos)
        EraseBottomLine(lstBorderPos)

        'プレビュー時のみズームをかける
        _FpSpread.PrintSheet(_FpSpread.ActiveSheet)

        'プレビューを表示する時に設定していた改ページをもとに戻す。
        If Not IsOnePage AndAlso PrintScale = 100 Then
            If Not lstBreakColPos Is Nothing Then
                For Each intPos As Integer In lstBreakColPos
                    _FpSpread.ActiveSheet.SetColumnPageBreak(intPos, False)
                Next
            End If
        End If

        '削除した罫線線を再設定する
        RewriteLine(lstBorderPos)

    End Sub

    Protected Overridable Function PageBreakSet(ByVal intMaxCols As Integer) As List(Of Integer)
        Dim lstBreak As New List(Of Integer)
        Dim idxCol As Integer = _FpSpread.ActiveSheet.FrozenColumnCount
        Dim intPageWidth As Integer = _FpSpread.ActiveSheet.FrozenColumnCount
        While idxCol < _FpSpread.ActiveSheet.ColumnCount
            If intPageWidth + _FpSpread.ActiveSheet.Cells(0, idxCol).ColumnSpan >= intMaxCols Then
                '横単位の改ページを仮で設定
                _FpSpread.ActiveSheet.SetColumnPageBreak(idxCol, True)
                lstBreak.Add(idxCol)
                intPageWidth = _FpSpread.ActiveSheet.FrozenColumnCount + _FpSpread.ActiveSheet.Cells(0, idxCol).ColumnSpan
            Else
                '次の場合、改ページしない
                intPageWidth += _FpSpread.ActiveSheet.Cells(0, idxCol).ColumnSpan
            End If
            idxCol += _FpSpread.ActiveSheet.Cells(0, idxCol).ColumnSpan
        End While

        Return lstBreak
    End Function

    ''' <summary>
    ''' 入力されている倍率を算出
    ''' </summary>
    Public Function GetScale(ByVal printDoc As PrintDocument) As Integer

        Dim dbCalcWidth As Double
        Dim dbCalcHeight As Double
        If Orientation = PrintOrientation.Landscape Then
            dbCalcWidth = ((PaperHeight - PRINT_LEFT_MARGIN - printDoc.DefaultPageSettings.HardMarginX) * 96F) / (TotalWidth * 100)
            dbCalcHeight = ((PaperWidth - TopMargin - printDoc.DefaultPageSettings.HardMarginY) * 96F) / (TotalHeight * 100)
        Else
            dbCalcWidth = ((PaperWidth - PRINT_LEFT_MARGIN - printDoc.DefaultPageSettings.HardMarginX) * 96F) / (TotalWidth * 100)
            dbCalcHeight = ((PaperHeight - TopMargin - printDoc.DefaultPageSettings.HardMarginY) * 96F) / (TotalHeight * 100)
        End If

        If dbCalcWidth < dbCalcHeight Then
            Return ToRoundDown(dbCalcWidth * 100, 0)
        Else
            Return ToRoundDown(dbCalcHeight * 100, 0)
        End If
    End Function

#Region "印刷物線制御"

    Private Sub EraseRightLine(ByVal lstBreakPos As List(Of Integer), ByVal lstBorderPos As List(Of BORDER_POS))

        For Each intbreakCol As Integer In lstBreakPos
            For intRow As Integer = 0 To _FpSpread.ActiveSheet.RowCount - 1
                Dim cellRange As CellRange = _FpSpread.ActiveSheet.GetSpanCell(intRow, intbreakCol - 1)
                Dim intCol As Integer = intbreakCol - 1
                If Not cellRange Is Nothing Then
                    If Not PrintScale = 100 AndAlso Not (cellRange.Column + cellRange.ColumnCount - 1 = intbreakCol - 1) Then
                        Continue For
                    End If

                    If Not cellRange.Column = intbreakCol - 1 Then
                        intCol = cellRange.Column
                    End If
                End If
                EraseLine(intRow, intCol, lstBorderPos, 0)
            Next intRow
        Next intbreakCol
    End Sub

    Private Sub EraseRightLine(ByVal lstBorderPos As List(Of BORDER_POS))

        Dim intLastColumn As Integer = _FpSpread.ActiveSheet.ColumnCount - 1
        For idxCol As Integer = _FpSpread.ActiveSheet.ColumnCount - 1 To 0 Step -1
            If _FpSpread.ActiveSheet.Columns(idxCol).Visible Then
                intLastColumn = idxCol
                Exit For
            End If
        Next idxCol

        'すべての罫線のぞく
        For intRow As Integer = 0 To _FpSpread.ActiveSheet.RowCount - 1
            Dim cellRange As CellRange = _FpSpread.ActiveSheet.GetSpanCell(intRow, intLastColumn)
            Dim intCol As Integer = intLastColumn
            If Not cellRange Is Nothing Then
                If Not cellRange.Column = intLastColumn Then
                    intCol = cellRange.Column
                End If
            End If
            EraseLine(intRow, intCol, lstBorderPos, 0)
        Next

    End Sub

    Private Sub EraseLine(ByVal intRow As Integer _
                        , ByVal intCol As Integer _
                        , ByVal lstBorderPos As List(Of BORDER_POS) _
                        , ByVal intPos As Integer)

        If _FpSpread.ActiveSheet.Cells(intRow, intCol).Border Is Nothing Then
            Return
        End If

        If Not TypeOf _FpSpread.ActiveSheet.Cells(intRow, intCol).Border Is LineBorder Then
            Return
        End If

        Dim lineBorder As LineBorder = CType(_FpSpread.ActiveSheet.Cells(intRow, intCol).Border, LineBorder)

        If intPos = 0 Then
            If Not lineBorder.Right Then
                Return
            End If
            _FpSpread.ActiveSheet.Cells(intRow, intCol).Border = New LineBorder(lineBorder.Color, lineBorder.Thickness, lineBorder.Left, lineBorder.Top, False, lineBorder.Bottom)
        Else
            If Not lineBorder.Bottom Then
                Return
            End If
            _FpSpread.ActiveSheet.Cells(intRow, intCol).Border = New LineBorder(lineBorder.Color, lineBorder.Thickness, lineBorder.Left, lineBorder.Top, lineBorder.Right, False)
        End If

        '削除した罫線を保存
        Dim borderPos As BORDER_POS = Nothing
        borderPos.intRow = intRow
        borderPos.intCol = intCol
        borderPos.intPos = intPos
        lstBorderPos.Add(borderPos)
    End Sub

    Private Sub EraseBottomLine(ByVal lstBreakPos() As Integer, ByVal lstBorderPos As List(Of BORDER_POS))

        For Each intBreakRow As Integer In lstBreakPos

            For intCol As Integer = 0 To _FpSpread.ActiveSheet.ColumnCount - 1
                Dim cellRange As CellRange = _FpSpread.ActiveSheet.GetSpanCell(intBreakRow - 1, intCol)
                Dim intRow As Integer = intBreakRow - 1
                If Not cellRange Is Nothing Then
                    If Not cellRange.Row = intBreakRow - 1 Then
                        intRow = cellRange.Row
                    End If
                End If
                EraseLine(intRow, intCol, lstBorderPos, 1)
            Next intCol
        Next intBreakRow
    End Sub

    Private Sub EraseBottomLine(ByVal lstBorderPos As List(Of BORDER_POS))

        For intCol As Integer = 0 To _FpSpread.ActiveSheet.ColumnCount - 1

            'すべての罫線のぞく
            Dim cellRange As CellRange = _FpSpread.ActiveSheet.GetSpanCell(_FpSpread.ActiveSheet.RowCount - 1, intCol)
            Dim intRow As Integer = _FpSpread.ActiveSheet.RowCount - 1
            If Not cellRange Is Nothing Then
                If Not cellRange.Row = _FpSpread.ActiveSheet.RowCount - 1 Then
                    intRow = cellRange.Row
                End If
            End If
            EraseLine(intRow, intCol, lstBorderPos, 1)
        Next

    End Sub

    Private Sub RewriteLine(ByVal lstBorderPos As List(Of BORDER_POS))

        For Each _borderPos In lstBorderPos
            Dim lineBorder As LineBorder = CType(_FpSpread.ActiveSheet.Cells(_borderPos.intRow, _borderPos.intCol).Border, LineBorder)
            If _borderPos.intPos = 0 Then
                _FpSpread.ActiveSheet.Cells(_borderPos.intRow, _borderPos.intCol).Border = New LineBorder(lineBorder.Color, lineBorder.Thickness, lineBorder.Left, lineBorder.Top, True, lineBorder.Bottom)
            Else
                _FpSpread.ActiveSheet.Cells(_borderPos.intRow, _borderPos.intCol).Border = New LineBorder(lineBorder.Color, lineBorder.Thickness, lineBorder.Left, lineBorder.Top, lineBorder.Right, True)
            End If
        Next _borderPos

    End Sub

#End Region

#End Region

End Class
