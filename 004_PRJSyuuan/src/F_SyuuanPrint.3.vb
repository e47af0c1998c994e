' Part of a modal print form: the caller sets the launch mode and calls this ShowDialog overload,
' which stores the output file name before showing the form; loading then runs subInit.
Option Strict Off
Option Explicit On

Imports ComTeacher
Imports ComClass
Partial Public Class F_SyuuanPrint
    Inherits ComControl.ComHimaSubForm

    Public WriteOnly Property SyuuanMode As F_Syuuan.起動モード
        Set(value As F_Syuuan.起動モード)
            _SyuuanMode = value
        End Set
    End Property

    Private Sub F_SyuuanPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The flag stays True only while subInit runs, and Finally clears it even when subInit
            ' throws.
            _LoadFlg = True
            subInit()
        Catch ex As Exception
            Throw ex
        Finally
            _LoadFlg = False
        End Try
    End Sub

    Public Overloads Function ShowDialog(outPutFileName As String) As DialogResult
        Try
            ' Stored before the base ShowDialog call, which raises Load, so the value is already
            ' set when subInit runs.
            _outPutFileName = outPutFileName
            txtTannin.Focus()

        Catch ex As Exception
            Throw ex
        End Try
        Return MyBase.ShowDialog()
    End Function

End Class
