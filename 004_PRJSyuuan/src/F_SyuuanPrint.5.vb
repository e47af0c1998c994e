' Fills the print form's combo boxes with fixed choice lists and checks the entered values before
' printing. Each fill routine builds a two-column DataTable (Id, Nm), passes it to CreateList,
' binds ValueMember to Id and DisplayMember to Nm, and then sets a first selection. Every routine
' skips the fill once the box already has items, so calling it again leaves the list alone. The
' week-from routine still reselects on each call. Month lists run over the fiscal year in G_Nendo
' from April to March, and fncChkInput applies only the checks for the report kind in
' m_intReportKbn.
Imports ComLib.clsUtility
Imports ComLib.clsServerByTask
Imports ComLib
Imports ComShare.MS
Imports ComShare.GL.clsGlobal

Partial Public Class F_SyuuanPrint
    Inherits ComControl.ComHimaSubForm

#Region "Constant Declaration"
#End Region

#Region "Enum"
#End Region

#Region "Member Variables"
#End Region

#Region "Property"
#End Region

#Region " Inherited Events "
#End Region

#Region " Constructor "
#End Region

#Region " Private Property "
#End Region

#Region " Private Method "
    ''' <summary>
    ''' Gives the paper orientation box its two entries, with the PaperLayout value as Id and the
    ''' Japanese label as display text.
    ''' </summary>
    Private Sub subSetLayoutComboBox(ByVal cmb As ComControl.ComClassicComboBox)
        Try
            With cmb
                ' The Items.Count guard makes repeat calls do nothing, so a user's later choice is
                ' not reset to the default and rows are not added twice.
                If .Items.Count = 0 Then
                    Dim dt As New DataTable
                    With dt
                        ' The Id column is typed Int32, so the enum values are stored as their
                        ' integer codes, and SelectedValue later returns those integers.
                        .Columns.Add("Id", Type.GetType("System.Int32"))
                        .Columns.Add("Nm", Type.GetType("System.String"))

                        Dim dr As DataRow

                        dr = dt.NewRow
                        dr("Id") = PaperLayout.Tate
                        dr("Nm") = "タテ"
                        dt.Rows.Add(dr)

                        dr = dt.NewRow
                        dr("Id") = PaperLayout.Yoko
                        dr("Nm") = "ヨコ"
                        dt.Rows.Add(dr)
                    End With

                    ' CreateList must run before ValueMember and DisplayMember are set, because
                    ' the member names refer to columns of the table it binds.
                    .CreateList(dt)

                    .ValueMember = "Id"
                    .DisplayMember = "Nm"

                    ' Index 0 is the first row added, so a new box starts on the portrait (タテ)
                    ' entry.
                    .SelectedIndex = 0
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds the font size list in ascending order, with the FontSize value as Id and the size
    ''' text as display text. The caller picks the start entry by position through intDefIndex.
    ''' </summary>
    Private Sub subSetFontComboBox(ByVal cmb As ComControl.ComClassicComboBox, ByVal intDefIndex As Integer)
        Try
            With cmb
                If .Items.Count = 0 Then
                    Dim dt As New DataTable
                    With dt
                        .Columns.Add("Id", Type.GetType("System.Int32"))
                        .Columns.Add("Nm", Type.GetType("System.String"))
                        Dim dr As DataRow

                        ' Row order sets the index that intDefIndex refers to: index 0 is 4, index
                        ' 1 is 4.5, and index 4 is 6. Inserting or reordering rows shifts every
                        ' caller's default.
                        dr = dt.NewRow
                        dr("Id") = FontSize.Font4
                        dr("Nm") = "4"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = FontSize.Font45
                        dr("Nm") = "4.5"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = FontSize.Font5
                        dr("Nm") = "5"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = FontSize.Font55
                        dr("Nm") = "5.5"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = FontSize.Font6
                        dr("Nm") = "6"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = FontSize.Font65
                        dr("Nm") = "6.5"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = FontSize.Font7
                        dr("Nm") = "7"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = FontSize.Font75
                        dr("Nm") = "7.5"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = FontSize.Font8
                        dr("Nm") = "8"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = FontSize.Font85
                        dr("Nm") = "8.5"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = FontSize.Font9
                        dr("Nm") = "9"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = FontSize.Font95
                        dr("Nm") = "9.5"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        ' Three rows take their display text from the strRangeRow fields rather
                        ' than from a literal, so what the user sees for these sizes depends on
                        ' those fields.
                        dr("Id") = FontSize.Font10
                        dr("Nm") = strRangeRowDate
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = FontSize.Font105
                        dr("Nm") = "10.5"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = FontSize.Font11
                        dr("Nm") = strRangeRowEvent
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = FontSize.Font12
                        dr("Nm") = "12"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = FontSize.Font14
                        dr("Nm") = strRangeRowMorning
                        dt.Rows.Add(dr)
                    End With

                    .CreateList(dt)

                    .ValueMember = "Id"
                    .DisplayMember = "Nm"

                    ' intDefIndex is applied only on the first fill. On later calls the guard
                    ' above skips this line, so a new default has no effect once the box is
                    ' populated.
                    .SelectedIndex = intDefIndex
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds the twelve months of the fiscal year G_Nendo, from April to March, and selects the
    ''' month held in m_strMonth.
    ''' </summary>
    Private Sub subSetGetudoComboBox(ByVal cmb As ComControl.ComClassicComboBox)
        Try
            With cmb
                If .Items.Count = 0 Then
                    Dim dt As New DataTable
                    With dt
                        .Columns.Add("Id", Type.GetType("System.Int32"))
                        .Columns.Add("Nm", Type.GetType("System.String"))

                        Dim dr As DataRow

                        dr = dt.NewRow
                        ' The Id is the year text joined with a two-digit month and then stored in
                        ' the Int32 column. With G_Nendo 2024, April becomes 202404.
                        dr("Id") = G_Nendo.ToString & "04"
                        dr("Nm") = "4月"
                        dt.Rows.Add(dr)

                        dr = dt.NewRow
                        dr("Id") = G_Nendo.ToString & "05"
                        dr("Nm") = "5月"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = G_Nendo.ToString & "06"
                        dr("Nm") = "6月"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = G_Nendo.ToString & "07"
                        dr("Nm") = "7月"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = G_Nendo.ToString & "08"
                        dr("Nm") = "8月"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = G_Nendo.ToString & "09"
                        dr("Nm") = "9月"
                        dt.Rows.Add(dr)

                        dr = dt.NewRow
                        ' The October and November Ids join the year with the strRangeRow fields
                        ' rather than with literal month digits, so those two Ids depend on what
                        ' the fields hold.
                        dr("Id") = G_Nendo.ToString & strRangeRowDate
                        dr("Nm") = "10月"
                        dt.Rows.Add(dr)

                        dr = dt.NewRow
                        dr("Id") = G_Nendo.ToString & strRangeRowEvent
                        dr("Nm") = "11月"
                        dt.Rows.Add(dr)

                        dr = dt.NewRow
                        dr("Id") = G_Nendo.ToString & "12"
                        dr("Nm") = "12月"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        ' January to March belong to the following calendar year, so the year part
                        ' is G_Nendo + 1. With G_Nendo 2024, January becomes 202501 and the Ids
                        ' keep rising through the list.
                        dr("Id") = (G_Nendo + 1).ToString & "01"
                        dr("Nm") = "1月"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = (G_Nendo + 1).ToString & "02"
                        dr("Nm") = "2月"
                        dt.Rows.Add(dr)
                        dr = dt.NewRow
                        dr("Id") = (G_Nendo + 1).ToString & "03"
                        dr("Nm") = "3月"
                        dt.Rows.Add(dr)
                    End With

                    .CreateList(dt)

                    .ValueMember = "Id"
                    .DisplayMember = "Nm"

                    ' The selection is matched by value, so m_strMonth has to hold the same
                    ' year-plus-month form as the Ids for a row to become selected.
                    .SelectedValue = m_strMonth
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same fiscal-year month list for the range boxes. Flg chooses the start: True
    ''' selects the first month (April), and False selects m_strMonth.
    ''' </summary>
    Private Sub subSetSiteiComboBox(ByVal cmb As ComControl.ComClassicComboBox, ByVal Flg As Boolean)
        Try
            With cmb
                ' The guard is written as an early return rather than a wrapping If. It has the
                ' same effect: a populated box is left untouched, including its selection.
                If .Items.Count = 0 Then
                Else
                    Return
                End If

                Dim dt As New DataTable
                With dt
                    .Columns.Add("Id", Type.GetType("System.Int32"))
                    .Columns.Add("Nm", Type.GetType("System.String"))

                    Dim dr As DataRow

                    dr = dt.NewRow
                    dr("Id") = G_Nendo.ToString & "04"
                    dr("Nm") = "4月"
                    dt.Rows.Add(dr)

                    dr = dt.NewRow
                    dr("Id") = G_Nendo.ToString & "05"
                    dr("Nm") = "5月"
                    dt.Rows.Add(dr)
                    dr = dt.NewRow
                    dr("Id") = G_Nendo.ToString & "06"
                    dr("Nm") = "6月"
                    dt.Rows.Add(dr)
                    dr = dt.NewRow
                    dr("Id") = G_Nendo.ToString & "07"
                    dr("Nm") = "7月"
                    dt.Rows.Add(dr)
                    dr = dt.NewRow
                    dr("Id") = G_Nendo.ToString & "08"
                    dr("Nm") = "8月"
                    dt.Rows.Add(dr)
                    dr = dt.NewRow
                    dr("Id") = G_Nendo.ToString & "09"
                    dr("Nm") = "9月"
                    dt.Rows.Add(dr)

                    dr = dt.NewRow
                    dr("Id") = G_Nendo.ToString & strRangeRowDate
                    dr("Nm") = "10月"
                    dt.Rows.Add(dr)

                    dr = dt.NewRow
                    dr("Id") = G_Nendo.ToString & strRangeRowEvent
                    dr("Nm") = "11月"
                    dt.Rows.Add(dr)

                    dr = dt.NewRow
                    dr("Id") = G_Nendo.ToString & "12"
                    dr("Nm") = "12月"
                    dt.Rows.Add(dr)
                    dr = dt.NewRow
                    dr("Id") = (G_Nendo + 1).ToString & "01"
                    dr("Nm") = "1月"
                    dt.Rows.Add(dr)
                    dr = dt.NewRow
                    dr("Id") = (G_Nendo + 1).ToString & "02"
                    dr("Nm") = "2月"
                    dt.Rows.Add(dr)
                    dr = dt.NewRow
                    dr("Id") = (G_Nendo + 1).ToString & "03"
                    dr("Nm") = "3月"
                    dt.Rows.Add(dr)
                End With

                ' Row order matters beyond display, because fncChkInput compares the range boxes
                ' by SelectedIndex, and April-to-March order makes a lower index an earlier month.
                .CreateList(dt)
                .ValueMember = "Id"
                .DisplayMember = "Nm"
                ' Flg True means April is the start, which suits the From box of a range. Flg
                ' False follows m_strMonth in the same way as subSetGetudoComboBox.
                If Flg Then
                    .SelectedIndex = 0
                Else
                    .SelectedValue = m_strMonth
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fills the week-from box once from the shared week table, then selects the given value on
    ''' every call, even when the list already exists.
    ''' </summary>
    Private Sub subSetFromComboBox(ByVal val As Integer)
        Try
            ' Binding a copy gives each week box its own table. This keeps the From and To boxes
            ' from sharing one data source and the state that goes with it.
            Dim dt As DataTable = _dtcmbWeek.Copy
            If cmbWeekFrom.Items.Count = 0 Then
                cmbWeekFrom.CreateList(dt)
                cmbWeekFrom.ValueMember = "Id"
                cmbWeekFrom.DisplayMember = "Nm"
            End If

            ' Unlike the other fill routines, this line is outside the guard, so callers can use
            ' this method again just to move the From selection to val.
            cmbWeekFrom.SelectedValue = val
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fills the week-to box once from its own copy of the week table, with no entry selected.
    ''' </summary>
    Private Sub subSetToComboBox()
        Try
            Dim dt As DataTable = _dtcmbWeek.Copy
            If cmbWeekTo.Items.Count = 0 Then
                cmbWeekTo.CreateList(dt)
                cmbWeekTo.ValueMember = "Id"
                cmbWeekTo.DisplayMember = "Nm"

                ' Setting SelectedIndex to -1 leaves the To box blank after the first fill, so the
                ' user has to choose an end week.
                cmbWeekTo.SelectedIndex = -1
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Checks the form's inputs for the current report kind. It returns False at the first failure,
    ''' after showing a message and moving focus to the control at fault, and returns True when
    ''' every check passes or the report kind has no checks.
    ''' </summary>
    Private Function fncChkInput() As Boolean
        Try
            If m_intReportKbn = ReportKbn.Syuuan Then
                ' The 週案 name and the 時数 name go through the same steps: a required check, a limit
                ' of 31 characters, and a ban on : \ / ? * [ ]. These are the same limits Excel
                ' places on worksheet names.
                If txtSyuuan.Text = String.Empty Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.必須入力, "【週案】")
                    Call txtSyuuan.Focus()
                    Return False
                End If

                ' Length counts characters, not bytes, so 31 full-width characters pass while 32
                ' half-width ones fail.
                If txtSyuuan.Text.Length > 31 Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.項目不当, "【週案】")
                    Call txtSyuuan.Focus()
                    Return False
                End If

                ' Each forbidden character is checked in both its half-width form and the
                ' full-width form produced by StrConv with vbWide. A name such as "A：B" fails just
                ' like "A:B".
                If (Not txtSyuuan.Text.IndexOf(":") < 0) OrElse (Not txtSyuuan.Text.IndexOf(StrConv(":", vbWide)) < 0) Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.項目不当, "【週案】")
                    Call txtSyuuan.Focus()
                    Return False
                End If

                ' The backslash check uses the literal ￥ as its second form instead of StrConv, so
                ' a full-width yen sign is rejected along with the half-width backslash.
                If (Not txtSyuuan.Text.IndexOf("\") < 0) OrElse (Not txtSyuuan.Text.IndexOf("￥") < 0) Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.項目不当, "【週案】")
                    Call txtSyuuan.Focus()
                    Return False
                End If

                If (Not txtSyuuan.Text.IndexOf("/") < 0) OrElse (Not txtSyuuan.Text.IndexOf(StrConv("/", vbWide)) < 0) Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.項目不当, "【週案】")
                    Call txtSyuuan.Focus()
                    Return False
                End If

                If (Not txtSyuuan.Text.IndexOf("?") < 0) OrElse (Not txtSyuuan.Text.IndexOf(StrConv("?", vbWide)) < 0) Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.項目不当, "【週案】")
                    Call txtSyuuan.Focus()
                    Return False
                End If
                If (Not txtSyuuan.Text.IndexOf("*") < 0) OrElse (Not txtSyuuan.Text.IndexOf(StrConv("*", vbWide)) < 0) Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.項目不当, "【週案】")
                    Call txtSyuuan.Focus()
                    Return False
                End If
                If (Not txtSyuuan.Text.IndexOf("[") < 0) OrElse (Not txtSyuuan.Text.IndexOf(StrConv("[", vbWide)) < 0) Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.項目不当, "【週案】")
                    Call txtSyuuan.Focus()
                    Return False
                End If
                If (Not txtSyuuan.Text.IndexOf("]") < 0) OrElse (Not txtSyuuan.Text.IndexOf(StrConv("]", vbWide)) < 0) Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.項目不当, "【週案】")
                    Call txtSyuuan.Focus()
                    Return False
                End If

                ' The 時数 checks repeat the 週案 checks in the same order. They move focus to
                ' txtJisuu but show the message with the 【週案】 label.
                If txtJisuu.Text = String.Empty Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.必須入力, "【週案】")
                    Call txtJisuu.Focus()
                    Return False
                End If

                If txtJisuu.Text.Length > 31 Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.項目不当, "【週案】")
                    Call txtJisuu.Focus()
                    Return False
                End If

                If (Not txtJisuu.Text.IndexOf(":") < 0) OrElse (Not txtJisuu.Text.IndexOf(StrConv(":", vbWide)) < 0) Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.項目不当, "【週案】")
                    Call txtJisuu.Focus()
                    Return False
                End If

                If (Not txtJisuu.Text.IndexOf("\") < 0) OrElse (Not txtJisuu.Text.IndexOf("￥") < 0) Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.項目不当, "【週案】")
                    Call txtJisuu.Focus()
                    Return False
                End If

                If (Not txtJisuu.Text.IndexOf("/") < 0) OrElse (Not txtJisuu.Text.IndexOf(StrConv("/", vbWide)) < 0) Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.項目不当, "【週案】")
                    Call txtJisuu.Focus()
                    Return False
                End If

                If (Not txtJisuu.Text.IndexOf("?") < 0) OrElse (Not txtJisuu.Text.IndexOf(StrConv("?", vbWide)) < 0) Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.項目不当, "【週案】")
                    Call txtJisuu.Focus()
                    Return False
                End If
                If (Not txtJisuu.Text.IndexOf("*") < 0) OrElse (Not txtJisuu.Text.IndexOf(StrConv("*", vbWide)) < 0) Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.項目不当, "【週案】")
                    Call txtJisuu.Focus()
                    Return False
                End If
                If (Not txtJisuu.Text.IndexOf("[") < 0) OrElse (Not txtJisuu.Text.IndexOf(StrConv("[", vbWide)) < 0) Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.項目不当, "【週案】")
                    Call txtJisuu.Focus()
                    Return False
                End If
                If (Not txtJisuu.Text.IndexOf("]") < 0) OrElse (Not txtJisuu.Text.IndexOf(StrConv("]", vbWide)) < 0) Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.項目不当, "【週案】")
                    Call txtJisuu.Focus()
                    Return False
                End If

                ' The comparison is exact and case-sensitive, so two names differing only in case,
                ' such as "Week" and "week", both pass this check.
                If txtSyuuan.Text = txtJisuu.Text Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.文字列同一)
                    Call txtSyuuan.Focus()
                    Return False
                End If
            End If

            ' The month range is checked by list position rather than by value. Because both range
            ' boxes list April to March in order, a From index above the To index means the start
            ' month falls after the end month.
            If m_intReportKbn = ReportKbn.JisuuSitei Then
                ' With From on October (index 6) and To on May (index 1), 6 > 1, so the range is
                ' rejected and focus moves to cmbSiteiFrom. Equal indexes, meaning a single month,
                ' pass.
                If cmbSiteiFrom.SelectedIndex > cmbSiteiTo.SelectedIndex Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.出力範囲不正, "月の範囲")
                    Call cmbSiteiFrom.Focus()
                    Return False
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try

        ' This line is reached only when no check returned False, including when m_intReportKbn
        ' matches neither report kind.
        Return True
    End Function

#End Region

End Class
