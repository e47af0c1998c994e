' Edits the planned (Yotei) and actual (Jisseki) memo for the week starting P_MONDAY, using the
' record that P_CL holds for that Monday. OnShown loads the record into the two boxes, the paste
' handlers append the previous week's text, and OnOkButton writes the boxes back. P_TCN, P_CL and
' P_MONDAY must be set before the form is shown.
Imports ComClass

Public Class F_SyuuanMemo
    Inherits ComControl.ComHimaSubFormA

    ''' <summary>先生クラス</summary>
    Public Property P_TCN As ComTeacher.TCN
    ''' <summary>クラスクラス</summary>
    Public Property P_CL As ComClass.CL
    ''' <summary>対象月曜日</summary>
    Public Property P_MONDAY As String


    ''' <summary>
    ''' P_TCN.L_TC_PLANS.LIST must hold at least one entry, because index 0 is read with no check.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)

        'メモ記録
        LblMemo.Text = P_TCN.L_TC_PLANS.LIST(0).Memo

        '取得
        Dim md_syuuan_save As ComClass.JD_SYUUAN_SAVE = Me.P_CL.L_JD_SYUUAN_SAVE.FindData(P_MONDAY)

        'Boxセット
        txtMemoYotei.Text = md_syuuan_save.YMemo
        txtMemoJisseki.Text = md_syuuan_save.JMemo

        'キャレット移動
        txtMemoYotei.Focus()
    End Sub

#Region "前週転写"

    ''' <summary>
    ''' 前週転送
    ''' </summary>
    Private Sub txtMemoJisseki_PasteFromLastWeek(sender As System.Object, e As ComControl.PasteFromLastWeekEventArgs) Handles txtMemoJisseki.PasteFromLastWeek
        Dim md_syuuan_save As ComClass.JD_SYUUAN_SAVE


        '前週転送の一週間前にする
        Dim beforeWeekDay As DateTime
        ' If P_MONDAY is not in yyyyMMdd form, the seven-day step is skipped and beforeWeekDay
        ' keeps the DateTime default.
        If DateTime.TryParseExact(Me.P_MONDAY, "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, beforeWeekDay) Then
            beforeWeekDay = beforeWeekDay.AddDays(-7)
        End If

        '週の月曜日を取得
        Dim beforeMONDAY As String = ComShare.clsUtil.GetMonday(beforeWeekDay).ToString("yyyyMMdd")


        md_syuuan_save = Me.P_CL.L_JD_SYUUAN_SAVE.FindData(beforeMONDAY)
        ' Appends with &= rather than assigning, so text already typed in the box is kept ahead of
        ' last week's memo.
        txtMemoJisseki.Text &= md_syuuan_save.JMemo

        txtMemoJisseki.Focus()
    End Sub

    Private Sub txtMemoYotei_PasteFromLastWeek(sender As System.Object, e As ComControl.PasteFromLastWeekEventArgs) Handles txtMemoYotei.PasteFromLastWeek
        Dim md_syuuan_save As ComClass.JD_SYUUAN_SAVE

        '前週転送の一週間前にする
        Dim beforeWeekDay As DateTime
        ' Mirrors the Jisseki handler but appends YMemo instead of JMemo.
        If DateTime.TryParseExact(Me.P_MONDAY, "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, beforeWeekDay) Then
            beforeWeekDay = beforeWeekDay.AddDays(-7)
        End If

        '週の月曜日を取得
        Dim beforeMONDAY As String = ComShare.clsUtil.GetMonday(beforeWeekDay).ToString("yyyyMMdd")


        md_syuuan_save = Me.P_CL.L_JD_SYUUAN_SAVE.FindData(beforeMONDAY)
        txtMemoYotei.Text &= md_syuuan_save.YMemo

        txtMemoYotei.Focus()
    End Sub

#End Region


    ''' <summary>
    ''' OK押下時
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean
        Dim md_syuuan_save As ComClass.JD_SYUUAN_SAVE

        md_syuuan_save = Me.P_CL.L_JD_SYUUAN_SAVE.FindData(P_MONDAY)
        ' An empty TeacherId marks a record with no saved data for this Monday, so it is filled
        ' from the globals and registered with SetData before the memos are copied in.
        If String.IsNullOrEmpty(md_syuuan_save.TeacherId) Then
            md_syuuan_save.TeacherId = ComShare.GL.G_TeacherId
            md_syuuan_save.ClassId = ComShare.GL.G_ClassId
            md_syuuan_save.JidoId = ComShare.GL.G_JidoId
            md_syuuan_save.Nendo = ComShare.GL.G_Nendo
            md_syuuan_save.Monday = P_MONDAY
            md_syuuan_save.YojitsuKbn = 0
            Me.P_CL.L_JD_SYUUAN_SAVE.SetData(md_syuuan_save)
        End If

        'メモ
        md_syuuan_save.YMemo = txtMemoYotei.Text
        md_syuuan_save.JMemo = txtMemoJisseki.Text

        ' Always returns True, so the OK path does no validation.
        Return True
    End Function

End Class
