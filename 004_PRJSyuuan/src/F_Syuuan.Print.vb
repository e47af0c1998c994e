''' <summary>
''' 週案の作成の 印刷 と Excel: 週案の印刷 (F_SyuuanPrint) を、この画面の計画・週・科目・授業・メモと表示中の週で開く
''' (m_intPrintKbn 0:プレビュー 1:Excel)。
''' </summary>
Partial Public Class F_Syuuan

    Protected Overrides Sub OnPrintButton()
        OpenPrint(0)
    End Sub

    Protected Overrides Sub OnExcelButton()
        OpenPrint(1)
    End Sub

    ''' <summary>
    ''' Builds the week list the print dialog offers (Id is the week number, Nm the week's text)
    ''' from the period weeks in C_TCN, stores the print kind and the week chosen in cmbWeek in
    ''' mdlSyuuanPrint before the dialog is created, then shows it modally; Using disposes it once
    ''' it closes.
    ''' </summary>
    Private Sub OpenPrint(ByVal prmPrintKbn As Integer)
        Dim weeks As New DataTable
        weeks.Columns.Add("Id", GetType(Integer))
        weeks.Columns.Add("Nm", GetType(String))
        For Each w As ComTeacher.TC_PERIOD_WEEK In C_TCN.L_TC_PERIOD_WEEK.LIST
            weeks.Rows.Add(w.Week, w.ToString())
        Next
        mdlSyuuanPrint.m_intPrintKbn = prmPrintKbn
        ' CInt of an empty selection gives 0.
        mdlSyuuanPrint.m_intWeekNo = CInt(cmbWeek.SelectedValue)
        Using f As New F_SyuuanPrint With {.SyuuanMode = _SyuuanMode, .Z_TeacherId = Z_TeacherId, .C_CL = C_CL,
                                           .C_TC_PERIOD = C_TCN.L_TC_PERIOD, .C_TC_PERIOD_WEEK = C_TCN.L_TC_PERIOD_WEEK, .C_TC_PLANS = C_TC_PLANS,
                                           .C_TC_YOTEI = ComDB.DBGlobal.G_TC.L_TC_YOTEI, .C_TC_PRINT_DEFAULT = C_TC_PRINT_DEFAULT,
                                           .C_JD_MSUBJECT = C_CL.L_JD_MSUBJECT, .C_JD_SYUUAN = C_CL.L_JD_SYUUAN, .C_JD_SYUUAN_SAVE = C_CL.L_JD_SYUUAN_SAVE,
                                           ._dtcmbWeek = weeks}
            f.ShowDialog(Me)
        End Using
    End Sub

End Class
