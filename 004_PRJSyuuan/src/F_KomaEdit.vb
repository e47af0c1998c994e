' Backs a dialog that creates, copies, edits or deletes one timetable: its name, its week range
' and the koma grid held by sprKoma. OnShown builds the year, week and minute combos from the
' properties set before the form is shown, and presets the default minutes from a stored koma. It
' then passes the same context to the grid. OnOkButton checks that the name is unique, that the
' weeks are in order and that the grid input is valid, then runs the default subject setting. It
' creates, copies or renames P_NAME and saves the grid into it, leaving the outcome in 結果.
Option Strict Off
Option Explicit On
Imports ComVB = ComLib.ComVB
Imports ComCLS = ComClass.CL
Imports ComTCN = ComTeacher.TCN
Imports ComShare.GL
Imports ComFunc = ComLib.ComFunction
Imports ComShare.MS
Imports ComShare.CS

Public Class F_KomaEdit
    Inherits ComControl.ComHimaSubFormA

    Public Property P_NEN As Integer
    Public Property P_TCN As ComTCN
    Public Property P_CL As ComCLS
    Public Property P_NAME As ComClass.JD_JIKANWARI_NAME
    Public Property P_ZENKO As Boolean
    Public Property P_JIDOID As String
    Public Property P_COPY As Boolean
    Public Property 起動モード As F_WeekPlan.Enum起動モード
    Public Property 結果 As Enum結果
    Public Enum Enum結果
        追加変更
        削除
    End Enum

    Private _LoadFlag As Boolean = False

    Public Sub New()
        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' ロード完了時のオーバーライド
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        'オーナークラスのイベント発生
        MyBase.OnShown(e)

        ''年度用コンボの表示
        If 起動モード = F_WeekPlan.Enum起動モード.全校 Then
            ' The year combo is filled (years 1 through 6) and set to P_NEN only in 全校 mode.
            For i = 1 To 6
                cmbNen.AddNen(i)
            Next
            cmbNen.SelectedValue = P_NEN
        End If

        ' Both a missing P_NAME and copy mode count as new creation; only editing an existing
        ' timetable switches the button set to 追加.
        If P_NAME Is Nothing OrElse P_COPY Then
            Me.TitleString = "時間割の新規作成"
        Else
            Me.TitleString = "時間割の詳細設定"
            Me.ボタン = ComControl.ComHimaSubFormA.ボタン種類.追加
        End If
        cmbWeek1.P_READONLY = True
        cmbWeek2.P_READONLY = True
        cmbWeek1.Initialize(P_TCN, -1)
        cmbWeek1.SelectedIndex = 0
        cmbWeek2.Initialize(P_TCN, -1)
        ' The range defaults to the first and last listed weeks; an existing timetable then
        ' overrides both with its stored RangeF and RangeT.
        cmbWeek2.SelectedIndex = cmbWeek2.Items.Count - 1
        If Not P_NAME Is Nothing Then
            cmbWeek1.SetCurrent(P_NAME.RangeF)
            cmbWeek2.SetCurrent(P_NAME.RangeT)
        End If

        _LoadFlag = True
        ' Adds 30, 35, … 90, which is 13 minute entries.
        For i = 30 To 90 Step 5
            cmbMinutes.AddMinute(i)
        Next

        '新規作成時には前回の入力を引き継ぐ
        Dim j As ComClass.JD_JIKANWARI_KOMA = Nothing
        If Not P_NAME Is Nothing Then
            ' Reads the first koma (P_NEN, RenNo, 1) from the Z list when P_ZENKO is set. It reads
            ' from the C list when the class list's _SyuuanType is 1 and this timetable's
            ' SyuuanType is 0, and from the L list otherwise. Its Minutes presets the combo; with
            ' no match or no P_NAME, 45 is used.
            If P_ZENKO Then

                j = P_CL.Z_JD_JIKANWARI_KOMA.FindData(P_NEN, P_NAME.RenNo, 1)

            ElseIf P_CL.L_JD_JIKANWARI_NAME._SyuuanType = 1 Then

                If P_NAME.SyuuanType = 0 Then

                    j = P_CL.C_JD_JIKANWARI_KOMA.FindData(P_NEN, P_NAME.RenNo, 1)

                Else
                    j = P_CL.L_JD_JIKANWARI_KOMA.FindData(P_NEN, P_NAME.RenNo, 1)

                End If
            Else
                j = P_CL.L_JD_JIKANWARI_KOMA.FindData(P_NEN, P_NAME.RenNo, 1)
            End If
            txtName.Text = P_NAME.Name
        End If
        If Not j Is Nothing Then
            cmbMinutes.SelectedValue = j.Minutes
        Else
            cmbMinutes.SelectedValue = 45
        End If
        _LoadFlag = False

        ' The grid needs this context before Initialize and SetKomaData run.
        sprKoma.起動モード = 起動モード
        sprKoma.P_CL = P_CL
        sprKoma.P_NAME = P_NAME
        sprKoma.P_ZENKO = P_ZENKO
        sprKoma.P_JIDOID = P_JIDOID
        sprKoma.Initialize(Me)
        sprKoma.SetKomaData(P_NEN)

    End Sub

    Private Sub cmbNen_SelectedIndexChanged() Handles cmbNen.SelectedIndexChanged
    End Sub

    Private Sub cmnMinute_SelectedIndexChanged() Handles cmbMinutes.SelectedIndexChanged

        sprKoma.SetDefaultMiniutes(cmbMinutes.SelectedValue)

    End Sub


    Protected Overrides Function OnOkButton() As Boolean

        If String.IsNullOrEmpty(txtName.Text) Then
            clsMsg.ShowMessage(Me, ClsMsg.メッセージID.必須入力エラー, "時間割名称")
            txtName.Focus()
            Return False
        End If

        ' In the two 全校 modes only timetables of the same year are compared, otherwise all are. A
        ' matching name is accepted only when editing that same RenNo; new and copy always reject
        ' it.
        For Each ClName As ComClass.JD_JIKANWARI_NAME In P_CL.L_JD_JIKANWARI_NAME

            If 起動モード = F_WeekPlan.Enum起動モード.全校 OrElse 起動モード = F_WeekPlan.Enum起動モード.全校メニューから Then
                If ClName.Nen <> P_NEN Then
                    Continue For
                End If
            End If

            If ClName.Name = txtName.Text Then

                If P_NAME Is Nothing OrElse P_COPY OrElse ClName.RenNo <> P_NAME.RenNo Then
                    clsMsg.ShowMessage(Me, ClsMsg.メッセージID.既に存在しています, "時間割名称")
                    txtName.Focus()
                    Return False
                End If


            End If
        Next

        If Not CheckKikan() Then
            Return False
        End If

        If Not sprKoma.CheckInputData() Then
            Return False
        End If

        Dim SeqKeys As Dictionary(Of Integer, Integer) = Nothing
        Dim ret As Boolean = False
        '0429
        If (起動モード = F_WeekPlan.Enum起動モード.週案から OrElse 起動モード = F_WeekPlan.Enum起動モード.メニューから) AndAlso
           (clsGlobal.G_TeacherKbn.ToString = InputCharTypeExtend.ToID(clsCst.先生区分.時間割用)) Then

            ' In 週案から or メニューから mode with the 時間割用 teacher kind, the returned SeqKeys are kept and
            ' a true ret cancels the save. Other modes pass False and ignore ret.
            SeqKeys = CLS_Syuuan.KamokuDefaultSetting(Me, P_TCN, P_CL, P_ZENKO, True, ret)

            If ret Then
                Return False
            End If
        Else
            CLS_Syuuan.KamokuDefaultSetting(Me, P_TCN, P_CL, P_ZENKO, False, ret)
        End If

        If P_NAME Is Nothing OrElse P_COPY Then
            If P_COPY Then

                ' Copying builds a new timetable from the source, renames it, and remaps sequence
                ' numbers to the new RenNo when SeqKeys exist.
                P_NAME = P_CL.CopyJikanwari(P_NAME, Nothing, P_NEN, True)
                P_NAME.Name = txtName.Text
                If Not SeqKeys Is Nothing Then
                    P_CL.ExchangeJikanwariSeqNo(SeqKeys, P_NAME.RenNo)
                End If
            Else
                P_NAME = P_CL.L_JD_JIKANWARI_NAME.AddNew(txtName.Text, P_NEN, cmbWeek1.SelectedValue.WeekF, cmbWeek2.SelectedValue.WeekT)
            End If
        Else
            P_NAME.Name = txtName.Text
        End If
        ' The range is written on every path, so edits and copies also take the combo values.
        P_NAME.RangeF = cmbWeek1.SelectedValue.WeekF
        P_NAME.RangeT = cmbWeek2.SelectedValue.WeekT

        ' Saves the grid only after P_NAME holds its final name and range.
        Me.sprKoma.SaveToClass(P_NAME)

        結果 = Enum結果.追加変更
        Return True
    End Function

    ''' <summary>
    ''' 削除ボタンが押された時の処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnDeleteButton() As Boolean

        ' Answering No returns False, which leaves the dialog open.
        If clsMsg.ShowMessage(Me, ClsMsg.メッセージID.DetailDel_Q, "時間割「" & P_NAME.Name & "」") = DialogResult.No Then
            Return False
        End If

        'クラスから時間割コマの削除
        P_CL.RemoveJikanwari(P_NEN, P_NAME.RenNo)

        結果 = Enum結果.削除
        Return True

    End Function

    Private Function CheckKikan() As Boolean

        ' Compares week numbers: a start of week 5 with an end of week 3 is rejected, focusing the
        ' end combo. Equal weeks pass.
        If cmbWeek1.SelectedValue.Week > cmbWeek2.SelectedValue.Week Then

            clsMsg.ShowMessage(Me, clsMsg.メッセージID.開始週以降の週を指定してください, "")
            cmbWeek2.Focus()

            Return False


        End If

        Return True

    End Function
End Class
