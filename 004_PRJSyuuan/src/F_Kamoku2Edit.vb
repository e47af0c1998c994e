' Shows a parent subject's child subjects in the sprKamoku grid and lets the user reorder and edit
' them. OnShown stores a copy of the parent's SubKamoku list, binds the grid to the parent and
' loads the data. OK saves the grid back to the classes, then rejects the result when the subject
' count for P_NEN exceeds 40. Close puts the stored copy back as the parent's child list.
Imports ComClass.CL.E_NendoKBN

''' <summary>
''' 子科目の設定画面（2020）
''' </summary>
''' <remarks></remarks>
Public Class F_Kamoku2Edit

#Region " フィールド "

    ''' <summary>
    ''' Read by OnShown without a null check, so it must be set before the form is shown.
    ''' </summary>
    Public Property PARENT_KAMOKU As ComClass.JD_MSUBJECT            '親科目 
    Public Property P_CL As ComClass.CL
    ''' <summary>
    ''' Year passed to GetKamokuCount for the 40-subject limit check.
    ''' </summary>
    Public Property P_NEN As Integer

    '子科目
    Private _Backup As List(Of ComClass.JD_MSUBJECT)          '戻りボタン用バックアップ

#End Region

#Region "OnShown"

    ''' <summary>
    ''' フォームがActiveになった直後に発生します。
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)

        '***** 教科名をラベル表示 *****
        lblParent.Text = PARENT_KAMOKU.SubjectNm

        '***** バックアップを作成 *****
        _Backup = New List(Of ComClass.JD_MSUBJECT)
        ' Each child goes into a new object, so the backup entries are separate instances from
        ' those in SubKamoku.
        For Each cls As ComClass.JD_MSUBJECT In PARENT_KAMOKU.SubKamoku
            Dim tmp As New ComClass.JD_MSUBJECT
            tmp.CopyProperty(cls)
            _Backup.Add(tmp)
        Next

        '***** 子教科を画面表示 *****
        sprKamoku.PARENT_KAMOKU = PARENT_KAMOKU          '表示引数を設定
        sprKamoku.Initialize()                          '表示設定
        sprKamoku.SetKamokuData()                       'データセット

        'フォーカスと行移動
        Me.sprKamoku.Focus()
        sprKamoku.CustomSetActiveCell(1, 1, True)

        Application.DoEvents() '描画

    End Sub

    ''' <summary>
    ''' 上移動ボタン押下時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        sprKamoku.UpRow()
        Me.sprKamoku.Focus()
    End Sub

    ''' <summary>
    ''' 下移動ボタン押下時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        sprKamoku.DownRow()
        Me.sprKamoku.Focus()
    End Sub

#End Region

#Region " ボタン押下 "

    ''' <summary>
    ''' [OK]ボタン押下
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean

        ' A False result here is returned as is, so a failed save or an over-limit count reaches
        ' the base OK handling as False.
        If UpdateKamoku() = False Then Return False

        Return True

    End Function

    ''' <summary>
    ''' [閉じる]ボタン押下処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnCloseButton() As Boolean

        ' Replaces the whole child list with the copies made in OnShown, dropping changes made in
        ' the grid.
        PARENT_KAMOKU.SubKamoku = _Backup

        Return True

    End Function

#End Region

#Region " 子科目更新 "

    ''' <summary>
    ''' 子科目の更新を実施
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function UpdateKamoku() As Boolean

        '***** データ退避 *****
        If sprKamoku.SaveToClass(True) = False Then Return False

        '***** 科目数の確認 *****
        If P_CL.L_JD_MSUBJECT.GetKamokuCount(P_NEN) > 40 Then  '作業判定　40個を超えている場合
            ' Only counts above 40 are rejected, so 41 shows message 500 and returns False, while
            ' exactly 40 passes.
            Call ComShare.MS.clsMsg.ShowMessage(Me.FindForm, ComShare.MS.clsMsg.メッセージID.メッセージ番号500)
            Me.Focus()                '強制的にフォーカスを戻す
            Return False
        End If

        Return True

    End Function
#End Region


End Class
