''' <summary>
''' 科目の登録 (専科の先生の学年・組・教科ごとの科目)。画面は F_Kamoku.*Designer.vb の六つに分かれた一つのデザイン。
''' OK で科目を P_CL.L_JD_MSUBJECT に入れる (データベースへの保存は呼び出し元)。
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Kamoku

    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnOk As ComControl.ComHimaButton
    Friend WithEvents btnCancel As ComControl.ComHimaButton
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' The grid does the editing and writes the subjects into P_CL through SaveToClass.
    ''' </summary>
    Friend WithEvents sprKamoku As SenkaKamokuSpread
    Friend WithEvents sprKamoku_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label2 As System.Windows.Forms.Label

    ''' <summary>先生の科目 (OK で L_JD_MSUBJECT を書き換える)</summary>
    Public Property P_CL As ComClass.CL

    Public Sub New()
        InitializeComponent()
        ' 表の下に重なる以前の入力欄 (30 行の科目・学年・教科と集計行) は使わない
        For Each c As Control In pnlBase.Controls.Cast(Of Control).ToList()
            ' Controls are matched by name prefix, so every numbered copy of the old fields is
            ' hidden.
            If c.Name.StartsWith("txtKamoku") OrElse c.Name.StartsWith("cmbNen") OrElse c.Name.StartsWith("cmbKamoku") OrElse c Is pnlSyuKei OrElse c Is lblNen OrElse c Is lblKamoku Then c.Visible = False
        Next
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        ' P_CL is passed to the grid in OnShown, after the caller's With has set it, and before
        ' Initialize reads it.
        sprKamoku.P_CL = P_CL
        sprKamoku.Initialize()
        sprKamoku.Focus()
        sprKamoku.CustomSetActiveCell(1, 3, True)
    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        ' The row moves inside the grid, and focus goes back to it so the keyboard keeps working
        ' there.
        sprKamoku.UpRow()
        sprKamoku.Focus()
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        sprKamoku.DownRow()
        sprKamoku.Focus()
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' The dialog closes as OK only when SaveToClass succeeds. Otherwise it stays open.
        If sprKamoku.SaveToClass() Then
            DialogResult = DialogResult.OK
            Close()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

End Class
