' Saves the entered plan settings and then runs the print preview or Excel export chosen in this
' dialog, for a weekly plan or one of four hour-count tables. The click handler first checks for a
' subject-overflow message and a valid week range. It then writes the teacher, Kenin and memo
' values in one transaction before any report is built. Next it branches on m_intReportKbn: each
' branch stores print settings, fills form-level DataTables through its create/init/set/info
' methods, closes the connection, and either opens F_SyuuanViewer modally or runs an Excel edit.
' Week fields such as m_intWeekNo and m_strWeekDate are shared with those methods, moved once per
' week and then restored, and the Finally block disposes every report table.
Option Strict Off
Option Explicit On

Imports ComDB
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports ComShare.MS

Partial Public Class F_SyuuanPrint
    Inherits ComControl.ComHimaSubForm

    ''' <summary>
    ''' m_intPrintKbn picks the output: the branches treat 0 as preview and 1 as Excel. Any
    ''' exception is rethrown, and the Finally block still disposes the tables and closes the
    ''' connection.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' Cnt is the running row index used while scanning _dtJisuu for total rows.
        Dim Cnt As Integer

        Dim intNext As Boolean = False
        ' sendkbn is set on the first loop pass from C_Plans.Jisu and then decides, on every pass,
        ' how the week date string is rebuilt.
        Dim sendkbn As Boolean = False
        ' Read once after connecting; its Jisu value is consulted again inside the weekly-plan
        ' loops, well after the save.
        Dim C_Plans As ComTeacher.TC_PLANS
        Dim intWeekSel As Integer
        ' Stays Nothing except on the multi-table weekly-plan path, where it collects row indexes
        ' for the viewer.
        Dim lstSubJisuu As ArrayList = Nothing

        ' The shown week's Id. After Excel export, m_intWeekNo is set back to it.
        intWeekSel = m_intWeekNoKeep
        ' Starts at the Id of the From week; the multi-week loops add one to it per page.
        m_intWeekNo = CType(cmbWeekFrom.SelectedValue, Integer)

        Dim periodWeek As ComTeacher.TC_PERIOD_WEEK

        ' Looked up by the From week's Id; its WeekF and WeekT strings feed the three week-date
        ' fields below.
        periodWeek = C_TC_PERIOD_WEEK.FindData(-1, CInt(cmbWeekFrom.SelectedValue), "", "", "", "")

        ' m_strWeekDate takes the form returned by fncUpgradeDate, while m_strWeekCmbDate keeps
        ' the raw WeekF & WeekT text; m_strWeekDateNow starts equal to m_strWeekDate.
        m_strWeekDate = fncUpgradeDate(periodWeek.WeekF & periodWeek.WeekT)
        m_strWeekDateNow = m_strWeekDate
        m_strWeekCmbDate = periodWeek.WeekF & periodWeek.WeekT

        ' Keeps the From week's converted date so the loops can splice its first 8 characters into
        ' later weeks and the Excel paths can restore it.
        Dim m_stradd As String = m_strWeekDate

        Try

            '帳票出力エラーチェック
            If lblSubjectOver.Visible = True AndAlso lblSubjectOver.Text <> String.Empty Then
                '   エラーがあるので印刷中止
                If m_intPrintKbn = 0 Then   '  プレビューの場合
                    ' Only the weekly-plan preview passes an extra qualifier to message M231; the
                    ' other previews pass an empty one, and Excel output passes the other verb.
                    If m_intReportKbn = ReportKbn.Syuuan Then
                        clsMsg.ShowMessage(Me, clsMsg.メッセージID.M231, "Ａ４タテは", "印刷")
                    Else
                        clsMsg.ShowMessage(Me, clsMsg.メッセージID.M231, "", "印刷")
                    End If
                Else    '  ＥＸＣＥＬ出力の場合
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.M231, "", "出力")
                End If

                ' Leaves before any connection is opened or anything is saved, so nothing is
                ' written while the overflow label shows text.
                Exit Sub

            End If

            ' The range check applies only when a week range is chosen for the weekly plan or the
            ' week-specified table; other report kinds ignore cmbWeekTo.
            If (rbtAssignWeek.Checked = True And (rbtSyuuan.Checked = True OrElse rbtJisuuSyuuSitei.Checked = True)) Then
                ' Example: From at index 5 and To at index 3 is refused, equal indexes give one
                ' week, and a blank To is refused as well.
                If cmbWeekFrom.SelectedIndex > cmbWeekTo.SelectedIndex OrElse cmbWeekTo.Text = "" Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.M232)
                    Exit Sub
                End If
            End If

            '２００９年整理：このルートにきた時点で確定情報（情報の種類は1)を確定としてデータ作成

            DBGlobal.G_DB.Connect()

            C_Plans = C_TC_PLANS.FindData()

            ' The inner Try keeps the saves together: a failure in any update rolls back all of
            ' them and is rethrown to the outer Catch.
            Try
                'トランザクション開始
                DBGlobal.G_DB.BeginTransaction()

                ' The Kenin count is stored as the combo's SelectedIndex, so the item order in
                ' cmbKeninSu has to match the stored numbers.
                C_Plans.Kenin = cmbKeninSu.SelectedIndex
                C_Plans.Kenin1 = txtKenin1.Text
                C_Plans.Kenin2 = txtKenin2.Text
                C_Plans.Kenin3 = txtKenin3.Text
                C_Plans.Kenin4 = txtKenin4.Text
                C_Plans.Kenin5 = txtKenin5.Text
                C_Plans.Memo = txtMemoTitle.Text
                '   担任名の更新
                If _SyuuanMode <> F_Syuuan.起動モード.全校 Then
                    ' Outside whole-school mode the typed teacher name is saved. The class print
                    ' name is updated only when the logged-in teacher's kind equals the
                    ' class-teacher ID.
                    C_Plans.TeacherNm = txtTannin.Text
                    If DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString = clsCst.先生区分.学級担任.ToID Then
                        C_CL.D_CL_INFO.PrintKumi = txtKumi.Text
                        ' Called while the transaction begun above is still open.
                        C_CL.L_CL_INFO.updateM_CLASS(DBGlobal.G_TC.D_TC_INFO, C_CL.D_CL_INFO)
                    End If

                End If

                ' SetData runs before insertUpdateM_PLANS, so the record written is the one just
                ' filled from the form.
                C_TC_PLANS.SetData(C_Plans)
                C_TC_PLANS.insertUpdateM_PLANS(C_Plans)
                ' These form-level fields keep the same inputs as the saved record, for use after
                ' the transaction has ended.
                m_strTeacher = txtTannin.Text       '  担任名
                m_intKeninsu = cmbKeninSu.SelectedIndex
                m_strKenin1 = txtKenin1.Text
                m_strKenin2 = txtKenin2.Text
                m_strKenin3 = txtKenin3.Text
                m_strKenin4 = txtKenin4.Text
                m_strKenin5 = txtKenin5.Text
                m_strMemoTitle = txtMemoTitle.Text

                ''２００９年整理：一旦ここで印刷クリックのタイミングで入力した内容で更新を行う
                subSetPlanSJisuuHyoSet(strPrintTitleJisuuGetudo)           '   教科書（月毎）
                ' Together with the call just above, all four table kinds pass through
                ' subSetPlanSJisuuHyoSet inside the same transaction, so a failure in any one also
                ' rolls back the plan update.
                subSetPlanSJisuuHyoSet(strPrintTitleJisuuTukibetu)         '   教科書（月別）
                subSetPlanSJisuuHyoSet(strPrintTitleJisuuTukisitei)        '   副教材(月指定)
                subSetPlanSJisuuHyoSet(strPrintTitleJisuuSyuusitei)        '   副教材(週指定)

                'コミット
                DBGlobal.G_DB.Commit()

            Catch ex As Exception
                'ロールバック
                DBGlobal.G_DB.RollBack()
                ' Rethrowing sends the error to the outer Catch, and the Finally block then closes
                ' the connection.
                Throw ex

            End Try

            '２００９年整理：ただ今、新しいシステムでは、書式設定ボタンが有効になってませんが、，
            '　将来、書式設定ボタン対応する場合にGetJisuuHyoSet(strPrintTitleJisuuGetudo)として時数表設定を更新する必要があります

            If fncChkInput() = True Then

                ' Display mode is 0 when the plus/minus option is checked and 1 otherwise.
                ' fncChkInput runs only after the save has committed, so a failed check still
                ' leaves the saved values in place.
                If rbtPlusMinus.Checked = True Then m_intHyojiMode = 0 Else m_intHyojiMode = 1

                '２００９年整理：ここで分岐が発生するので印刷時点でデータ更新してから印刷するロジックとしてください
                Select Case m_intReportKbn
                    Case ReportKbn.Syuuan   '   週　案

                        ' xls雛形が週案、時数表で異なるため
                        subUpdSetteiSyuuan()   '   印刷設定
                        ' Settings are stored and paper parameters set before either table path is
                        ' chosen, since both paths follow them.
                        subSetPrintParamSyuuan()       '   印刷時の用紙設定パラメータ
                        ' The "2" methods with _dtSyuuan2010 serve a one-per-page preview on A4
                        ' portrait, or any one-per-page Excel output. Every other combination
                        ' falls to the _dtSyuuan/_dtJisuu pair in the Else branch.
                        If (m_intPrintKbn = 0 _
                        AndAlso rbtPrintOne.Checked = True _
                        AndAlso cmbPaperSizeSyuuan.SelectedValue = PaperSize.A4 _
                        AndAlso cmbPaperLayout.SelectedValue = PaperLayout.Tate) OrElse (m_intPrintKbn = 1 AndAlso rbtPrintOne.Checked = True) Then

                            ' Called once, before the per-week set calls below.
                            subSyuuanCreatePrintTable2()

                            ' sendNext limits the C_Plans.Jisu test to the first pass; sendkbn
                            ' keeps that result for all later weeks.
                            Dim sendNext As Boolean = True
                            If rbtAssignWeek.Checked = True Then
                                Dim I0 As Integer = cmbWeekFrom.SelectedIndex
                                Dim I1 As Integer = cmbWeekTo.SelectedIndex
                                ' Walks combo indexes From..To inclusive. Example: indexes 2 to 4
                                ' give three passes, and m_intWeekNo rises by one each time from
                                ' the From Id, independent of the Ids held by those combo items.
                                For I As Integer = I0 To I1
                                    If sendNext = True Then
                                        If C_Plans.Jisu = 2 Then
                                            sendkbn = True
                                        Else
                                            sendkbn = False
                                        End If
                                    End If
                                    sendNext = False
                                    subSyuuanSetPrintData2()
                                    ' intpage counts pages across passes; the preview and Excel
                                    ' paths set it back to 1 afterwards.
                                    intpage = intpage + 1
                                    subJisuuSetPrintData2(m_intWeekNo)
                                    m_intWeekNo += 1
                                    _initFlg = False

                                    ' With sendkbn set and characters 4–5 of the current date
                                    ' differing from those of m_stradd, the date stays as it is.
                                    ' Otherwise its first 8 characters come from m_stradd, with
                                    ' the text of G_Nendo - 1 replaced by G_Nendo, followed by the
                                    ' current date's last 8 characters. Here the splice runs after
                                    ' both set calls, and the next-week load below overwrites it
                                    ' on every pass but the last.
                                    If sendkbn = True Then
                                        If m_strWeekDate.Substring(4, 2).Equals(m_stradd.Substring(4, 2)) = False Then
                                            m_strWeekDate = m_strWeekDate
                                        Else
                                            m_strWeekDate = m_stradd.Substring(0, 8).Replace(CStr(G_Nendo - 1), G_Nendo.ToString) & m_strWeekDate.Substring(8, 8)
                                        End If
                                    Else
                                        m_strWeekDate = m_stradd.Substring(0, 8).Replace(CStr(G_Nendo - 1), G_Nendo.ToString) & m_strWeekDate.Substring(8, 8)
                                    End If

                                    ' Loads the next combo item's week strings for the following
                                    ' pass and is skipped on the last pass. m_strWeekDate here is
                                    ' the raw WeekF & WeekT text, not passed through
                                    ' fncUpgradeDate as at the start.
                                    If I <> cmbWeekTo.SelectedIndex Then
                                        m_strWeekDate = C_TC_PERIOD_WEEK.FindData(-1, CInt(CType(cmbWeekFrom.Items(I + 1), DataRowView)("Id")), "", "", "", "").WeekF & C_TC_PERIOD_WEEK.FindData(-1, CInt(CType(cmbWeekFrom.Items(I + 1), DataRowView)("Id")), "", "", "", "").WeekT
                                        m_strWeekDateNow = m_strWeekDate
                                        m_strWeekCmbDate = C_TC_PERIOD_WEEK.FindData(-1, CInt(CType(cmbWeekFrom.Items(I + 1), DataRowView)("Id")), "", "", "", "").WeekF & C_TC_PERIOD_WEEK.FindData(-1, CInt(CType(cmbWeekFrom.Items(I + 1), DataRowView)("Id")), "", "", "", "").WeekT
                                    End If

                                Next

                            Else

                                '前へ一つ戻る処理の場合(m_strIdは使わないので、画面表示に関わる変数のみ)
                                If rbtDispWeek.Checked = True Then
                                    ' Single-week path: with the displayed-week option, the kept
                                    ' week replaces the From week; otherwise the From week set at
                                    ' the top is used.
                                    m_intWeekNo = m_intWeekNoKeep
                                    m_strWeekDate = C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekF & C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekT
                                    m_strWeekDateNow = m_strWeekDate
                                    m_strWeekCmbDate = C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekF & C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekT
                                End If

                                ' Builds one weekly-plan page and one hour-count set for
                                ' m_intWeekNo, with no change to intpage.
                                subSyuuanSetPrintData2()
                                subJisuuSetPrintData2(m_intWeekNo)

                            End If

                            ' Print info is set once after all weeks, and the connection is closed
                            ' before the modal viewer opens.
                            subSyuuanSetPrintInfo2()
                            DBGlobal.G_DB.DisConnect(True)

                            If m_intPrintKbn = 0 Then    '  プレビューの場合
                                ' ビューアー表示
                                Using frmView As New F_SyuuanViewer(_dtSyuuan2010, Nothing)
                                    ' Whole-school mode only changes the viewer title; the class,
                                    ' 国語位置 and 書写有無 values are passed in every mode.
                                    If _SyuuanMode = F_Syuuan.起動モード.全校 Then
                                        frmView.Text = "週案【クラス別】"
                                    End If
                                    frmView.C_CL = C_CL
                                    frmView.国語位置 = _国語位置
                                    frmView.書写有無 = _書写有無
                                    frmView.ShowInTaskbar = False
                                    Call frmView.ShowDialog()
                                End Using
                                ' Page numbering restarts at 1 for the next run, and the form
                                ' closes once the viewer is dismissed.
                                intpage = 1
                                Me.Close()

                                '２００９年クリーン：コードはここで終了
                            Else    '  ＥＸＣＥＬ出力の場合
                                '   一覧表示
                                If rbtDispWeek.Checked = True Then
                                    ' Before the Excel edit, the week fields are reset to the
                                    ' displayed week, or else to the From week and m_stradd,
                                    ' because the loop left them on the last week.
                                    m_intWeekNo = m_intWeekNoKeep
                                    m_strWeekDate = C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekF & C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekT
                                    m_strWeekDateNow = m_strWeekDate
                                    m_strWeekCmbDate = C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekF & C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekT
                                Else
                                    m_intWeekNo = cmbWeekFrom.SelectedValue
                                    m_strWeekDate = m_stradd
                                    m_strWeekDateNow = m_strWeekDate
                                    m_strWeekCmbDate = m_stradd
                                End If

                                intpage = 1
                                '２００９年整理：本来ならシステムコードがなるべく短くなるように、エクセル出力までを一気にやってしまう
                                If fncSyuuanExcelEdit2() = True Then
                                    ' The form closes only when the Excel edit returns True;
                                    ' m_intWeekNo is set back to the kept week either way.
                                    Me.Close()
                                End If
                                m_intWeekNo = intWeekSel
                                '２００９年クリーン：コードはここで終了

                            End If
                        Else
                            ' Creates separate weekly-plan and hour-count tables, which are later
                            ' handed to the viewer together.
                            subSyuuanCreatePrintTable()                 '  帳票のデータソーステーブル作成
                            subJisuuCreatePrintTable()                 '   テーブルの設定
                            Dim sendNext As Boolean = True
                            If rbtAssignWeek.Checked = True Then
                                Dim I0 As Integer = cmbWeekFrom.SelectedIndex
                                Dim I1 As Integer = cmbWeekTo.SelectedIndex
                                For I As Integer = I0 To I1
                                    If sendNext = True Then
                                        If C_Plans.Jisu = 2 Then
                                            sendkbn = True
                                        Else
                                            sendkbn = False
                                        End If
                                    End If
                                    sendNext = False

                                    ' Here the m_stradd splice runs between the two set calls. So
                                    ' subJisuuSetPrintData sees the spliced date on every pass,
                                    ' while subSyuuanSetPrintData sees the value loaded for that
                                    ' week.
                                    subSyuuanSetPrintData()                     '   印刷データの設定
                                    If sendkbn = True Then
                                        If m_strWeekDate.Substring(4, 2).Equals(m_stradd.Substring(4, 2)) = False Then
                                            m_strWeekDate = m_strWeekDate
                                        Else
                                            m_strWeekDate = m_stradd.Substring(0, 8).Replace(CStr(G_Nendo - 1), G_Nendo.ToString) & m_strWeekDate.Substring(8, 8)
                                        End If
                                    Else
                                        m_strWeekDate = m_stradd.Substring(0, 8).Replace(CStr(G_Nendo - 1), G_Nendo.ToString) & m_strWeekDate.Substring(8, 8)
                                    End If
                                    subJisuuSetPrintData(m_intWeekNo)           '   確定情報の設定　　
                                    _initFlg = False
                                    intpage = intpage + 1

                                    m_intWeekNo += 1

                                    ' Same next-week load as in the single-page path; it is
                                    ' skipped on the last pass.
                                    If I <> cmbWeekTo.SelectedIndex Then
                                        m_strWeekDate = C_TC_PERIOD_WEEK.FindData(-1, CInt(CType(cmbWeekFrom.Items(I + 1), DataRowView)("Id")), "", "", "", "").WeekF & C_TC_PERIOD_WEEK.FindData(-1, CInt(CType(cmbWeekFrom.Items(I + 1), DataRowView)("Id")), "", "", "", "").WeekT
                                        m_strWeekDateNow = m_strWeekDate
                                        m_strWeekCmbDate = C_TC_PERIOD_WEEK.FindData(-1, CInt(CType(cmbWeekFrom.Items(I + 1), DataRowView)("Id")), "", "", "", "").WeekF & C_TC_PERIOD_WEEK.FindData(-1, CInt(CType(cmbWeekFrom.Items(I + 1), DataRowView)("Id")), "", "", "", "").WeekT
                                    End If

                                Next

                            Else

                                '前へ一つ戻る処理の場合(m_strIdは使わないので、画面表示に関わる変数のみ)
                                If rbtDispWeek.Checked = True Then
                                    m_intWeekNo = m_intWeekNoKeep
                                    m_strWeekDate = C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekF & C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekT
                                    m_strWeekDateNow = m_strWeekDate
                                    m_strWeekCmbDate = C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekF & C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekT
                                End If

                                subSyuuanSetPrintData()                     '   印刷データの設定
                                subJisuuSetPrintData(m_intWeekNo)           '   確定情報の設定　　

                            End If

                            ' Both info calls run once after all weeks have been set.
                            subSyuuanSetPrintInfo()
                            subJisuuSetPrintInfo()                      '   確定情報の設定

                            '科目の合計数を抽出する Upd 2003/09/04
                            Cnt = 0
                            ' Each row whose Subject is "合計" adds its own index and the one before
                            ' it. Example: totals in rows 4 and 9 give 3, 4, 8, 9, while a total
                            ' in row 0 would add -1. The list goes to the viewer together with
                            ' both tables.
                            lstSubJisuu = New ArrayList()
                            For Each r As DataRow In _dtJisuu.Rows
                                If r.Item("Subject").ToString = "合計" Then
                                    lstSubJisuu.Add(Cnt - 1)
                                    lstSubJisuu.Add(Cnt)
                                End If
                                Cnt += 1
                            Next
                            '科目の合計数を抽出する Upd 2003/09/04

                            DBGlobal.G_DB.DisConnect(True)
                            If m_intPrintKbn = 0 Then    '  プレビューの場合
                                ' ビューアー表示
                                Using frmView As New F_SyuuanViewer(_dtSyuuan, _dtJisuu, lstSubJisuu)
                                    If _SyuuanMode = F_Syuuan.起動モード.全校 Then
                                        frmView.Text = "週案【クラス別】"
                                    End If
                                    frmView.C_CL = C_CL
                                    frmView.国語位置 = _国語位置
                                    frmView.書写有無 = _書写有無
                                    frmView.ShowInTaskbar = False
                                    Call frmView.ShowDialog()
                                End Using
                                intpage = 1
                                Me.Close()
                            Else    '  ＥＸＣＥＬ出力の場合
                                '   一覧表示
                                If rbtDispWeek.Checked = True Then
                                    ' Same week reset as on the single-page Excel path, since the
                                    ' loop moved the week fields.
                                    m_intWeekNo = m_intWeekNoKeep
                                    m_strWeekDate = C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekF & C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekT
                                    m_strWeekDateNow = m_strWeekDate
                                    m_strWeekCmbDate = C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekF & C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekT
                                Else
                                    m_intWeekNo = cmbWeekFrom.SelectedValue
                                    m_strWeekDate = m_stradd
                                    m_strWeekDateNow = m_strWeekDate
                                    m_strWeekCmbDate = m_stradd
                                End If

                                intpage = 1
                                ' Same close-on-True and week restore as the single-page Excel
                                ' path, using the other Excel editor.
                                If fncSyuuanExcelEdit() = True Then
                                    Me.Close()
                                End If
                                m_intWeekNo = intWeekSel
                            End If
                        End If

                    ' Month-by-month table: settings are saved under "R_JisuuGetudo" and paper
                    ' size and layout come from its own combos. The table is then created,
                    ' initialised, filled and given its info, in that order, before the connection
                    ' closes.
                    Case ReportKbn.Jisuugetudo
                        '（教科書）
                        subUpdSetteiJisuuHyo("R_JisuuGetudo")   '   印刷設定（時数表）
                        subSetPrintParamJisuuHyo(cmbPaperSizeJisuuGetudo _
                                                 , cmbPaperLayoutJisuuGetudo)    '   印刷時の用紙設定パラメータ
                        subJisuuGetudoCreatePrintTable()
                        subJisuuGetudoInitPrintTable()                              '   データテーブル初期化
                        subJisuuGetudoSetPrintDataDate()                            '   印刷データの設定
                        subJisuuGetudoSetPrintInfo()                                '   確定情報の設定

                        DBGlobal.G_DB.DisConnect(True)

                        ' The preview always closes this form after the viewer; Excel output
                        ' closes it only when fncJisuuHyoExcelEdit returns True.
                        If m_intPrintKbn = 0 Then    '  プレビューの場合
                            ' ビューアー表示
                            Using frmView As New F_SyuuanViewer(_dtJisuuGetudo, Nothing)
                                If _SyuuanMode = F_Syuuan.起動モード.全校 Then
                                    frmView.Text = "週案【クラス別】"
                                End If
                                frmView.C_CL = C_CL
                                frmView.国語位置 = _国語位置
                                frmView.書写有無 = _書写有無
                                frmView.ShowInTaskbar = False
                                Call frmView.ShowDialog()
                            End Using
                            Me.Close()
                        Else    '  ＥＸＣＥＬ出力の場合
                            If fncJisuuHyoExcelEdit() = True Then
                                Me.Close()
                            End If
                        End If

                    ' Same sequence as the month-by-month case, with the "R_JisuuTukibetu"
                    ' settings, its own combos and its own table.
                    Case ReportKbn.JisuuTukibetu  '教材マスタ　月別
                        '(教科書)
                        subUpdSetteiJisuuHyo("R_JisuuTukibetu")             '   印刷設定（時数表）
                        subSetPrintParamJisuuHyo(cmbPaperSizeJisuuTukibetu _
                                                , cmbPaperLayoutJisuuTukibetu)       '   印刷時の用紙設定パラメータ

                        subJisuuTukibetuCreatePrintTable()
                        subJisuuTukibetuInitPrintTable()                         '   データテーブル初期化
                        subJisuuTukibetuSetPrintData()                             '   教科書、教材時数の設定
                        subJisuuTukibetuSetPrintInfo()                            '   確定情報の設定

                        DBGlobal.G_DB.DisConnect(True)

                        If m_intPrintKbn = 0 Then    '  プレビューの場合
                            ' ビューアー表示
                            Using frmView As New F_SyuuanViewer(_dtJisuuTukibetu, Nothing)
                                If _SyuuanMode = F_Syuuan.起動モード.全校 Then
                                    frmView.Text = "週案【クラス別】"
                                End If
                                frmView.C_CL = C_CL
                                frmView.国語位置 = _国語位置
                                frmView.書写有無 = _書写有無
                                frmView.ShowInTaskbar = False
                                Call frmView.ShowDialog()
                            End Using
                            Me.Close()
                        Else    '  ＥＸＣＥＬ出力の場合
                            If fncJisuuHyoExcelEdit() = True Then
                                Me.Close()
                            End If
                        End If
                    ' Same sequence again, with the "R_JisuuTukisitei" settings, combos and table.
                    Case ReportKbn.JisuuTukisitei  '教材マスタ　月指定
                        '(教科書)
                        subUpdSetteiJisuuHyo("R_JisuuTukisitei") '   印刷設定（時数表）
                        subSetPrintParamJisuuHyo(cmbPaperSizeJisuuTukisitei _
                                        , cmbPaperLayoutJisuuTukisitei)         '   印刷時の用紙設定パラメータ
                        subJisuuTukisiteiCreatePrintTable()
                        subJisuuTukisiteiInitPrintTable()                        '   データテーブル初期化
                        subJisuuTukisiteiSetPrintData()                             '   教科書、教材時数の設定
                        subJisuuTukisiteiSetPrintInfo()                            '   確定情報の設定

                        DBGlobal.G_DB.DisConnect(True)

                        If m_intPrintKbn = 0 Then    '  プレビューの場合
                            ' ビューアー表示
                            Using frmView As New F_SyuuanViewer(_dtJisuuTukisitei, Nothing)
                                If _SyuuanMode = F_Syuuan.起動モード.全校 Then
                                    frmView.Text = "週案【クラス別】"
                                End If
                                frmView.C_CL = C_CL
                                frmView.国語位置 = _国語位置
                                frmView.書写有無 = _書写有無
                                frmView.ShowInTaskbar = False
                                Call frmView.ShowDialog()
                            End Using
                            Me.Close()
                        Else    '  ＥＸＣＥＬ出力の場合
                            If fncJisuuHyoExcelEdit() = True Then
                                Me.Close()
                            End If
                        End If
                    ' Unlike the other tables, the week-specified table first moves the week
                    ' fields to the kept displayed week when that option is chosen. Its data
                    ' methods then run on that week instead of the From week set at the top.
                    Case ReportKbn.JisuuSyuusitei  '教材マスタ　週指定
                        '(教科書)
                        '２００９年クリーン：これだとうまく
                        If rbtDispWeek.Checked = True Then
                            m_intWeekNo = m_intWeekNoKeep
                            m_strWeekDate = C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekF & C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekT
                            m_strWeekDateNow = m_strWeekDate
                            m_strWeekCmbDate = C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekF & C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "").WeekT
                        End If
                        ' From here the sequence matches the other hour-count tables, using the
                        ' "R_JisuuSyuusitei" settings.
                        subUpdSetteiJisuuHyo("R_JisuuSyuusitei") '   印刷設定（時数表）
                        subSetPrintParamJisuuHyo(cmbPaperSizeJisuuSyuusitei _
                                        , cmbPaperLayoutJisuuSyuusitei)         '   印刷時の用紙設定パラメータ
                        subJisuuSyuusiteiCreatePrintTable()
                        subJisuuSyuusiteiInitPrintTable()                        '   データテーブル初期化
                        subJisuuSyuusiteiSetPrintData()                             '   教科書、教材時数の設定
                        subJisuuSyuusiteiSetPrintInfo()                            '   確定情報の設定

                        DBGlobal.G_DB.DisConnect(True)

                        If m_intPrintKbn = 0 Then    '  プレビューの場合
                            ' ビューアー表示
                            Using frmView As New F_SyuuanViewer(_dtJisuuSyuusitei, Nothing)
                                If _SyuuanMode = F_Syuuan.起動モード.全校 Then
                                    frmView.Text = "週案【クラス別】"
                                End If
                                frmView.C_CL = C_CL
                                frmView.国語位置 = _国語位置
                                frmView.書写有無 = _書写有無
                                frmView.ShowInTaskbar = False
                                Call frmView.ShowDialog()
                            End Using
                            Me.Close()
                        Else    '  ＥＸＣＥＬ出力の場合
                            If fncJisuuHyoExcelEdit() = True Then
                                Me.Close()
                            End If
                        End If
                End Select
            End If

        Catch ex As Exception
            ' Rethrown after the Finally block below has released the tables and the connection.
            Throw ex
        Finally
            ' Every report table field is disposed and set to Nothing whether the run printed,
            ' failed or stopped early, so the next click starts with no leftover tables.
            If _dtSyuuan IsNot Nothing Then
                _dtSyuuan.Dispose()
                _dtSyuuan = Nothing
            End If
            If _dtJisuu IsNot Nothing Then
                _dtJisuu.Dispose()
                _dtJisuu = Nothing
            End If   '440 add
            If _dtSyuuan2010 IsNot Nothing Then
                _dtSyuuan2010.Dispose()
                _dtSyuuan2010 = Nothing
            End If
            If _dtJisuuGetudo IsNot Nothing Then  '483 追加 02/05/31
                _dtJisuuGetudo.Dispose()
                _dtJisuuGetudo = Nothing
            End If
            If _dtJisuuTukibetu IsNot Nothing Then  '483 追加 02/05/31
                _dtJisuuTukibetu.Dispose()
                _dtJisuuTukibetu = Nothing
            End If
            If _dtJisuuTukisitei IsNot Nothing Then  '483 追加 02/05/31
                _dtJisuuTukisitei.Dispose()
                _dtJisuuTukisitei = Nothing
            End If
            If _dtJisuuSyuusitei IsNot Nothing Then  '483 追加 02/05/31
                _dtJisuuSyuusitei.Dispose()
                _dtJisuuSyuusitei = Nothing
            End If
            ' A branch may already have disconnected, and an early exit may have left the
            ' connection unopened. Checking IsConnected avoids a second close and still covers
            ' exits through exceptions.
            If DBGlobal.G_DB Is Nothing = False Then
                If DBGlobal.G_DB.IsConnected() = True Then
                    DBGlobal.G_DB.DisConnect(True)
                End If
            End If
        End Try

    End Sub

End Class
