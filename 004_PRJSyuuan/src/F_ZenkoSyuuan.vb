''' <summary>
''' Acts as a menu form that opens three settings dialogs and shows which grades still lack a
''' timetable. ModuleInitialize builds one FX instance from the fixed database and then fills the
''' warning label through SetComment. Each button hides this form and opens its dialog modally,
''' passing along C_TCN, C_CL, that FX instance and a menu number. It shows this form again once the
''' dialog closes. The timetable and standard-hours buttons rebuild the label afterwards, but the
''' semester button does not.
''' </summary>
Public Class F_ZenkoSyuuan

#Region "Member"

    ''' <summary>
    ''' Created once at startup and handed to every child dialog through P_FX, so all of them share
    ''' this single instance.
    ''' </summary>
    Private FX As ComTangen.FX

#End Region

#Region "初期処理"

    '****************************************************************
    '機能説明  : 初期処理
    '
    '戻り値　　:
    '      　　:
    '
    '機能　　　:
    '****************************************************************
    Protected Overrides Sub ModuleInitialize()

        ' The connection stays open only while FX is constructed and is closed right after.
        Dim db As New ComLib.DB.clsDB            ' 固定dbクラスのインスタンスを作る
        db.Connect(ComShare.GL.Path.P_FixPass, False)   ' dbに接続する。
        FX = New ComTangen.FX(db, ComShare.CS.clsCst.メニューNO.週案)
        db.DisConnect(True)

        Call Me.SetComment()

    End Sub

    '/* ログ
    '* 20131004 OK 
    '****************************************
#End Region

#Region "コメント"

    '****************************************************************
    '機能説明  : コメント
    '
    '戻り値　　:
    '      　　:
    '
    '機能　　　:
    '****************************************************************
    Private Sub SetComment()

        Dim str_Comment As String = String.Empty
        ' Grades 1 to 6 are checked, and a grade counts as missing when FindData(i, 1) returns
        ' Nothing. For example, if only grades 2 and 5 are missing, the label reads
        ' "２年生、５年生の時間割が設定されていません。".
        For i As Integer = 1 To 6
            If C_CL.L_JD_JIKANWARI_NAME.FindData(i, 1) Is Nothing Then
                ' The separator goes only between entries, never before the first one.
                If Not String.IsNullOrEmpty(str_Comment) Then
                    str_Comment += "、"
                End If
                ' StrConv with Wide turns the digit into its full-width form to match the Japanese
                ' text.
                str_Comment += StrConv(i.ToString(), VbStrConv.Wide, 0) + "年生"
            End If
        Next

        ' The suffix is added only when at least one grade is missing; otherwise the label is left
        ' empty.
        If Not String.IsNullOrEmpty(str_Comment) Then
            str_Comment += "の時間割が設定されていません。"
        End If

        Me.lblJikanwari.Text = str_Comment

    End Sub

#End Region

#Region "学期ボタンクリック"

    '****************************************************************
    '機能説明  : 学期ボタンクリック
    '
    '戻り値　　: 
    '機能　　　: 
    '****************************************************************
    Private Sub btnGaki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGaki.Click

        ' This form stays hidden while the modal dialog is open and is shown again only after
        ' Using disposes the dialog.
        Me.Hide()

        Using frm_GakkiEdit As New F_Gakki()
            frm_GakkiEdit.起動モード = F_Gakki.Enum起動モード.全校メニューから
            frm_GakkiEdit.C_TCN = Me.C_TCN
            frm_GakkiEdit.C_CL = Me.C_CL
            frm_GakkiEdit.MenuNo = ComShare.CS.clsCst.メニューNO.勤務校設定
            frm_GakkiEdit.P_FX = Me.FX
            frm_GakkiEdit.ShowDialog(Me)
        End Using

        Me.Show()

    End Sub

#End Region

#Region "時間割"

    '****************************************************************
    '機能説明  : 時間割ボタンクリック
    '
    '戻り値　　: 
    '機能　　　: 
    '****************************************************************
    Private Sub btnJikanwari_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJikanwari.Click

        Me.Hide()

        Using frm_WeekPlan As New F_WeekPlan()
            frm_WeekPlan.起動モード = F_WeekPlan.Enum起動モード.全校メニューから
            frm_WeekPlan.C_TCN = Me.C_TCN
            frm_WeekPlan.C_CL = Me.C_CL
            frm_WeekPlan.MenuNo = ComShare.CS.clsCst.メニューNO.勤務校設定
            frm_WeekPlan.P_FX = Me.FX
            frm_WeekPlan.ShowDialog(Me)
        End Using

        ' The dialog may have changed timetable data, so the missing-grade label is rebuilt before
        ' this form reappears.
        Call Me.SetComment()

        Me.Show()

    End Sub

#End Region

#Region "標準時数ボタンクリック"

    '****************************************************************
    '機能説明  : 標準時数ボタンクリック
    '
    '戻り値　　: 
    '機能　　　: 
    '****************************************************************
    Private Sub btnJisuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJisuu.Click

        Me.Hide()

        Using frm_TukiJisu As New F_TukiJisu()
            frm_TukiJisu.起動モード = F_TukiJisu.Enum起動モード.全校メニューから
            frm_TukiJisu.C_TCN = Me.C_TCN
            frm_TukiJisu.C_CL = Me.C_CL
            frm_TukiJisu.MenuNo = ComShare.CS.clsCst.メニューNO.勤務校設定
            frm_TukiJisu.P_FX = Me.FX
            frm_TukiJisu.ShowDialog(Me)
        End Using

        Call Me.SetComment()

        Me.Show()

    End Sub

#End Region

End Class
