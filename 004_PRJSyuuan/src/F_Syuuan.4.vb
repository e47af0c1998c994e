' Prepares the weekly plan screen: three settable properties hand in the next menu number, the
' execution date and the launch mode, and ProcInit builds the screen from them. ProcInit wires
' handlers onto controls found by name for each of the seven days, copies scrollbar ranges onto
' the scrolling panels, and hides editing controls in whole-school mode. It then opens a
' transaction to load print defaults, plan item labels, the term and week selections and class
' info, calls ProcSubInit and commits. _SyuuanMode and _ExecDate must be set before ProcInit runs,
' because it branches on both.
Option Strict Off
Option Explicit On
Imports FarPoint.Win.Spread

Imports ComShare.GL.clsGlobal
Imports ComShare.CS
Imports ComDB.DBGlobal

Imports ComTeacher

Imports PRJ_Gyoujiyotei

Partial Public Class F_Syuuan
    Inherits F_SyuuanMain

    ''' <summary>
    ''' Read/write wrapper over the NextMenuNo field.
    ''' </summary>
    Public Property NextMenu() As String
        Get
            Return NextMenuNo
        End Get
        Set(ByVal Value As String)
            NextMenuNo = Value
        End Set
    End Property

    '--作成・修正日付用--
    Public WriteOnly Property ExecDate() As Date
        Set(ByVal Value As Date)
            ' Write-only: ProcInit formats this date as yyyyMMdd to find the week that contains
            ' it, so it must be assigned before ProcInit.
            _ExecDate = Value
        End Set
    End Property
    '起動モード
    Public WriteOnly Property SyuuanMode() As 起動モード
        Set(ByVal Value As 起動モード)
            ' Write-only launch mode: ProcInit tests it against 起動モード.全校 several times to choose
            ' between the whole-school (class list) path and the single-teacher path.
            _SyuuanMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds the screen in four stages: wire per-day controls, set scroll ranges, apply
    ''' whole-school restrictions, then load data inside a transaction. A missing control or a
    ''' failed query surfaces as a rethrown exception; the connection is closed and layout resumed
    ''' in Finally either way.
    ''' </summary>
    Private Sub ProcInit()

        Try

            ' Layout stays suspended during the many control changes below and is resumed in the
            ' Finally block at the end.
            Me.SuspendLayout()

            '1111↓↓（2013/09/20）--------------------------------------------------------------------------------------------------
            If _SyuuanMode = 起動モード.全校 Then
                ' Captures the logged-in teacher id before G_TeacherId is overwritten with the
                ' selected class's teacher further down; Z_TeacherId is what the print default
                ' receives in whole-school mode.
                Z_TeacherId = G_TeacherId
            End If
            '1111↑↑（2013/09/20）--------------------------------------------------------------------------------------------------

            Dim WK_STR As String = ""
            ' Reused working references that hold each control as it is looked up by name.
            Dim cmbWRK As ComControl.ComClassicComboBox2 = Nothing  '***Add 2008/12/22***
            Dim txtWRK As ComControl.ComEdit = Nothing              '***Add 2008/12/22***

            '曜日ループ
            For j As Integer = 0 To 6

                '曜日取得
                Select Case j
                    ' j maps 0..6 to day prefixes from Niti through Do, and the prefix is spliced
                    ' into control names, e.g. j = 1 gives "txtGetuE", "cmbGetuM_2" and
                    ' "cmbGetuT3_2".
                    Case 0
                        WK_STR = "Niti"
                    Case 1
                        WK_STR = "Getu"
                    Case 2
                        WK_STR = "Ka"
                    Case 3
                        WK_STR = "Sui"
                    Case 4
                        WK_STR = "Moku"
                    Case 5
                        WK_STR = "Kin"
                    Case 6
                        WK_STR = "Do"
                End Select

                'イベント--------------------------
                txtWRK = CType(Me.PnlSyuuan.Controls.Find("txt" & WK_STR & "E", True)(0), ComControl.ComEdit)
                ' Find(...)(0) throws if no control has the built name, so every day needs the
                ' full set of named controls; the exception reaches the outer Catch and is
                ' rethrown.
                txtWRK.BorderStyle = BorderStyle.Fixed3D
                AddHandler txtWRK.MouseDown, AddressOf Me.txt_MouseDown
                ' The E box of each day is validated by txtE_Validated, while the M and T boxes
                ' use txt_Validated.
                AddHandler txtWRK.Validated, AddressOf Me.txtE_Validated

                AddHandler txtWRK.GotFocus, AddressOf cmbtxt_GotFocus
                ' Drops any context menu strip assigned to the box; the same is done for every day
                ' box and for the memo.
                txtWRK.ContextMenuStrip = Nothing

                'コンボボックス------------------------------
                For k As Integer = 1 To 3
                    '1111↓↓（2013/07/10）--------------------------------------------------------------------------------
                    cmbWRK = CType(Me.PnlSyuuan.Controls.Find("cmb" & WK_STR & "M_" & k, True)(0), ComControl.ComClassicComboBox2)
                    ' Each combo is flagged with UNDOREDO対象 = True, the M combo here and the T
                    ' combos below.
                    cmbWRK.UNDOREDO対象 = True
                    '1111↑↑（2013/07/10）--------------------------------------------------------------------------------

                    AddHandler cmbWRK.Validated, AddressOf cmb_Validated
                    AddHandler cmbWRK.GotFocus, AddressOf Me.cmbtxt_GotFocus

                    ' For each k from 1 to 3 there is one M combo plus seven T combos, so a day
                    ' gets 3 + 21 = 24 combos and the week 168, all sharing cmb_Validated and
                    ' cmbtxt_GotFocus.
                    For i As Integer = 1 To 7

                        cmbWRK = CType(Me.PnlSyuuan.Controls.Find("cmb" & WK_STR & "T" & i & "_" & k, True)(0), ComControl.ComClassicComboBox2)
                        cmbWRK.UNDOREDO対象 = True
                        AddHandler cmbWRK.Validated, AddressOf cmb_Validated
                        AddHandler cmbWRK.GotFocus, AddressOf Me.cmbtxt_GotFocus
                    Next i
                Next k

                'テキストボックス---------------------------------------------------------------------------------------
                txtWRK = CType(Me.PnlSyuuan.Controls.Find("txt" & WK_STR & "M", True)(0), ComControl.ComEdit)
                ' Each day also has one M text box and seven T text boxes (i = 1..7), which
                ' together with the E box makes nine text boxes per day.
                txtWRK.BorderStyle = BorderStyle.Fixed3D
                AddHandler txtWRK.MouseDown, AddressOf Me.txt_MouseDown
                AddHandler txtWRK.Validated, AddressOf Me.txt_Validated
                AddHandler txtWRK.GotFocus, AddressOf cmbtxt_GotFocus
                txtWRK.ContextMenuStrip = Nothing

                ' Same wiring as the M box, for the seven T text boxes of the day.
                For i As Integer = 1 To 7
                    '----
                    txtWRK = CType(Me.PnlSyuuan.Controls.Find("txt" & WK_STR & "T" & i, True)(0), ComControl.ComEdit)
                    txtWRK.BorderStyle = BorderStyle.Fixed3D
                    AddHandler txtWRK.MouseDown, AddressOf Me.txt_MouseDown
                    AddHandler txtWRK.Validated, AddressOf Me.txt_Validated
                    AddHandler txtWRK.GotFocus, AddressOf cmbtxt_GotFocus
                    txtWRK.ContextMenuStrip = Nothing
                Next i
            Next j

            'メモ
            txtMemo.BorderStyle = BorderStyle.Fixed3D
            ' The memo gets MouseDown and GotFocus handlers but no Validated handler, unlike the
            ' day boxes.
            AddHandler txtMemo.MouseDown, AddressOf Me.txt_MouseDown
            AddHandler txtMemo.GotFocus, AddressOf cmbtxt_GotFocus
            txtMemo.ContextMenuStrip = Nothing

            'その他
            lblOther.BorderStyle = BorderStyle.Fixed3D

            'タイムバーのValueChange
            AddHandler vsbTime.ValueChanged, AddressOf vsbTime_ValueChanged
            ' Scrollbar changes are routed to their handlers; the panel scroll ranges below are
            ' copied from these same bars.
            AddHandler hsbDate.ValueChanged, AddressOf hsbDate_ValueChanged

            '学期のValueChange
            AddHandler cmbGaki.SelectedIndexChanged, AddressOf cmbGaki_SelectedIndexChanged

            ' Week changes are handled on SelectedValueChanged, while the term combo uses
            ' SelectedIndexChanged.
            AddHandler cmbWeek.SelectedValueChanged, AddressOf cmbWeek_SelectedValueChanged

            '閉じるボタンのヒントを変更
            Me.btnClose.ImageName = "メニューに戻る"

            '実施情報ﾊﾟﾈﾙの非表示
            pnlStep.Visible = False

            'パレット画面
            _YJKbn = 0

            '反映
            btnPlanPaste.Visible = False

            ' The load-class button shows only outside whole-school mode and only when G_JidoId is
            ' non-empty.
            btnLoadClass.Visible = (_SyuuanMode <> 起動モード.全校) And (Not String.IsNullOrEmpty(G_JidoId))

            '===========================================================
            '2007/08/20 初期表示処理の位置を変更
            '===========================================================
            'ラジオボタンの選択
            rdbPlan.Checked = True
            ' Plan view is selected at start rather than the result view.
            rdbResult.Checked = False

            '縦スクロールの設定
            panScroll.VerticalScroll.Maximum = vsbTime.Maximum
            ' panScroll and pnlTime take their vertical range and step sizes from vsbTime so both
            ' panels share one scale.
            panScroll.VerticalScroll.Minimum = vsbTime.Minimum
            panScroll.VerticalScroll.LargeChange = vsbTime.LargeChange
            panScroll.VerticalScroll.SmallChange = vsbTime.SmallChange

            '縦スクロールの設定
            pnlTime.VerticalScroll.Maximum = vsbTime.Maximum
            pnlTime.VerticalScroll.Minimum = vsbTime.Minimum
            pnlTime.VerticalScroll.LargeChange = vsbTime.LargeChange
            pnlTime.VerticalScroll.SmallChange = vsbTime.SmallChange

            '横スクロールの設定
            panScroll.HorizontalScroll.Maximum = hsbDate.Maximum
            ' panScroll and PnlDate likewise take their horizontal range and step sizes from
            ' hsbDate.
            panScroll.HorizontalScroll.Minimum = hsbDate.Minimum
            panScroll.HorizontalScroll.LargeChange = hsbDate.LargeChange
            panScroll.HorizontalScroll.SmallChange = hsbDate.SmallChange

            '横スクロールの設定
            PnlDate.HorizontalScroll.Maximum = hsbDate.Maximum
            PnlDate.HorizontalScroll.Minimum = hsbDate.Minimum
            PnlDate.HorizontalScroll.LargeChange = hsbDate.LargeChange
            PnlDate.HorizontalScroll.SmallChange = hsbDate.SmallChange
            '===========================================================
            '2007/08/20 初期表示処理の位置を変更
            '===========================================================

            '全校のの場合
            If _SyuuanMode = 起動モード.全校 Then

                ' Whole-school mode is view only: titles change, the class combo is widened, memo
                ' and spare text become read-only, and the editing buttons and day checkboxes are
                ' hidden.
                Me.Title = "週案"
                Me.SubTitle = "【クラス別】"
                cmbClass.Width = 240

                'テキストボックス:読み取り専用  ★
                txtMemo.ReadOnly = True
                txtYobi.ReadOnly = True
                txtYobi.ShowContextMenu = False

                btnSyuuanClear.Visible = False
                btnMemo.Visible = False
                btnBeforeRefer.Visible = False
                btnJikanwari.Visible = False
                btnJikanwariSet.Visible = False
                btnGakkiSet.Visible = False
                btnTukiJisuu.Visible = False
                btnEventPlan.Visible = False

                chkGetu.Visible = False
                chkKa.Visible = False
                chkSui.Visible = False
                chkMoku.Visible = False
                chkKin.Visible = False
                chkDo.Visible = False
                chkNiti.Visible = False

                cmbJido.Visible = False

                ' With buttons hidden, Panel2 and btnCallJisuu are moved to fixed positions.
                Panel2.Location = New System.Drawing.Point(0, 0)
                btnCallJisuu.Location = New System.Drawing.Point(14, 148)

                ' Term 1 is forced here and applied to cmbGaki after the term list is loaded.
                G_Gaki = 1
            End If

            'DB接続
            G_DB.Connect()

            ' Inner Try: any failure rolls back the transaction before rethrowing, and the outer
            ' Finally then disconnects.
            Try
                'トランザクション開始
                G_DB.BeginTransaction()

                ' When the print default found for strPrintTitle has an empty TeacherId, it is
                ' filled with a teacher id, the title and S01 = "0" and stored back with SetData.
                Dim weekPrint = G_TC.L_TC_PRINT_DEFAULT.FindData(strPrintTitle)

                If weekPrint.TeacherId = "" Then

                    ' In whole-school mode the id captured at the start of ProcInit is written;
                    ' otherwise the current G_TeacherId.
                    If _SyuuanMode = 起動モード.全校 Then                   '---***Mod Start 2009/01/16***---
                        weekPrint.TeacherId = Z_TeacherId                       '--- Z_TeacherId に上書き    ｜
                    Else                                                    '--- 通常処理                  ｜
                        weekPrint.TeacherId = G_TeacherId                       '--- G_TeacherIdに上書き     ｜
                    End If                                                  '---***Mod End 2009/01/16***---

                    weekPrint.Title = strPrintTitle
                    weekPrint.S01 = "0"
                    G_TC.L_TC_PRINT_DEFAULT.SetData(weekPrint)
                End If

                ' Keeps the list of the G_TC instance current at this point; in whole-school mode
                ' G_TC is replaced below, but this reference is not refreshed.
                C_TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT


                '教師行事
                C_TC_PLANS = C_TCN.L_TC_PLANS

                '全校情報初期設定
                If _SyuuanMode = 起動モード.全校 Then

                    ' The class combo is filled from G_TC; with no classes the transaction is
                    ' rolled back and the method exits, and Finally still disconnects and resumes
                    ' layout.
                    Me.cmbClass.Initialize(G_TC, False, Me.cmbSubject, ComControl.ComHimaFormB.学級種類.全て, G_DB)
                    If cmbClass.Items.Count = 0 Then     '2014/10/27　追加
                        G_DB.RollBack()
                        Exit Sub
                    End If

                    ' The selected class supplies the teacher, class and year; G_TC and C_TCN are
                    ' rebuilt for that teacher, so the plans and periods read afterwards belong to
                    ' that class.
                    G_TeacherId = CType(cmbClass.SelectedItem, ComTeacher.TC_CLASS).TeacherId
                    G_ClassId = CType(cmbClass.SelectedItem, ComTeacher.TC_CLASS).ClassId
                    G_Nen = CType(cmbClass.SelectedItem, ComTeacher.TC_CLASS).Nen

                    'G_TCの初期化
                    G_TC = New ComTeacher.TC(G_DB, G_SY, G_TeacherId)
                    'C_TCNの初期化
                    C_TCN = New TCN(Me.MenuNo, G_DB, G_SY, G_TC, G_TeacherId, G_Nen, False, True)
                    '教師行事
                    C_TC_PLANS = C_TCN.L_TC_PLANS
                End If

                ' Both default to True, so with no plan entries the event and morning rows stay
                ' visible.
                Dim bGjflg As Boolean
                Dim bAsaflg As Boolean

                bGjflg = True
                bAsaflg = True

                '教師行事
                If C_TC_PLANS.LIST.Count > 0 Then

                    ' Only the first plan entry is read; a flag of 1 checks the box and any other
                    ' value clears it.
                    lblEvent.Text = C_TC_PLANS.LIST(0).GyoujiNm                 '項目名称（教師設定が無い場合、初期設定名称）
                    txtEvent.Text = C_TC_PLANS.LIST(0).GyoujiNm                 '項目名称（教師設定が無い場合、初期設定名称）
                    If C_TC_PLANS.LIST(0).GyoujiFlg = 1 Then                    '表示フラグ
                        chkEvent.Checked = True
                    Else
                        chkEvent.Checked = False
                    End If

                    lblMorning.Text = C_TC_PLANS.LIST(0).AsaKatudouNm           '項目名称（教師設定が無い場合、初期設定名称）
                    txtMorning.Text = C_TC_PLANS.LIST(0).AsaKatudouNm           '項目名称（教師設定が無い場合、初期設定名称）
                    If C_TC_PLANS.LIST(0).AsaKatudouFlg = 1 Then                'フラグ
                        chkMorning.Checked = True
                    Else
                        chkMorning.Checked = False
                    End If

                    lblMemo.Text = C_TC_PLANS.LIST(0).Memo                      '項目名称（教師設定が無い場合、初期設定名称）
                    btnMemo.Text = C_TC_PLANS.LIST(0).Memo                      '項目名称（教師設定が無い場合、初期設定名称）

                    ' The same flags are copied into booleans for subEventMoningVisible, which
                    ' hides or shows the event and morning rows.
                    If C_TC_PLANS.LIST(0).GyoujiFlg = 1 Then                '表示フラグ
                        bGjflg = True
                    Else
                        bGjflg = False
                    End If

                    If C_TC_PLANS.LIST(0).AsaKatudouFlg = 1 Then               'フラグ
                        bAsaflg = True
                    Else
                        bAsaflg = False
                    End If
                Else
                    'デフォルト
                    lblEvent.Text = "行事"
                    txtEvent.Text = "行事"                 '項目名称（教師設定が無い場合、初期設定名称）
                    chkEvent.Checked = True

                    lblMorning.Text = "朝の時間"
                    txtMorning.Text = "朝の時間"           '項目名称（教師設定が無い場合、初期設定名称）
                    chkMorning.Checked = True

                    lblMemo.Text = "メモ"
                    btnMemo.Text = "メモ"                  '項目名称（教師設定が無い場合、初期設定名称）
                End If

                ' Called for both branches, so the no-entry defaults (both True) also pass through
                ' it.
                subEventMoningVisible(bGjflg, bAsaflg)

                subSetComboBox()

                '利用区分の設定
                If _SyuuanMode = 起動モード.全校 Then

                    ' Whole-school mode loads terms from the rebuilt period list and selects
                    ' G_Gaki, set to 1 above.
                    Me.cmbGaki.Initialize(G_TC, False, False, False, True, C_TCN.L_TC_PERIOD)
                    Me.cmbGaki.SelectedValue = G_Gaki
                Else
                    '学期情報を利用できないが、時間割選択項目に"自動"があるクラス
                    If C_TCN.L_TC_PERIOD.LIST(0).JidoSyuuan = 1 Then
                        cmbJido.Visible = True
                        ' Outside whole-school mode, only LIST(0) of the period list is checked:
                        ' JidoSyuuan = 1 shows cmbJido filled from L_JD_BASE.
                        cmbJido.SetJido(C_CL.L_JD_BASE)

                        '共通事項選択画面で自動を選択して戻ってきた場合、戻る前に選択した自動を選択状態にしておく
                        If Not String.IsNullOrEmpty(G_JidoId) Then
                            ' Reselects the automatic entry chosen before returning from the
                            ' common-item screen.
                            cmbJido.SelectedItem = C_CL.L_JD_BASE.FindData(G_JidoId)
                        End If
                    Else
                        cmbJido.Visible = False
                    End If
                End If

                'クラス情報の設定
                SetClassInfo()

                '現在時間により、週､日､時限を設定する
                Dim weekData = C_TCN.L_TC_PERIOD_WEEK.FindData(Me.cmbGaki.SelectedValue, _
                                                        -1, _
                                                        "", _
                                                        "", _
                                                        _ExecDate.ToString("yyyyMMdd"), _
                                                        _ExecDate.ToString("yyyyMMdd"))

                ' The week lookup passes the selected term and ExecDate as yyyyMMdd for both start
                ' and end; Week > -1 means a week containing that date was found, otherwise the
                ' first week in the combo is shown.
                If weekData.Week > -1 Then
                    cmbWeek.SelectedValue = weekData.Week
                Else
                    cmbWeek.SelectedIndex = 0
                End If

                If _SyuuanMode = 起動モード.全校 Then
                    Me.cmbClass.Visible = True
                Else

                    ' If G_ClassId is not in the combo, SelectedIndex stays below 0 and the first
                    ' class is taken; G_ClassId is then reread so it matches the class actually
                    ' shown.
                    Me.cmbClass.SelectedValue = G_ClassId                           'クラスを設定する
                    If Me.cmbClass.SelectedIndex < 0 Then                           '2011/04/08 追加
                        Me.cmbClass.SelectedIndex = 0
                    End If
                    G_ClassId = Me.cmbClass.SelectedValue


                    ' The class combo is hidden for teachers whose TeacherKbn equals the id of
                    ' 先生区分.レベル.
                    If G_TC.D_TC_INFO.TeacherKbn = CInt(InputCharTypeExtend.ToID(clsCst.先生区分.レベル)) Then
                        Me.cmbClass.Visible = False     '2010/10/06
                    Else
                        Me.cmbClass.Visible = True      '2010/10/06
                    End If

                End If

                'クラスコンボが初期化された後のメイン処理
                ProcSubInit()

                'コミット
                G_DB.Commit()

                '次画面での自動計算処理  2008/12/22
                subF_SyuuanJisuSet()

            Catch ex As Exception

                ' Undoes any print default written above before passing the error on.
                G_DB.RollBack()                                               'RollBack
                Throw ex

            End Try

        Catch ex As Exception
            ' Rethrown so the caller sees the failure; Finally still runs.
            Throw ex
        Finally
            'DB切断
            G_DB.DisConnect(True)
            ' Resumes the layout suspended at the start, including after the early Exit Sub or an
            ' exception.
            Me.ResumeLayout(True)
        End Try

    End Sub

End Class
