''' <summary>
''' Asks for confirmation with a clear message and, unless the answer is No, stores the seven check
''' box states in P_OPTION.
''' </summary>
Public Class F_SyuuanClear

#Region "プロパティ"
    ''' <summary>
    ''' Stays Nothing until OK is confirmed, and index order follows the check box order in
    ''' OnOkButton.
    ''' </summary>
    Public Property P_OPTION As Boolean() = Nothing
#End Region

#Region "OKボタン押下時の処理"
    Protected Overrides Function OnOkButton() As Boolean

        'メッセージを表示する
        If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID._020クリア, "週案") = DialogResult.No Then
            ' Only a No answer stops here, leaving P_OPTION unchanged.
            Return False
        End If

        'オプションを取得しておく
        P_OPTION = {chkGetu.Checked, chkKa.Checked, chkSui.Checked, chkMoku.Checked, chkKin.Checked, chkDo.Checked, chkNiti.Checked}

        Return True

    End Function
#End Region

End Class
