''' <summary>
''' 予定の貼付: 選んだ曜日の予定を実施に貼り付ける (貼り付けは呼び出し元)。
''' P_DAILYMEMO (1:日ごとのメモ) は呼び出し元が渡す。OK で P_PASTE (0 月曜 ～ 6 日曜) と P_PASTEMEMO (メモも貼り付ける) を返す。
''' </summary>
Public Class F_SyuuanPaste
    Inherits ComControl.ComHimaSubFormA

    Public Property P_DAILYMEMO As Integer
    Public Property P_PASTEMEMO As Boolean
    ''' <summary>
    ''' Stays Nothing unless OK is pressed.
    ''' </summary>
    Public Property P_PASTE As Boolean() = Nothing

    ''' <summary>
    ''' Index 0 is Monday through 6 Sunday, the same order P_PASTE returns.
    ''' </summary>
    Private ReadOnly _Days As New List(Of ComControl.ComCheckBox)
    Private ReadOnly chkMemo As New ComControl.ComCheckBox With {.Name = "chkMemo", .Text = "メモも貼り付ける", .Checked = True, .AutoSize = True,
                                                                  .Location = New Point(19, 82), .Font = New Font("ＭＳ ゴシック", 11.25!)}

    Public Sub New()
        Me.TitleString = "予定の貼付"
        Me.Text = Me.TitleString
        Me.ClientSize = New Size(557, 205)
        Me.pnlBottom.Location = New Point(4, 138)
        Me.pnlBottom.Size = New Size(549, 63)
        Dim grp As New GroupBox With {.Text = "曜日", .Location = New Point(14, 10), .Size = New Size(521, 62)}
        Dim names As String() = {"Getu", "Ka", "Sui", "Moku", "Kin", "Do", "Niti"}
        For i As Integer = 0 To 6
            ' Monday to Friday start checked (i < 5); the label is the i-th character of 月火水木金土日
            ' and boxes sit 73 pixels apart, Sunday at x = 457.
            Dim c As New ComControl.ComCheckBox With {.Name = "chk" & names(i), .Text = "月火水木金土日".Substring(i, 1), .Checked = i < 5, .AutoSize = True,
                                                      .Location = New Point(19 + i * 73, 27), .Font = New Font("ＭＳ ゴシック", 11.25!)}
            _Days.Add(c)
            grp.Controls.Add(c)
        Next
        Dim pnl As New Panel With {.Location = New Point(4, 38), .Size = New Size(549, 99)}
        pnl.Controls.AddRange(New Control() {grp, chkMemo})
        Me.Controls.Add(pnl)
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' Set here rather than in New because the caller sets P_DAILYMEMO after construction.
        chkMemo.Text = If(P_DAILYMEMO = 1, "日のメモも貼り付ける", "週のメモも貼り付ける")
    End Sub

    Protected Overrides Function OnOkButton() As Boolean
        ' Seven flags in checkbox order.
        P_PASTE = _Days.Select(Function(c) c.Checked).ToArray()
        P_PASTEMEMO = chkMemo.Checked
        Return True
    End Function

End Class
