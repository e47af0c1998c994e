''' <summary>
''' Dialog form whose access button closes it and reports OK to its caller.
''' </summary>
Public Class F_ToiawaseSub

    Private Sub btnAccess_Click(sender As Object, e As EventArgs) Handles btnAccess.Click
        ' Set before closing so that a ShowDialog caller receives OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
