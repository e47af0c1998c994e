' A dialog that asks which standard hours (標準時数) to clear and hands the choice back through
' UpdMode. On load, ProcInit shows either the three-term or the two-term radio group, according to
' GakiSei and TcGakiSei. OK asks for confirmation and then maps the checked radios to a mode code
' before closing. The caller must set GakiSei and TcGakiSei before the form loads, and read
' UpdMode after it closes.
Imports ComShare
Imports ComShare.MS
Imports ComShare.MCom
Imports ComShare.MDb
Imports ComControl

Public Class F_JisuClear

    '戻り値（０以外なら、単項目更新モード）
    Private _LoadFlg As Boolean = False
    ''' <summary>
    ''' Stays -1 on cancel, when the confirmation is declined, or when no term radio is checked.
    ''' Otherwise it is 1 to 3 for a term number, 9 for all terms, or 4 for monthly hours.
    ''' </summary>
    Private _UpdMode As Integer = -1
    ''' <summary>
    ''' A value of 1 selects the three-term layout, and any other value selects the two-term layout;
    ''' it is read in ProcInit during Load.
    ''' </summary>
    Public Property GakiSei As Integer = -1             '学年度　前期／後期設定
    ''' <summary>
    ''' Only consulted when GakiSei is not 1; a value of 2 labels the two options 1st and 2nd term
    ''' instead of 前期 and 後期.
    ''' </summary>
    Public Property TcGakiSei As Integer = -1           '学年度　前期／後期設定
    Public ReadOnly Property UpdMode() As String
        Get
            Return Me._UpdMode
        End Get
    End Property

    Private Sub F_JisuClear_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            _LoadFlg = True

            '初期処理

            Call ProcInit()

        Catch ex As Exception
            Throw ex
        Finally
            _LoadFlg = False
        End Try

    End Sub


    ''' <summary>
    ''' クリック処理
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        '学期
        If True = rdoGakkiClear.Checked Then
            ' Answering No returns before _UpdMode changes, so the dialog stays open.
            If clsMsg.ShowMessage(Me, clsMsg.メッセージID.MSG020, "標準時数") = Windows.Forms.DialogResult.No Then Exit Sub

            Select Case Me.GakiSei
                Case 1  'セットコード 1:後期,Else:前期
                    ' Select Case True takes the first checked radio; for example, Gakki3_2
                    ' checked gives 2.
                    Select Case True
                        Case Gakki3_1.Checked
                            _UpdMode = 1
                        Case Gakki3_2.Checked
                            _UpdMode = 2
                        Case Gakki3_3.Checked
                            _UpdMode = 3
                        Case Gakki3_all.Checked
                            _UpdMode = 9
                        Case Else
                    End Select
                Case Else
                    Select Case True
                        Case Gakki2_1.Checked
                            _UpdMode = 1
                        Case Gakki2_2.Checked
                            _UpdMode = 2
                        Case Gakki2_all.Checked
                            _UpdMode = 9
                        Case Else
                    End Select
            End Select

            '月
        ElseIf True = rdoMonthClear.Checked Then
            If clsMsg.ShowMessage(Me, clsMsg.メッセージID.MSG020, "月の標準時数") = Windows.Forms.DialogResult.No Then Exit Sub

            ' Month clearing ignores the term radios entirely.
            _UpdMode = 4
        End If

        ' No DialogResult is set, so the caller tells OK from cancel only by UpdMode.
        Me.Close()
    End Sub

    ''' <summary>
    ''' クリック処理
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Leaves _UpdMode as it is.
        Me.Close()
    End Sub

    Private Sub rdoClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoGakkiClear.Click, rdoMonthClear.Click

        ' Both groups are toggled together, since ProcInit leaves only one of them visible.
        If True = rdoGakkiClear.Checked Then
            Gakki3box.Enabled = True
            Gakki2Box.Enabled = True
        ElseIf True = rdoMonthClear.Checked Then
            Gakki3box.Enabled = False
            Gakki2Box.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    Private Sub ProcInit()

        Try

            Me.rdoGakkiClear.Checked = True
            Select Case Me.GakiSei
                Case 1                      '後期
                    Gakki3box.Visible = True
                    Gakki2Box.Visible = False
                    Gakki3_1.Checked = True
                    Gakki3_1.Focus()
                Case Else
                    ' For example, GakiSei 0 with TcGakiSei 2 shows the two-term group labelled
                    ' 1st and 2nd term.
                    If Me.TcGakiSei = 2 Then
                        Gakki3box.Visible = False
                        Gakki2Box.Visible = True
                        Gakki2_1.Checked = True
                        Gakki2_1.Text = "１学期"
                        Gakki2_2.Text = "２学期"
                        Gakki2_1.Focus()
                    Else
                        Gakki3box.Visible = False
                        Gakki2Box.Visible = True
                        Gakki2_1.Text = "前期"
                        Gakki2_2.Text = "後期"
                        Gakki2_1.Checked = True
                        Gakki2_1.Focus()
                    End If
            End Select


        Finally

        End Try

    End Sub

End Class
