' Handles the printing, navigation and settings buttons of the lesson-hours form, along with its
' minutes-per-lesson selector. Printing first stores the bound data in the classes, then builds a
' small header table of grade and class rows and shows it in a report inside a modal viewer. The
' settings, next, back and close paths call SaveJisuu before leaving or reloading, and a failed
' save stops them. The 起動モード value picks both the print scope and whether closing to the menu
' saves. Importing an annual plan reloads the form with _LoadFlag set, so the minutes handler
' ignores changes made during the reload.
Imports ComDB.DBGlobal
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports ComShare.MS
Imports ComTeacher

Partial Public Class F_TukiJisu
    Inherits PRJ_Syuuan.F_SyuuanMain

    '起動モード
    Public Enum Enum起動モード
        メニューから
        週案から
        全校
        全校メニューから
        年間指導計画から
        年間指導計画初期設定
        会計年度初期設定
        時数以外から
        全校初期設定
    End Enum
    '学期制区分
    Public Enum GakiSeiKbn
        Gaki3
        Gaki2_1
        Gaki2_2
    End Enum
    '疇振り項目（標準時数設定）
    Public Enum sprJisuColIdx
        SubjectNm
        SubjectNm2
        Default1
        Default2
        Default3
        Nenkan
    End Enum
    '疇項目（月時数設定)
    Public Enum sprMonthJisuColIdx
        ''' <summary>
        ''' Values count from 0, so Tuki1 to Tuki12 are column indexes 3 to 14, Nenkan is 15 and
        ''' UpDown is 16.
        ''' </summary>
        SubjectNm
        SubjectSeqNo
        KeiKbn
        Tuki1
        Tuki2
        Tuki3
        Tuki4
        Tuki5
        Tuki6
        Tuki7
        Tuki8
        Tuki9
        Tuki10
        Tuki11
        Tuki12
        Nenkan
        UpDown
    End Enum


#Region " 印刷ボタンのクリック "
    Protected Overrides Sub OnPrintButton()

        Dim blnAll As Boolean = False

        ' Only the school-wide modes ask for the grade scope first, and cancelling that dialog
        ' ends printing before SaveToClass runs.
        If 起動モード = Enum起動モード.全校 OrElse 起動モード = Enum起動モード.全校メニューから OrElse 起動モード = Enum起動モード.年間指導計画初期設定 Then
            Using fwp As New F_WeekPlanWhere
                fwp.起動モード = F_WeekPlanWhere.Enum起動モード.標準時数
                fwp.P_PRINT = True
                If fwp.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then Return
                blnAll = fwp.P_ALLGAKUNEN
            End Using
        End If

        'bindingSourceの内容をクラスにセットする
        SaveToClass()
        ' The Using blocks dispose the table, the report and the viewer only after the modal
        ' viewer has closed.
        Using dt As DataTable = CreatePrintTable(blnAll)
            Using rep As New PRJ_Syuuan.R_TukiJisuu()
                rep.P_ZENKO = _全校管理
                rep.DataSource = dt
                rep.P_TCN = Me.C_TCN
                rep.P_CL = Me.C_CL
                Using myViewer As New ComReport.ComViewer
                    myViewer.Title = Me.Title & Me.SubTitle
                    myViewer.Report = rep
                    myViewer.ShowDialog()
                End Using

            End Using
        End Using

    End Sub

    Private Function CreatePrintTable(blnAll As Boolean) As DataTable
        Dim dt As New DataTable
        With dt
            With .Columns
                .Add(New DataColumn("Nen", GetType(String)))
                .Add(New DataColumn("Kumi", GetType(String)))
                .Add(New DataColumn("OutDay", GetType(String)))
            End With
        End With
        Dim intStart, intEnd As Integer
        Dim dr As DataRow
        '20200421102710 add -s
        If 起動モード = Enum起動モード.全校 OrElse 起動モード = Enum起動モード.全校メニューから OrElse 起動モード = Enum起動モード.年間指導計画初期設定 Then
            '20200421102710 add -e
            intStart = Me.cmbJisuuNen.SelectedValue
            ' Start and end are the same grade unless all grades were chosen, which widens the
            ' range to 1 to 6; for example, grade 3 alone gives one row with Nen 3 and Kumi "３年".
            intEnd = Me.cmbJisuuNen.SelectedValue
            If blnAll Then
                intStart = 1
                intEnd = 6
            End If
            For i As Integer = intStart To intEnd
                dr = dt.NewRow
                dr("Nen") = i
                dr("OutDay") = "出力日 : " & Now.ToString("yyyy/MM/dd")
                ' StrConv with Wide turns the grade digit into its full-width form before "年" is
                ' added.
                dr("Kumi") = StrConv(i.ToString, VbStrConv.Wide) & "年"
                dt.Rows.Add(dr)
            Next
        Else
            dr = dt.NewRow
            '20220214090914 add
            If 起動モード = Enum起動モード.年間指導計画から Then
                dr("Nen") = _JisuuNen
            Else
                ' Outside the annual-plan mode the row gets -1 for Nen in place of a real grade.
                dr("Nen") = -1
            End If
            '20220214090914 
            dr("OutDay") = "出力日 : " & Now.ToString("yyyy/MM/dd")
            ' Only a homeroom teacher gets class text; for example, G_Nen 2 with Kumi "1" gives
            ' "2年 1組", and every other teacher gets an empty string.
            If G_TeacherKbn.ToString = InputCharTypeExtend.ToID(clsCst.先生区分.Tannin) Then
                Dim tckls As TC_CLASS = G_TC.L_TC_CLASS.FindData(G_TeacherId, G_ClassId)
                dr("Kumi") = G_Nen.ToString & "年 " & tckls.Kumi & "組"
            Else
                dr("Kumi") = String.Empty
            End If
            dt.Rows.Add(dr)
        End If
        Return dt

    End Function
