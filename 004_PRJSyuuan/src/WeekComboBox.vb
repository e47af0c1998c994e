' Lists TC_PERIOD_WEEK weeks for one term, where a Gaki of -1 keeps every term. Two overloads
' further keep only weeks that have 週案 records in the class data CL. When P_CL is set, each drawn
' item's text gains plan and actual markers taken from JD_SYUUAN_SAVE confirmation flags or from
' JD_SYUUAN records. SelectedValue and SetCurrent select by week number or by a date inside a
' week. A selection change is copied by index to 値連携, with LoadFlag suppressing that box's own
' handling.
Imports ComTeacher
Imports ComClass
Public Class WeekComboBox
    Inherits PRJ_Syuuan.SyuuanComboBox

    Public Property P_CL As CL
    Public Property P_READONLY As Boolean = False
    Public Property P_YJ As Integer = 0

    ''' <summary>
    ''' Written only by the SelectedValue setter; nothing here reads it.
    ''' </summary>
    Private _Value As TC_PERIOD_WEEK = Nothing

    Protected LoadFlag As Boolean = False

    <System.ComponentModel.DefaultValue(GetType(WeekComboBox), "Nothing")> _
    Public Property 値連携 As WeekComboBox


    Protected Overrides Function GetDrawText(e As System.Windows.Forms.DrawItemEventArgs) As String
        Dim Wc As TC_PERIOD_WEEK = Nothing
        ' A negative index means no specific item is being drawn, so the selected item's text is
        ' used.
        If e.Index > -1 Then
            Wc = DirectCast(Me.Items(e.Index), TC_PERIOD_WEEK)
        Else
            Wc = DirectCast(Me.SelectedItem, TC_PERIOD_WEEK)
        End If
        If Wc Is Nothing Then Return String.Empty
        If P_CL Is Nothing = True Then Return Wc.ToString
        Dim T3 As JD_SYUUAN_SAVE = Me.P_CL.L_JD_SYUUAN_SAVE.FindData(Wc.Monday)
        Dim facelse As String = Wc.ToString
        ' A confirmed plan appends "予定✓". Otherwise "予定" is appended only when the record found
        ' with first argument 0 has a date and is not a dummy.
        If T3.YKakunin = True Then
            facelse &= "　予定✓"
        Else
            Dim T1 As JD_SYUUAN = Me.P_CL.L_JD_SYUUAN.FindData(0, Wc.Monday, 1)
            ' An empty date or DummyFlag 1 appends nothing.
            If String.IsNullOrEmpty(T1.datDate) OrElse T1.DummyFlag = 1 Then
            Else
                facelse &= "　予定　"
            End If
        End If
        If T3.JKakunin = True Then
            facelse &= "実施✓"
        Else
            Dim T2 As JD_SYUUAN = Me.P_CL.L_JD_SYUUAN.FindData(1, Wc.Monday, 1)
            If String.IsNullOrEmpty(T2.datDate) OrElse T2.DummyFlag = 1 Then
            Else
                facelse &= "実施"
            End If
        End If
        Return facelse
    End Function

    Protected Overrides Function GetForeColor(e As System.Windows.Forms.DrawItemEventArgs) As System.Drawing.Color
        Dim Wc As TC_PERIOD_WEEK = Nothing
        If e.Index > -1 Then
            Wc = DirectCast(Me.Items(e.Index), TC_PERIOD_WEEK)
        Else
            Wc = DirectCast(Me.SelectedItem, TC_PERIOD_WEEK)
        End If
        If Wc Is Nothing Then Return e.ForeColor
        If P_CL Is Nothing = True Then Return e.ForeColor
        Dim cc As Color = e.BackColor
        ' Any background other than the system Window color, such as the selection highlight, gets
        ' white text.
        If cc.Name <> "Window" Then Return Color.White
        Dim T3 As JD_SYUUAN_SAVE = Me.P_CL.L_JD_SYUUAN_SAVE.FindData(Wc.Monday)
        Return e.ForeColor
    End Function

    Public Property SelectedValue As TC_PERIOD_WEEK
        Get
            If Me.SelectedIndex = -1 Then Return Nothing
            Return DirectCast(Me.Items(Me.SelectedIndex), TC_PERIOD_WEEK)
        End Get
        Set(value As TC_PERIOD_WEEK)
            ' Nothing is ignored, and a week number not in the list leaves the selection
            ' unchanged.
            If value Is Nothing Then Exit Property
            For index = 0 To Me.Items.Count - 1
                Dim Wc As TC_PERIOD_WEEK = DirectCast(Me.Items(index), TC_PERIOD_WEEK)
                ' Matching is by Week number, so an object from another list with the same week
                ' selects this list's entry.
                If Wc.Week = value.Week Then
                    Me.SelectedIndex = index
                    _Value = DirectCast(Me.Items(index), TC_PERIOD_WEEK)
                    Exit Property
                End If
            Next
        End Set
    End Property


    Public Sub Initialize(C_TCN As ComTeacher.TCN, intGaki As Integer)
        ' Each Initialize variant rebuilds the list from scratch and resets Tag.
        Me.Items.Clear()

        For Each Wc As TC_PERIOD_WEEK In C_TCN.L_TC_PERIOD_WEEK.LIST
            If Wc.Gaki <> intGaki AndAlso intGaki <> -1 Then Continue For
            Me.Items.Add(Wc)
        Next
        Me.Tag = Nothing
    End Sub

    Public Sub Initialize(C_TCN As ComTeacher.TCN, C_CL As CL, prmYJ As Integer, intGaki As Integer)
        Me.Items.Clear()

        For Each Wc As TC_PERIOD_WEEK In C_TCN.L_TC_PERIOD_WEEK.LIST
            If Wc.Gaki <> intGaki AndAlso intGaki <> -1 Then Continue For
            ' Keeps a week only when the record found for prmYJ at the week's start date WeekF has
            ' a nonempty datDate.
            Dim T As JD_SYUUAN = C_CL.L_JD_SYUUAN.FindData(prmYJ, Wc.WeekF, 1)
            If String.IsNullOrEmpty(T.datDate) = False Then
                Me.Items.Add(Wc)
            End If
        Next
        Me.Tag = Nothing
    End Sub

    ''' <summary>
    ''' 指定された週数以上の週を対象とする
    ''' </summary>
    Public Sub InitializeEx(C_TCN As ComTeacher.TCN, C_CL As CL, prmYJ As Integer, intGaki As Integer, prmWeekNo As Integer)
        Me.Items.Clear()

        For Each Wc As TC_PERIOD_WEEK In C_TCN.L_TC_PERIOD_WEEK.LIST
            ' Weeks numbered below prmWeekNo are dropped; with prmWeekNo 10, listing starts at
            ' week 10. Remaining weeks need a JD_SYUUAN_KOMA for their Monday.
            If Wc.Week < prmWeekNo Then Continue For
            If Wc.Gaki <> intGaki AndAlso intGaki <> -1 Then Continue For
            Dim T As JD_SYUUAN_KOMA = C_CL.L_JD_SYUUAN_KOMA.FindData(Wc.Monday, prmYJ, 1)
            If T Is Nothing = False Then
                Me.Items.Add(Wc)
            End If
        Next
        Me.Tag = Nothing
    End Sub

    Public Sub SetCurrent(prmDate As String)
        Dim index As Integer = 0
        For Each Wt As TC_PERIOD_WEEK In Me.Items
            ' This is string comparison, so it orders dates correctly only when all three share
            ' one fixed-width format. If no week contains the date, the selection is left
            ' unchanged.
            If prmDate >= Wt.WeekF AndAlso prmDate <= Wt.WeekT Then
                Me.SelectedIndex = index
                Exit For
            End If
            index += 1
        Next
    End Sub

    ''' <summary>
    ''' 値連携コントロールにも更新をかける
    ''' </summary>
    Protected Overrides Sub OnSelectedIndexChanged(e As System.EventArgs)
        ' Exiting here also skips MyBase, so the linked box raises no SelectedIndexChanged.
        If LoadFlag = True Then Exit Sub
        If Not 値連携 Is Nothing Then
            If 値連携.Items.Count <> 0 Then
                値連携.LoadFlag = True
                値連携.SelectedIndex = Me.SelectedIndex
                値連携.LoadFlag = False
            End If
        End If

        MyBase.OnSelectedIndexChanged(e)
    End Sub
End Class
