''' <summary>
''' OK・閉じるボタン (下部の pnlBottom) を持つ子画面。OK は OnOkButton が True を返すと
''' DialogResult.OK で、閉じるは OnCloseButton が True を返すと DialogResult.Cancel で閉じる。
''' </summary>
Public Class ComHimaSubFormA
    Inherits ComHimaSubForm

    Public Enum ボタン種類
        ''' <summary>OK と閉じる</summary>
        OK閉じる
        ''' <summary>閉じるだけ</summary>
        閉じる
        ''' <summary>OK と閉じるに削除を足す</summary>
        追加
    End Enum

    Protected Friend WithEvents pnlBottom As Panel
    Protected Friend WithEvents btnOK As ComHimaButton
    Protected Friend WithEvents btnClose As ComHimaButton
    Protected Friend WithEvents btnDelete As ComHimaButton

    Public Sub New()
        ' OK and Close sit side by side at x 48 and x 201 (48 + 137 + 16), 16 pixels apart.
        btnOK = New ComHimaButton With {.Name = "btnOK", .ImageName = "ポップアップOK", .Location = New Point(48, 16), .Size = New Size(137, 33), .TabIndex = 0}
        btnClose = New ComHimaButton With {.Name = "btnClose", .ImageName = "ポップアップキャンセル", .Location = New Point(201, 16), .Size = New Size(137, 33), .TabIndex = 1}
        ' pnlBottom begins at y 184, which leaves an 8-pixel gap below ComHimaSubFormW's pnlBase
        ' (38 + 138 = 176).
        pnlBottom = New Panel With {.Name = "pnlBottom", .Location = New Point(4, 184), .Size = New Size(362, 63)}
        ' btnDelete gets no Location here; it is positioned only when ボタン is set to 追加.
        btnDelete = New ComHimaButton With {.Name = "btnDelete", .ImageName = "ポップアップ削除", .Size = New Size(137, 33), .TabIndex = 2, .Visible = False}
        pnlBottom.Controls.Add(btnOK)
        pnlBottom.Controls.Add(btnClose)
        pnlBottom.Controls.Add(btnDelete)
        Me.Controls.Add(pnlBottom)
    End Sub

    Private _ボタン As ボタン種類 = ボタン種類.OK閉じる
    Public Property ボタン As ボタン種類
        Get
            Return _ボタン
        End Get
        Set(value As ボタン種類)
            _ボタン = value
            ' 閉じる hides OK; both other choices show it.
            btnOK.Visible = (value <> ボタン種類.閉じる)
            btnDelete.Visible = (value = ボタン種類.追加)
            ' Only the 追加 case re-lays out the row. With 閉じる, Close stays at x 201 unless ボタン間隔 is
            ' set.
            If btnDelete.Visible Then
                btnDelete.Top = btnClose.Top
                ArrangeButtons(16)
            End If
        End Set
    End Property

    ''' <summary>0 より大きいと、表示時にボタンをこの間隔で pnlBottom の中央に並べ直す。</summary>
    Public Property ボタン間隔 As Integer = 0

    Protected Overrides Sub OnShown(e As EventArgs)
        ' This runs on Shown, so the layout uses the final panel width and whatever button
        ' visibility was set during load.
        If ボタン間隔 > 0 Then ArrangeButtons(ボタン間隔)
        MyBase.OnShown(e)
    End Sub

    ''' <summary>見えているボタンを prmGap の間隔で pnlBottom の中央に並べる。</summary>
    Private Sub ArrangeButtons(ByVal prmGap As Integer)
        Dim btns = {btnOK, btnClose, btnDelete}.Where(Function(b) b.Visible).ToList()
        ' Centres the row using integer division. With OK and Close visible (137 each) and a gap
        ' of 16: x = (362 - 274 - 16) \ 2 = 36, so OK goes to 36 and Close to 189.
        Dim x As Integer = (pnlBottom.Width - btns.Sum(Function(b) b.Width) - prmGap * (btns.Count - 1)) \ 2
        For Each b In btns
            b.Left = x
            x += b.Width + prmGap
        Next
    End Sub

    ''' <summary>OK ボタン。True を返すと画面を閉じる。</summary>
    Protected Overridable Function OnOkButton() As Boolean
        Return True
    End Function

    ''' <summary>閉じるボタン。True を返すと画面を閉じる。</summary>
    Protected Overridable Function OnCloseButton() As Boolean
        Return True
    End Function

    ''' <summary>削除ボタン。True を返すと DialogResult.OK で画面を閉じる。</summary>
    Protected Overridable Function OnDeleteButton() As Boolean
        Return True
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If OnOkButton() Then
            ' DialogResult is set before Close, so ShowDialog returns OK.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If OnDeleteButton() Then
            ' Delete also closes with OK, so the caller cannot tell delete from OK by DialogResult
            ' alone.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        If OnCloseButton() Then
            ' Close returns Cancel from ShowDialog, and only when OnCloseButton allows it.
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' 縦に並べ直す: prmTop (Nothing ならタイトル帯) の下 prmGap1 に prmMiddle、その下 prmGap2 に
    ''' prmBottom を置き、その下 prmGap3 まで画面の高さを合わせる。
    ''' </summary>
    Protected Sub ArrangeControl(ByVal prmTop As Control, ByVal prmGap1 As Integer, ByVal prmMiddle As Control, ByVal prmGap2 As Integer,
                                 ByVal prmBottom As Control, ByVal prmGap3 As Integer)
        ' Example: with prmTop Nothing and the 34-pixel band, gap 4 puts the middle control at 38.
        ' A 138-pixel middle and gap 8 put the bottom control at 184. A 63-pixel bottom and gap 0
        ' give a client height of 247.
        prmMiddle.Top = If(prmTop Is Nothing, pnlTitle.Bottom, prmTop.Bottom) + prmGap1
        prmBottom.Top = prmMiddle.Bottom + prmGap2
        ' Only the height changes; the client width stays as it is.
        Me.ClientSize = New Size(Me.ClientSize.Width, prmBottom.Bottom + prmGap3)
    End Sub

End Class
