Partial Class F_Syuuan
    Inherits PRJ_Syuuan.F_SyuuanMain

    ''' <summary>
    ''' 画面設計の続き: 週案の枠 (PnlSyuuan) の曜日 (幅 144: 月 0 … 日 864) × 行 (行事 -1 高さ 35、朝 33 高さ 63、
    ''' 1-7 校時 95 から 84 おき 高さ 85、メモ 683) の欄とコンボ、曜日の見出し (PnlDate の Pnl{曜日} と lbl{曜日}DB、chk{曜日}、lbl{曜日})。
    ''' 一つのコマは上に科目のコンボ三つ、その下に文の欄。
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim days As String() = {"Getu", "Ka", "Sui", "Moku", "Kin", "Do", "Niti"}
        Dim tab As Integer = 0
        Dim place = Sub(name As String, x As Integer, y As Integer, w As Integer, h As Integer)
                        Dim c As Control = DirectCast(Me.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Me), Control)
                        c.Name = name
                        c.Location = New System.Drawing.Point(x, y)
                        c.Size = New System.Drawing.Size(w, h)
                        c.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
                        c.TabIndex = tab
                        tab += 1
                        If TypeOf c Is ComControl.ComEdit Then
                            With DirectCast(c, ComControl.ComEdit)
                                .Multiline = True
                                .ShowContextMenu = False
                                .ImeMode = System.Windows.Forms.ImeMode.On
                                .ActiveBackColor = System.Drawing.Color.FromArgb(255, 255, 128)
                            End With
                        Else
                            DirectCast(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
                        End If
                        If Not Me.PnlSyuuan.Controls.Contains(c) Then Me.PnlSyuuan.Controls.Add(c)
                    End Sub
        For d As Integer = 0 To 6
            Dim x As Integer = d * 144
            place("txt" & days(d) & "E", x, -1, 145, 35)
            For t As Integer = 0 To 7
                Dim row As String = days(d) & If(t = 0, "M", "T" & t)
                Dim y As Integer = If(t = 0, 33, 95 + (t - 1) * 84)
                For k As Integer = 1 To 3
                    place("cmb" & row & "_" & k, x + (k - 1) * 48, y, 49, 20)
                Next
                place("txt" & row, x, y + 20, 145, If(t = 0, 43, 65))
            Next
        Next
        place("txtMemo", 0, 683, 1009, 85)
        '
        'lblWLine
        '
        Me.lblWLine.BackColor = System.Drawing.Color.Black
        Me.lblWLine.Location = New System.Drawing.Point(0, 768)
        Me.lblWLine.Name = "lblWLine"
        Me.lblWLine.Size = New System.Drawing.Size(1009, 1)
        '
        'lblOther
        '
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Visible = False
        '
        'PnlSyuuan
        '
        Me.PnlSyuuan.Location = New System.Drawing.Point(0, 0)
        Me.PnlSyuuan.Name = "PnlSyuuan"
        Me.PnlSyuuan.Size = New System.Drawing.Size(1009, 769)
        '
        'PnlDate
        '
        Me.PnlDate.AutoScroll = True
        Me.PnlDate.BackColor = System.Drawing.Color.Transparent
        Me.PnlDate.Controls.AddRange(New Control() {Me.pnlGetu, Me.PnlKa, Me.PnlSui, Me.PnlMoku, Me.PnlKin, Me.PnlDo, Me.PnlNiti})
        Me.PnlDate.Location = New System.Drawing.Point(54, -1)
        Me.PnlDate.Name = "PnlDate"
        Me.PnlDate.Size = New System.Drawing.Size(817, 44)
        Dim pnls As Panel() = {Me.PnlMoku, Me.PnlKin, Me.PnlDo, Me.PnlNiti}
        For i As Integer = 0 To 3
            Dim p As Panel = pnls(i)
            Dim stem As String = days(3 + i)
            p.Name = "Pnl" & stem
            p.BackColor = System.Drawing.Color.Lavender
            p.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            p.Location = New System.Drawing.Point((3 + i) * 144, 1)
            p.Size = New System.Drawing.Size(145, 25)
            Dim db As Label = DirectCast(Me.GetType().GetProperty("lbl" & stem & "DB", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Me), Label)
            Dim chk As CheckBox = DirectCast(Me.GetType().GetProperty("chk" & stem, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Me), CheckBox)
            Dim lbl As Label = DirectCast(Me.GetType().GetProperty("lbl" & stem, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Me), Label)
            db.Name = "lbl" & stem & "DB"
            db.AutoSize = True
            db.Location = New System.Drawing.Point(3, 5)
            db.Visible = False
            chk.Name = "chk" & stem
            chk.AutoSize = True
            chk.Location = New System.Drawing.Point(123, 6)
            lbl.Name = "lbl" & stem
            lbl.BackColor = System.Drawing.Color.Transparent
            lbl.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
            lbl.Location = New System.Drawing.Point(3, 0)
            lbl.Size = New System.Drawing.Size(137, 24)
            lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            p.Controls.AddRange(New Control() {db, chk, lbl})
        Next
    End Sub

End Class
