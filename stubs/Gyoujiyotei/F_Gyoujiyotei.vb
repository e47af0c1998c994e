' Stand-in for the school events form (行事予定表) of PRJ_Gyoujiyotei, another program of the suite
' that is not here. It lists the signed-in teacher's events (M_YOTEI through ComTeacher.LIST_TC_YOTEI)
' for the days P_FROM to P_TO, lets them be edited, and OK writes them to the school's data file (G_DB).
Namespace PRJ_Gyoujiyotei

    Public Class F_Gyoujiyotei
        Inherits Form

        ''' <summary>The first and last day shown.</summary>
        Public Property P_FROM As Date
        Public Property P_TO As Date

        Private ReadOnly grdYotei As New DataGridView With {.Name = "grdYotei", .Dock = DockStyle.Fill, .AllowUserToAddRows = False, .RowHeadersVisible = False,
                                                            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
        Private ReadOnly btnOK As New Button With {.Name = "btnOK", .Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Right}
        Private ReadOnly btnCancel As New Button With {.Name = "btnCancel", .Text = "キャンセル", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Right}

        Public Sub New()
            Me.Text = "行事予定表"
            Me.ClientSize = New Size(520, 330)
            Me.StartPosition = FormStartPosition.CenterParent
            grdYotei.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "colDate", .HeaderText = "日付", .ReadOnly = True, .FillWeight = 30})
            grdYotei.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "colYotei", .HeaderText = "行事", .FillWeight = 100})
            grdYotei.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "colKyujitsu", .HeaderText = "休日", .FillWeight = 15})
            Dim pnl As New Panel With {.Dock = DockStyle.Bottom, .Height = 36, .Padding = New Padding(4)}
            pnl.Controls.AddRange(New Control() {btnOK, btnCancel})
            Me.Controls.AddRange(New Control() {grdYotei, pnl})
            Me.AcceptButton = btnOK
            Me.CancelButton = btnCancel
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            Dim list As ComTeacher.LIST_TC_YOTEI = Load()
            Dim d As Date = P_FROM
            While d <= P_TO
                Dim y As ComTeacher.TC_YOTEI = list.FindData(d.ToString("yyyyMMdd"))
                grdYotei.Rows.Add(d.ToString("M/d (ddd)", New Globalization.CultureInfo("ja-JP")), y.Yotei, y.KyujitsuFlg = 1)
                grdYotei.Rows(grdYotei.Rows.Count - 1).Tag = d.ToString("yyyyMMdd")
                d = d.AddDays(1)
            End While
        End Sub

        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            If Me.DialogResult <> DialogResult.OK Then Return
            grdYotei.EndEdit()
            Dim db As ComLib.DB.clsDB = ComDB.DBGlobal.G_DB
            Dim connected As Boolean = db.IsConnected()
            db.Connect()
            Try
                Dim list As New ComTeacher.LIST_TC_YOTEI(db, ComShare.GL.G_TeacherId)
                For Each r As DataGridViewRow In grdYotei.Rows
                    Dim y As ComTeacher.TC_YOTEI = list.FindData(CStr(r.Tag))
                    y.TeacherId = ComShare.GL.G_TeacherId
                    y.ClassId = ComShare.GL.G_ClassId
                    y.Nendo = ComShare.GL.G_Nendo
                    y.datDate = CStr(r.Tag)
                    y.Yotei = CStr(If(r.Cells(1).Value, ""))
                    y.KyujitsuFlg = If(CBool(If(r.Cells(2).Value, False)), 1, 0)
                    y.ModFlg = 1
                    list.SetData(y)
                Next
                list.updateM_YOTEI()
            Finally
                If Not connected Then db.DisConnect(True)
            End Try
        End Sub

        Private Function Load() As ComTeacher.LIST_TC_YOTEI
            Dim db As ComLib.DB.clsDB = ComDB.DBGlobal.G_DB
            Dim connected As Boolean = db.IsConnected()
            db.Connect()
            Try
                Return New ComTeacher.LIST_TC_YOTEI(db, ComShare.GL.G_TeacherId)
            Finally
                If Not connected Then db.DisConnect(True)
            End Try
        End Function

    End Class

End Namespace