#End Region


    Private Sub btnSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSetting.Click

        '20201030075910 add s 標準時数設定ボタン押下時に、画面項目に触ってないのに＊印だけ表示されてしまう
        Me.sprMonthJisuList.ActiveSheet.SetActiveCell(0, 2)
        Me.sprJisuList.ActiveSheet.SetActiveCell(0, 2)
        '20201030075910 add e
        If Not SaveJisuu(False) Then Return

        Using wp As New F_WeekPlanJisuSettei
            wp.C_TCN = Me.C_TCN
            wp.C_CL = Me.C_CL
            Dim br As DialogResult = wp.ShowDialog(Me)
            ' The form reloads through ProcInit only when the settings dialog returns OK.
            If br = Windows.Forms.DialogResult.OK Then ProcInit(False)
        End Using

    End Sub

    Private Sub btnZenko_Click() Handles btnZenko.Click

        ' The school-wide account confirms first and then runs only ReadZenkoEx, while other
        ' accounts run ReadZenko and then ReadZenkoEx; a failure at any step returns before the
        ' spreads are rebuilt.
        If G_TC.全校管理アカウント Then
            If clsMsg.ShowMessageEx(Me, clsMsg.メッセージID.Misc0901, MessageBoxButtons.YesNo, _
                 MessageBoxIcon.Question) = DialogResult.No Then
                Return
            Else
                If Not CLS_Syuuan.ReadZenkoEx(Me, CLS_Syuuan.Enum全校読込.標準時数, Me.C_TCN, Me.C_CL) Then
                    Return
                End If
            End If
        Else
            If Not CLS_Syuuan.ReadZenko(Me, CLS_Syuuan.Enum全校読込.標準時数, Me.C_TCN, Me.C_CL, Nothing, False) Then Return
            If Not CLS_Syuuan.ReadZenkoEx(Me, CLS_Syuuan.Enum全校読込.標準時数, Me.C_TCN, Me.C_CL) Then Return
        End If
        InitializeSpread()
        SetJisuuToSpread()

    End Sub

    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Retry is the result that tells the caller the user chose to go back rather than finish
        ' (OK) or cancel.
        Me.DialogResult = DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click

        '20201026121443 add s
        Me.sprMonthJisuList.ActiveSheet.SetActiveCell(0, 2)
        Me.sprJisuList.ActiveSheet.SetActiveCell(0, 2)
        '20201026121443 add e

        If SaveJisuu(True) Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If

    End Sub

    Protected Overrides Function OnCloseButton() As Boolean
        ' The button's image name picks the behaviour; any other image name falls through to
        ' return True without saving.
        Select Case Me.btnClose.ImageName
            Case "メニューに戻る"
                '年間指導計画(標準時数)の場合
                If (Me.起動モード = Enum起動モード.全校 OrElse 起動モード = Enum起動モード.年間指導計画初期設定) Then
                    ' Only the school-wide and annual-plan initial-setup modes save on return to
                    ' the menu, and a failed save leaves the form open.
                    If SaveJisuu(False) = False Then Return False
                End If
                Me.DialogResult = DialogResult.Cancel
                Me.Close()
            Case "戻る"
                '20201026121402 add s
                Me.sprMonthJisuList.ActiveSheet.SetActiveCell(0, 2)
                Me.sprJisuList.ActiveSheet.SetActiveCell(0, 2)
                '20201026121402 add e

                If Not SaveJisuu(False) Then
                    ' Returns False when the save fails, which sets this path apart from the True
                    ' returned after a good save.
                    Return False
                End If
                Return True
            Case Else

        End Select
        Return True

    End Function

    Private Sub Button1_click() Handles btnNenkanSido.Click

        ' The overwrite prompt appears only when timetable or hours data is already loaded.
        If C_CL.L_JD_JIKANWARI.LIST.Count > 0 OrElse C_CL.L_JD_JISUU.LIST.Count > 0 Then
            If clsMsg.ShowMessage(Me, clsMsg.メッセージID.Nen0018) = DialogResult.No Then Return
        End If
        Using nsr As New F_NenkanSidoRead
            nsr.C_TCN = Me.C_TCN
            nsr.C_CL = Me.C_CL
            nsr.P_FX = P_FX
            If nsr.DataImport() Then
                Try
                    ' While _LoadFlag is True, cmbMinutes_SelectedIndexChanged returns at once, so
                    ' reloading cannot write minutes back; Finally clears the flag even if
                    ' ProcInit throws.
                    _LoadFlag = True
                    ProcInit(False)
                Finally
                    _LoadFlag = False
                End Try
            End If
        End Using

    End Sub

    Private Sub cmbMinutes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbMinutes.SelectedIndexChanged

        If _LoadFlag Then Return

        Dim tpd As TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.週案時数表()
        ' Each combo step adds 5 minutes to 最小授業時間, so index 2 gives 10 minutes above the minimum.
        tpd.標準１時数の分数 = Me.cmbMinutes.SelectedIndex * 5 + clsCst.最小授業時間
        ' The same value is copied to the shared F_Syuuan2021 field so that code reading it there
        ' sees the new minutes.
        F_Syuuan2021.G_標準１時数の分数 = tpd.標準１時数の分数

    End Sub
End Class
