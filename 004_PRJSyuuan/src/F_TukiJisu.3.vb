' Sets up the F_TukiJisu screen for per-subject lesson-hour counts of one grade and fills two
' spreadsheets: sprJisuList with term values in columns 2–4 and a yearly sum in column 5, and
' sprMonthJisuList with monthly values in columns 2–13. ProcInit turns 起動モード into the _初期設定 and
' _全校管理 flags, which set up buttons, labels and combos. It then settles the term scheme in
' _GakiSei and calls InitializeSpread and SetJisuuToSpread. SetJisuuToSpread lays out one row, or
' a merged block of rows, per subject for _JisuuNen, and tags column 0 with the subject and column
' 1 with the sub-subject. CalculateCells then fills the derived total rows and labels by walking
' those tags and row spans. _GakiSei decides whether the third-term column 4 is used at all.
Option Explicit On

Imports ComClass
Imports ComDB
Imports ComShare
Imports ComSpread
Imports FarPoint.Win

Partial Public Class F_TukiJisu
    Inherits F_SyuuanMain

#Region "内部変数の定義"

#End Region

    ''' <summary>
    ''' ローカル変数を初期化します。
    ''' </summary>
    Private Function ProcInit(ByVal frmLoadFlg As Boolean) As Boolean

        ' Each listed mode sets both flags; a mode not listed here, such as 年間指導計画から, leaves _初期設定
        ' and _全校管理 with whatever values they already had.
        Select Case Me.起動モード
            Case F_TukiJisu.Enum起動モード.会計年度初期設定
                _初期設定 = True
                _全校管理 = False
            Case F_TukiJisu.Enum起動モード.時数以外から
                _初期設定 = False
                _全校管理 = False
            Case F_TukiJisu.Enum起動モード.全校初期設定
                _初期設定 = True
                _全校管理 = True
            Case F_TukiJisu.Enum起動モード.全校
                _初期設定 = False
                _全校管理 = True
            Case F_TukiJisu.Enum起動モード.全校メニューから
                _初期設定 = False
                _全校管理 = True
            Case F_TukiJisu.Enum起動モード.年間指導計画初期設定
                _初期設定 = True
                _全校管理 = True
        End Select

        ' Setup modes show the back/next buttons and the step image and relabel the close button;
        ' every other mode hides them.
        If _初期設定 = True Then
            If Me.起動モード = Enum起動モード.全校初期設定 Then
                Me.Title = "全校週案の初期設定"
            ElseIf Me.起動モード = Enum起動モード.年間指導計画初期設定 Then
                Me.Title = "年間指導計画の初期設定"
            Else
                Me.Title = "週案の初期設定"
            End If
            Me.btnBack.Visible = True
            Me.btnNext.Visible = True
            If Me.起動モード = Enum起動モード.年間指導計画初期設定 Then
                Me.pnlStep.BackgroundImage = My.Resources.G_週案STEP_5
            Else
                Me.pnlStep.BackgroundImage = My.Resources.G_週案STEP_3
            End If
            Me.pnlStep.Visible = True
            Me.btnClose.ImageName = "メニューに戻る"
        Else
            Me.btnBack.Visible = False
            Me.btnNext.Visible = False
            Me.pnlStep.Visible = False
            Me.btnClose.ImageName = "戻る"
        End If

        '全校管理の場合、設定ボタン非表示
        If _全校管理 = True Then
            Me.btnSetting.Visible = False
        Else
            Me.btnSetting.Visible = True
        End If

        '' 年度を指定するコンボをセット(Hack)
        If Me.起動モード = Enum起動モード.全校 OrElse _
            Me.起動モード = Enum起動モード.全校メニューから OrElse _
            Me.起動モード = Enum起動モード.全校初期設定 OrElse _
            Me.起動モード = Enum起動モード.年間指導計画初期設定 Then
            ' The grade combo is filled only on form load, so a later call keeps the user's
            ' current grade; in these school-wide modes this method does not assign _JisuuNen
            ' itself.
            If frmLoadFlg = True Then
                Me.cmbJisuuNen.Visible = True
                Me.cmbJisuuNen.Items.Clear()
                ' Grades 1 to 6 are added in order, so index 0 selected below is the item added by
                ' AddNen(1).
                For i As Integer = 1 To 6
                    Me.cmbJisuuNen.AddNen(i)
                Next
                ' The flag is True only for this one assignment, so any SelectedIndexChanged
                ' handler raised synchronously by it sees True and later user changes see False.
                _LoadFlag = True
                Me.cmbJisuuNen.SelectedIndex = 0
                _LoadFlag = False
            End If
        Else
            ' Outside the school-wide modes, the grade comes from 学年 when opened from the yearly
            ' plan and from the global G_Nen otherwise.
            If Me.起動モード = Enum起動モード.年間指導計画から Then
                _JisuuNen = 学年
            Else
                _JisuuNen = GL.clsGlobal.G_Nen
            End If
        End If

        '学期制
        If C_TCN.L_TC_PERIOD.LIST(0).Gakisei <> 1 Then
            '二学期制の場合 (学期の名前は先生の学期制に準じる)
            If DBGlobal.G_TC.D_TC_INFO.Gakisei = 2 Then
                '1学期・2学期の場合
                _GakiSei = 2
            Else
                ' _GakiSei ends up 0 when the first period entry has Gakisei 1, 2 when it differs
                ' and the teacher's Gakisei is 2, and 1 otherwise; only 0 lets the spreadsheet
                ' code use the third-term column.
                _GakiSei = 1
            End If
        Else
            '三学期制の場合
            _GakiSei = 0
        End If

        ' Runs before SetJisuuToSpread at the end of this method, which reads the sheets' row
        ' counts and casts column 0's cell type.
        InitializeSpread()

        ' School-wide modes label the terms straight from the period list instead of from
        ' _GakiSei, hide pnlJisuu and leave cmbMinutes unfilled.
        If _全校管理 = True Then
            '全校管理の場合
            If C_TCN.L_TC_PERIOD.LIST(0).Gakisei = 1 Then
                Me.lblJisu1.Text = "1学期"
                Me.lblJisu2.Text = "2学期"
                Me.lblJisu3.Text = "3学期"
            Else
                Me.lblJisu1.Text = "前期"
                Me.lblJisu2.Text = "後期"
                Me.lblJisu3.Text = ""
            End If
            Me.pnlJisuu.Visible = False

            ' 全校管理かつ初期設定モードのとき、文言を表示する
            If 起動モード = Enum起動モード.年間指導計画初期設定 Then
                Me.Label2.Visible = True
            End If
        Else
            Select Case _GakiSei
                Case 0
                    lblJisu1.Text = "1学期"
                    lblJisu2.Text = "2学期"
                    lblJisu3.Text = "3学期"
                Case 1
                    lblJisu1.Text = "前期"
                    lblJisu2.Text = "後期"
                    lblJisu3.Text = ""

                    '集計のフォント設定
                    Me.lblJisu1.Font = New Font("ＭＳ ゴシック", 9, FontStyle.Bold)
                    ' Only the 前期/後期 case changes the label font and padding; the other cases keep
                    ' the designer's font.
                    Me.lblJisu1.Padding = New Padding(0, 0, 3, 0)
                    Me.lblJisu2.Font = New Font("ＭＳ ゴシック", 9, FontStyle.Bold)
                    Me.lblJisu2.Padding = New Padding(0, 0, 3, 0)


                Case 2
                    lblJisu1.Text = "1学期"
                    lblJisu2.Text = "2学期"
                    lblJisu3.Text = ""
            End Select
            Me.cmbMinutes.Items.Clear()
            With DBGlobal.G_TC.L_TC_PRINT_DEFAULT.週案時数表()
                Dim intSelIndex As Integer = 0
                ' One entry every 5 minutes across the allowed range; if the range were 40 to 50
                ' the items would be 40分, 45分 and 50分, and a standard of 45 would select index 1.
                For jisu As Integer = CS.clsCst.最小授業時間 To CS.clsCst.最大授業時間 Step 5
                    Me.cmbMinutes.Items.Add(jisu.ToString & "分")
                    If jisu = .標準１時数の分数 Then
                        intSelIndex = Me.cmbMinutes.Items.Count - 1
                    End If
                Next
                ' If no step equals the standard minutes, intSelIndex stays 0 and the first entry
                ' is selected.
                Me.cmbMinutes.SelectedIndex = intSelIndex
            End With
        End If

        ' Runs last because it reads the _JisuuNen and _GakiSei values settled above.
        SetJisuuToSpread()

        Return True

    End Function


    ''' <summary>
    ''' データセットした時数情報をスプレッドに設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetJisuuToSpread()

        ' Both sheets are reset before the layout, with values and tags cleared, because the
        ' totalling methods decide what to add by reading tags, and stale tags from an earlier
        ' grade would still be counted.
        sprJisuList.ActiveSheet.Cells(0, 0, sprJisuList.ActiveSheet.RowCount - 1, 0).BackColor = Color.PowderBlue
        sprJisuList.ActiveSheet.Cells(0, 1, sprJisuList.ActiveSheet.RowCount - 1, sprJisuList.ActiveSheet.ColumnCount - 1).BackColor = Color.Empty
        sprJisuList.ActiveSheet.Cells(0, 1, sprJisuList.ActiveSheet.RowCount - 1, sprJisuList.ActiveSheet.ColumnCount - 1).ForeColor = Color.Black
        sprJisuList.ActiveSheet.Cells(0, 0, sprJisuList.ActiveSheet.RowCount - 1, sprJisuList.ActiveSheet.ColumnCount - 1).Value = Nothing
        sprJisuList.ActiveSheet.Cells(0, 0, sprJisuList.ActiveSheet.RowCount - 1, sprJisuList.ActiveSheet.ColumnCount - 1).Tag = Nothing

        sprMonthJisuList.ActiveSheet.Cells(0, 0, sprMonthJisuList.ActiveSheet.RowCount - 1, 0).BackColor = Color.PowderBlue
        sprMonthJisuList.ActiveSheet.Cells(0, 1, sprMonthJisuList.ActiveSheet.RowCount - 1, sprMonthJisuList.ActiveSheet.ColumnCount - 1).BackColor = Color.Empty
        sprMonthJisuList.ActiveSheet.Cells(0, 1, sprMonthJisuList.ActiveSheet.RowCount - 1, sprMonthJisuList.ActiveSheet.ColumnCount - 1).ForeColor = Color.Black
        sprMonthJisuList.ActiveSheet.Cells(0, 0, sprMonthJisuList.ActiveSheet.RowCount - 1, sprMonthJisuList.ActiveSheet.ColumnCount - 1).Value = Nothing
        sprMonthJisuList.ActiveSheet.Cells(0, 0, sprMonthJisuList.ActiveSheet.RowCount - 1, sprMonthJisuList.ActiveSheet.ColumnCount - 1).Tag = Nothing

        ' Layout is suspended while many cells change and resumed at the end of the method.
        sprJisuList.SuspendLayout()
        sprMonthJisuList.SuspendLayout()

        Dim R As Integer = 0

        ' R is the next free row; each subject takes one row, or a block of sub-subject rows plus
        ' one total row.
        For Each WC1 As JD_MSUBJECT In C_CL.L_JD_MSUBJECT.FindListByNen(_JisuuNen)

            If WC1.GetSubKamokuCount() > 0 Then

                ' DirectCast throws InvalidCastException unless column 0 of row R already has a
                ' ComSpread.CustomTextCellType.
                Dim gsctt As ComSpread.CustomTextCellType = DirectCast(sprJisuList_Sheet1.Cells(R, 0).CellType, ComSpread.CustomTextCellType)
                Dim msctt As ComSpread.CustomTextCellType = DirectCast(sprMonthJisuList_Sheet1.Cells(R, 0).CellType, ComSpread.CustomTextCellType)

                gsctt.TextOrientation = FarPoint.Win.TextOrientation.TextTopDown
                msctt.TextOrientation = FarPoint.Win.TextOrientation.TextTopDown
                sprJisuList_Sheet1.Cells(R, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                ' The name cell spans the sub-subject rows plus the 合計 row; with 3 sub-subjects it
                ' covers rows R to R+3.
                sprJisuList_Sheet1.Cells(R, 0).RowSpan = WC1.GetSubKamokuCount() + 1
                sprJisuList_Sheet1.Cells(R, 0).ColumnSpan = 1

                sprMonthJisuList_Sheet1.Cells(R, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                sprMonthJisuList_Sheet1.Cells(R, 0).RowSpan = WC1.GetSubKamokuCount() + 1
                sprMonthJisuList_Sheet1.Cells(R, 0).ColumnSpan = 1

                Dim SI As Integer

                ' SI runs up to SubKamoku.Count inclusive, so the final pass (SI = Count) writes
                ' the 合計 row.
                For SI = 0 To WC1.SubKamoku.Count
                    ' Each row of the block carries the parent subject in column 0, so row-by-row
                    ' walks see it on every row; column 1's tag then separates sub-subject rows
                    ' from the total row.
                    sprJisuList_Sheet1.Cells(R + SI, 0).Tag = WC1
                    sprMonthJisuList_Sheet1.Cells(R + SI, 0).Tag = WC1

                    ' Column 1 takes column 0's PowderBlue background set during the reset.
                    sprJisuList_Sheet1.Cells(R + SI, 1).BackColor = sprJisuList_Sheet1.Cells(R, 0).BackColor
                    sprMonthJisuList_Sheet1.Cells(R + SI, 1).BackColor = sprJisuList_Sheet1.Cells(R, 0).BackColor
                    If SI <> WC1.SubKamoku.Count Then
                        sprJisuList_Sheet1.Cells(R + SI, 1).Value = WC1.SubKamoku(SI).SubjectNm
                        sprJisuList_Sheet1.Cells(R + SI, 1).Tag = WC1.SubKamoku(SI)
                        sprMonthJisuList_Sheet1.Cells(R + SI, 1).Value = WC1.SubKamoku(SI).SubjectNm
                        sprMonthJisuList_Sheet1.Cells(R + SI, 1).Tag = WC1.SubKamoku(SI)
                        ' Hours are looked up by grade and converted sequence number;
                        ' Default1–Default3 fill term columns 2–4, and Tuki1–Tuki12 fill month
                        ' columns 2–13 in order.
                        Dim SubjectSeqNo As Integer = ComShare.clsUtil.科目連番変換(WC1.SubKamoku(SI).SubjectCd,
                                                         WC1.SubKamoku(SI).SubjectSeqNo, WC1.SubKamoku(SI).BaseFlg)
                        Dim Jisuu As JD_JISUU = C_CL.L_JD_JISUU.FindData(_JisuuNen, SubjectSeqNo)
                        sprJisuList_Sheet1.Cells(R + SI, 2).Value = Jisuu.Default1
                        sprJisuList_Sheet1.Cells(R + SI, 3).Value = Jisuu.Default2
                        ' Outside the three-term scheme, column 4 gets String.Empty, and the
                        ' summing methods skip that column.
                        If _GakiSei = 0 Then
                            sprJisuList_Sheet1.Cells(R + SI, 4).Value = Jisuu.Default3
                        Else
                            sprJisuList_Sheet1.Cells(R + SI, 4).Value = String.Empty
                        End If
                        sprJisuList_Sheet1.Cells(R + SI, 2, R + SI, 4).Locked = False
                        sprJisuList_Sheet1.Cells(R + SI, 2, R + SI, 4).TabStop = True

                        sprMonthJisuList_Sheet1.Cells(R + SI, 2).Value = Jisuu.Tuki1
                        sprMonthJisuList_Sheet1.Cells(R + SI, 3).Value = Jisuu.Tuki2
                        sprMonthJisuList_Sheet1.Cells(R + SI, 4).Value = Jisuu.Tuki3
                        sprMonthJisuList_Sheet1.Cells(R + SI, 5).Value = Jisuu.Tuki4
                        sprMonthJisuList_Sheet1.Cells(R + SI, 6).Value = Jisuu.Tuki5
                        sprMonthJisuList_Sheet1.Cells(R + SI, 7).Value = Jisuu.Tuki6
                        sprMonthJisuList_Sheet1.Cells(R + SI, 8).Value = Jisuu.Tuki7
                        sprMonthJisuList_Sheet1.Cells(R + SI, 9).Value = Jisuu.Tuki8
                        sprMonthJisuList_Sheet1.Cells(R + SI, 10).Value = Jisuu.Tuki9
                        sprMonthJisuList_Sheet1.Cells(R + SI, 11).Value = Jisuu.Tuki10
                        sprMonthJisuList_Sheet1.Cells(R + SI, 12).Value = Jisuu.Tuki11
                        sprMonthJisuList_Sheet1.Cells(R + SI, 13).Value = Jisuu.Tuki12
                        sprMonthJisuList_Sheet1.Cells(R + SI, 2, R + SI, 13).Locked = False
                        sprMonthJisuList_Sheet1.Cells(R + SI, 2, R + SI, 13).TabStop = True
                    Else
                        ' The total row has no column 1 tag, which is how the totalling methods
                        ' tell it from a sub-subject row; its values are written later by
                        ' SetGakiSubjectTotal and SetTukiSubjectTotal.
                        sprJisuList_Sheet1.Cells(R + SI, 1).Value = "合計"
                        sprJisuList_Sheet1.Cells(R + SI, 2, R + SI, 4).ForeColor = Color.Blue
                        sprJisuList_Sheet1.Cells(R + SI, 1).Tag = Nothing
                        sprJisuList_Sheet1.Cells(R + SI, 2, R + SI, 4).Locked = True
                        sprJisuList_Sheet1.Cells(R + SI, 2, R + SI, 4).TabStop = False

                        sprMonthJisuList_Sheet1.Cells(R + SI, 1).Value = "合計"
                        sprMonthJisuList_Sheet1.Cells(R + SI, 1).Tag = Nothing
                        sprMonthJisuList_Sheet1.Cells(R + SI, 2, R + SI, 13).ForeColor = Color.Blue

                        sprMonthJisuList_Sheet1.Cells(R + SI, 15).ForeColor = Color.Blue

                    End If
                Next
            Else

                ' If the lookup returns Nothing, the value cells stay empty from the reset.
                Dim SubjectSeqNo As Integer = ComShare.clsUtil.科目連番変換(WC1.SubjectCd,
                    WC1.SubjectSeqNo, WC1.BaseFlg)
                Dim Jisuu As JD_JISUU = C_CL.L_JD_JISUU.FindData(_JisuuNen, SubjectSeqNo)
                If Not Jisuu Is Nothing Then
                    sprJisuList_Sheet1.Cells(R, 2).Value = Jisuu.Default1
                    sprJisuList_Sheet1.Cells(R, 3).Value = Jisuu.Default2
                    If _GakiSei = 0 Then
                        sprJisuList_Sheet1.Cells(R, 4).Value = Jisuu.Default3
                    Else
                        sprJisuList_Sheet1.Cells(R, 4).Value = String.Empty
                    End If

                    sprMonthJisuList_Sheet1.Cells(R, 2).Value = Jisuu.Tuki1
                    sprMonthJisuList_Sheet1.Cells(R, 3).Value = Jisuu.Tuki2
                    sprMonthJisuList_Sheet1.Cells(R, 4).Value = Jisuu.Tuki3
                    sprMonthJisuList_Sheet1.Cells(R, 5).Value = Jisuu.Tuki4
                    sprMonthJisuList_Sheet1.Cells(R, 6).Value = Jisuu.Tuki5
                    sprMonthJisuList_Sheet1.Cells(R, 7).Value = Jisuu.Tuki6
                    sprMonthJisuList_Sheet1.Cells(R, 8).Value = Jisuu.Tuki7
                    sprMonthJisuList_Sheet1.Cells(R, 9).Value = Jisuu.Tuki8
                    sprMonthJisuList_Sheet1.Cells(R, 10).Value = Jisuu.Tuki9
                    sprMonthJisuList_Sheet1.Cells(R, 11).Value = Jisuu.Tuki10
                    sprMonthJisuList_Sheet1.Cells(R, 12).Value = Jisuu.Tuki11
                    sprMonthJisuList_Sheet1.Cells(R, 13).Value = Jisuu.Tuki12
                End If

                '' 単一科目（集計科目は合計欄非表示）
                If WC1.KeiHyojiFlg = 1 Then
                    ' A subject with KeiHyojiFlg 1 is a summary row: its term cells, including the
                    ' yearly column 5, are locked and shown in red, because SetGakiSyuukei
                    ' computes them.
                    sprJisuList_Sheet1.Cells(R, 0, R, 5).BackColor = Color.Moccasin
                    sprJisuList_Sheet1.Cells(R, 2, R, 5).ForeColor = Color.Red
                    sprJisuList_Sheet1.Cells(R, 2, R, 5).Locked = True
                    sprJisuList_Sheet1.Cells(R, 2, R, 5).TabStop = False

                    sprMonthJisuList_Sheet1.Cells(R, 0, R, 15).BackColor = Color.Moccasin

                    sprMonthJisuList_Sheet1.Cells(R, 2, R, 15).ForeColor = Color.Red

                Else
                    ' Ordinary single subjects become editable in term columns 2–4 and month
                    ' columns 2–13; the yearly column stays computed.
                    sprJisuList_Sheet1.Cells(R, 2, R, 4).Locked = False
                    sprJisuList_Sheet1.Cells(R, 2, R, 4).TabStop = True
                    sprMonthJisuList_Sheet1.Cells(R, 2, R, 13).Locked = False
                    sprMonthJisuList_Sheet1.Cells(R, 2, R, 13).TabStop = True

                End If

            End If

            ' For a grouped subject this writes the anchor cell of the merged block.
            sprJisuList_Sheet1.Cells(R, 0).Value = WC1.SubjectNm
            sprJisuList_Sheet1.Cells(R, 0).Tag = WC1
            sprMonthJisuList_Sheet1.Cells(R, 0).Value = WC1.SubjectNm
            sprMonthJisuList_Sheet1.Cells(R, 0).Tag = WC1
            ' R advances by the span: a single subject moves it by 1, and a block with 3
            ' sub-subjects moves it by 4.
            R += sprJisuList_Sheet1.Cells(R, 0).RowSpan
        Next

        ' Without a third term, column 4 is greyed and locked on every row, overriding the
        ' unlocking done above.
        If _GakiSei <> 0 Then
            sprJisuList_Sheet1.Cells(0, 4, sprJisuList_Sheet1.RowCount - 1, 4).BackColor = Color.LightGray
            sprJisuList_Sheet1.Cells(0, 4, sprJisuList_Sheet1.RowCount - 1, 4).Locked = True
            sprJisuList_Sheet1.Cells(0, 4, sprJisuList_Sheet1.RowCount - 1, 4).TabStop = False
        End If

        ' Totals are computed only after every input value is in place, and background colours are
        ' saved after the last colour change, the grey column included.
        CalculateCells()

        sprJisuList.CustomSaveBackColorAll()
        sprMonthJisuList.CustomSaveBackColorAll()

        sprJisuList.ResumeLayout(True)
        sprMonthJisuList.ResumeLayout(True)

    End Sub

    ''' <summary>
    ''' スプレッドのセル集計欄を計算し値を設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CalculateCells()

        ' Order matters: subject totals fill the 合計 rows, SetGakiSyuukei then adds those rows into
        ' summary subjects, SetGakiNenkan adds each finished row across, and SetGakiAllTotal reads
        ' all of them.
        SetGakiSubjectTotal()
        SetTukiSubjectTotal()
        SetGakiSyuukei()
        SetTukiSyuukei()
        SetGakiNenkan()
        SetTukiNenkan()
        SetGakiAllTotal()
        SetTukiAllTotal()

    End Sub

    ''' <summary>
    ''' 学期の時数表の科目計を設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetGakiSubjectTotal()

        ' Stepping by row span lands only on block anchors; only blocks (span above 1) have a
        ' total row to fill.
        Dim i As Integer = 0
        While i < sprJisuList_Sheet1.RowCount
            If sprJisuList_Sheet1.Cells(i, 0).RowSpan > 1 Then
                SetGakiSubjectTotal(i)
            End If
            i += sprJisuList_Sheet1.Cells(i, 0).RowSpan
        End While

    End Sub

    ''' <summary>
    ''' 指定行の科目計を設定します。
    ''' </summary>
    ''' <param name="intRow">設定する行インデックス</param>
    ''' <remarks></remarks>
    Private Sub SetGakiSubjectTotal(ByVal intRow As Integer)

        ' Column 4 is skipped outside the three-term scheme because it holds String.Empty, which
        ' the late-bound Decimal addition could not convert.
        For col As Integer = 2 To 4
            If _GakiSei <> 0 AndAlso col = 4 Then
                Continue For
            End If
            Dim intTotal As Decimal = 0
            ' The last row of the span is the total row; with a span of 4 starting at row 10, rows
            ' 10–12 are summed into row 13, and an empty (Nothing) cell counts as 0 under VB
            ' conversion.
            For row As Integer = intRow To intRow + sprJisuList_Sheet1.Cells(intRow, 0).RowSpan - 2
                intTotal += sprJisuList_Sheet1.Cells(row, col).Value
            Next
            sprJisuList_Sheet1.Cells(intRow + sprJisuList_Sheet1.Cells(intRow, 0).RowSpan - 1, col).Value = intTotal
        Next

    End Sub

    ''' <summary>
    ''' 学期の時数表を科目別に設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetGakiSyuukei()

        ' Only anchor rows whose subject has KeiHyojiFlg 1 are recalculated.
        Dim i As Integer = 0
        While i < sprJisuList_Sheet1.RowCount
            Dim WC1 As JD_MSUBJECT = CType(sprJisuList_Sheet1.Cells(i, 0).Tag, JD_MSUBJECT)
            If Not WC1 Is Nothing AndAlso WC1.KeiHyojiFlg = 1 Then
                SetGakiSyuukei(i)
            End If
            i += sprJisuList_Sheet1.Cells(i, 0).RowSpan
        End While

    End Sub

    ''' <summary>
    ''' 指定行を科目別に設定します。
    ''' </summary>
    ''' <param name="intRow">設定する行インデックス</param>
    ''' <remarks></remarks>
    Private Sub SetGakiSyuukei(ByVal intRow As Integer)

        For col As Integer = 2 To 4
            If _GakiSei <> 0 AndAlso col = 4 Then
                Continue For
            End If
            Dim intTotal As Decimal = 0
            ' Walks upward to the previous summary row or the top; for example, single subjects at
            ' rows 0 and 1 above a summary row 2 give row 2 the sum of rows 0 and 1.
            For i As Integer = intRow - 1 To 0 Step -1
                Dim WC1 As JD_MSUBJECT = CType(sprJisuList_Sheet1.Cells(i, 0).Tag, JD_MSUBJECT)
                If Not WC1 Is Nothing AndAlso WC1.KeiHyojiFlg = 1 Then
                    Exit For
                End If
                ' Sub-subject rows are skipped so that a block is counted once, through its 合計
                ' row.
                If Not sprJisuList_Sheet1.Cells(i, 1).Tag Is Nothing Then
                    Continue For
                End If
                If Not sprJisuList_Sheet1.Cells(i, col).Value Is Nothing AndAlso _
                    Not String.IsNullOrEmpty(sprJisuList_Sheet1.Cells(i, col).Value.ToString) Then
                    intTotal += sprJisuList_Sheet1.Cells(i, col).Value
                End If
            Next
            sprJisuList_Sheet1.Cells(intRow, col).Value = intTotal
        Next

    End Sub

    ''' <summary>
    ''' 年間の時数表を設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetGakiNenkan()

        ' Advances one row at a time, not by span, so every sub-subject, total and summary row
        ' gets its own yearly value; rows with no subject get column 5 cleared.
        Dim i As Integer = 0
        While i < sprJisuList_Sheet1.RowCount
            Dim WC1 As JD_MSUBJECT = CType(sprJisuList_Sheet1.Cells(i, 0).Tag, JD_MSUBJECT)
            If WC1 Is Nothing Then
                sprJisuList_Sheet1.Cells(i, 5).Text = String.Empty
                i += 1
            Else
                SetGakiNenkan(i)
                i += 1
            End If
        End While

    End Sub

    ''' <summary>
    ''' 年間の時数表を科目別に設定します。
    ''' </summary>
    ''' <param name="intRow">設定する行インデックス</param>
    ''' <remarks></remarks>
    Private Sub SetGakiNenkan(ByVal intRow As Integer)

        ' Sums the term columns of one row, for example 35 + 35 + 35 = 105; column 4 is left out
        ' unless three terms are used.
        Dim intTotal As Decimal = 0
        For col As Integer = 2 To 4
            If _GakiSei <> 0 AndAlso col = 4 Then
                Continue For
            End If
            If Not sprJisuList_Sheet1.Cells(intRow, col).Value Is Nothing AndAlso _
                Not String.IsNullOrEmpty(sprJisuList_Sheet1.Cells(intRow, col).Value.ToString) Then
                intTotal += sprJisuList_Sheet1.Cells(intRow, col).Value
            End If
        Next
        sprJisuList_Sheet1.Cells(intRow, 5).Value = intTotal

    End Sub

    ''' <summary>
    ''' 学期の時数表を全科目計で設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetGakiAllTotal()

        For col As Integer = 2 To 5
            ' When column 4 is skipped, lblTotal3 keeps whatever text it already had.
            If _GakiSei <> 0 AndAlso col = 4 Then
                Continue For
            End If
            ' Columns 2–5 map to lblTotal1–lblTotal4; Find searches child controls recursively,
            ' and indexing (0) throws if no such label exists.
            Dim lblTotal As Label = CType(Me.Controls.Find("lblTotal" & (col - 1).ToString, True)(0), Label)
            Dim intTotal As Decimal = 0
            For row As Integer = 0 To sprJisuList_Sheet1.RowCount - 1
                Dim WC1 As JD_MSUBJECT = CType(sprJisuList_Sheet1.Cells(row, 0).Tag, JD_MSUBJECT)
                ' Only single subjects and block 合計 rows are counted; summary subjects and
                ' sub-subject rows are left out because their hours are already included
                ' elsewhere.
                If WC1 Is Nothing OrElse WC1.KeiHyojiFlg = 1 Then
                    Continue For
                End If
                If Not sprJisuList_Sheet1.Cells(row, 1).Tag Is Nothing Then
                    Continue For
                End If
                If Not sprJisuList_Sheet1.Cells(row, col).Value Is Nothing AndAlso _
                    Not String.IsNullOrEmpty(sprJisuList_Sheet1.Cells(row, col).Value.ToString) Then
                    intTotal += sprJisuList_Sheet1.Cells(row, col).Value
                End If
            Next
            ' "0.#" drops a zero fraction, so 35 shows as "35" and 17.5 as "17.5".
            lblTotal.Text = intTotal.ToString("0.#")
        Next

    End Sub

    ''' <summary>
    ''' 時数表の科目計を設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTukiSubjectTotal()

        ' Same anchor walk as the term sheet, applied to the month sheet.
        Dim i As Integer = 0
        While i < sprMonthJisuList_Sheet1.RowCount
            If sprMonthJisuList_Sheet1.Cells(i, 0).RowSpan > 1 Then
                SetTukiSubjectTotal(i)
            End If
            i += sprMonthJisuList_Sheet1.Cells(i, 0).RowSpan
        End While

    End Sub

    ''' <summary>
    ''' 指定行の科目計を設定します。
    ''' </summary>
    ''' <param name="intRow">設定する行インデックス</param>
    ''' <remarks></remarks>
    Private Sub SetTukiSubjectTotal(ByVal intRow As Integer)

        ' All twelve month columns are totalled; the month sheet has no term skip.
        For col As Integer = 2 To 13
            Dim intTotal As Decimal = 0
            ' The row range is read from the term sheet's span, which SetJisuuToSpread sets to the
            ' same value as the month sheet's span for each subject.
            For row As Integer = intRow To intRow + sprJisuList_Sheet1.Cells(intRow, 0).RowSpan - 2
                If Not sprMonthJisuList_Sheet1.Cells(row, col).Value Is Nothing AndAlso _
                    Not String.IsNullOrEmpty(sprMonthJisuList_Sheet1.Cells(row, col).Value.ToString) Then
                    intTotal += sprMonthJisuList_Sheet1.Cells(row, col).Value
                End If
            Next
            ' Writes the sum into the block's last row, the 合計 row on the month sheet.
            sprMonthJisuList_Sheet1.Cells(intRow + sprMonthJisuList_Sheet1.Cells(intRow, 0).RowSpan - 1, col).Value = intTotal
        Next

    End Sub

End Class
