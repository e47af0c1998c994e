<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_BunruiKomoku
    Inherits ComControl.ComHimaSubFormA

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_BunruiKomoku))
        Me.sprBunrui = New PRJ_Syuuan.BunruiSpread()
        Me.sprBunrui_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap2 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Me.pnlBottom.SuspendLayout()
        CType(Me.sprBunrui, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBunrui_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 411)
        Me.pnlBottom.Size = New System.Drawing.Size(390, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(62, 17)
        Me.btnOK.MoveType = ComControl.ComHimaButton.遷移タイプ.再問合せ
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(215, 17)
        Me.btnClose.MoveType = ComControl.ComHimaButton.遷移タイプ.再問合せ
        '
        'btnDelete
        '
        Me.btnDelete.MoveType = ComControl.ComHimaButton.遷移タイプ.再問合せ
        '
        'sprBunrui
        '
        Me.sprBunrui.AccessibleDescription = ""
        Me.sprBunrui.CellModified = False
        Me.sprBunrui.ClipboardPasteFlg = True
        Me.sprBunrui.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.sprBunrui.EditCell = Nothing
        Me.sprBunrui.EnterMove = True
        Me.sprBunrui.ExcelPaste = False
        Me.sprBunrui.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.無し
        Me.sprBunrui.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.無し
        Me.sprBunrui.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.sprBunrui.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.sprBunrui.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprBunrui.HorizontalScrollBar.Name = ""
        Me.sprBunrui.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprBunrui.HorizontalScrollBar.TabIndex = 2
        Me.sprBunrui.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprBunrui.LastExecActionH = ComSpread.ComSpread.最終セルアクション.無し
        Me.sprBunrui.LastExecActionV = ComSpread.ComSpread.最終セルアクション.無し
        Me.sprBunrui.Location = New System.Drawing.Point(33, 67)
        Me.sprBunrui.MoveCellAction = ComSpread.ComSpread.カーソル方向.下
        Me.sprBunrui.Name = "sprBunrui"
        Me.sprBunrui.PairSpread = Nothing
        Me.sprBunrui.PasteFromExcel = False
        Me.sprBunrui.PasteNextSpread = Nothing
        Me.sprBunrui.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.sprBunrui.ScrollBarControl = True
        Me.sprBunrui.SetContextMenu = True
        Me.sprBunrui.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprBunrui_Sheet1})
        Me.sprBunrui.Size = New System.Drawing.Size(332, 310)
        Me.sprBunrui.SubjectWordWrapEndRow = Nothing
        Me.sprBunrui.SubjectWordWrapPairMoveRow = -1
        Me.sprBunrui.SubjectWordWrapStaRow = Nothing
        Me.sprBunrui.TabIndex = 1
        Me.sprBunrui.TangenWordWrapEndColumn = Nothing
        Me.sprBunrui.TangenWordWrapStaColumn = Nothing
        Me.sprBunrui.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprBunrui.VerticalScrollBar.Name = ""
        Me.sprBunrui.VerticalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprBunrui.VerticalScrollBar.TabIndex = 3
        Me.sprBunrui.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        Me.sprBunrui.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        Me.sprBunrui.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        '
        'sprBunrui_Sheet1
        '
        Me.sprBunrui_Sheet1.Reset()
        Me.sprBunrui_Sheet1.SheetName = "Sheet1"
        Me.sprBunrui_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprBunrui_Sheet1.ColumnHeader.RowCount = 0
        Me.sprBunrui_Sheet1.RowHeader.ColumnCount = 0
        Me.sprBunrui_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprBunrui_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'F_BunruiKomoku
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(398, 478)
        Me.Controls.Add(Me.sprBunrui)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_BunruiKomoku"
        Me.Text = "カテゴリーの設定"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.渋紙色
        Me.TitleString = "カテゴリーの設定"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.sprBunrui, 0)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.sprBunrui, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBunrui_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents sprBunrui As PRJ_Syuuan.BunruiSpread
    Friend WithEvents sprBunrui_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
