''' <summary>
''' 時数の設定 (学級担任の F_TukiJisu の btnSetting から開く。全校のモードではボタンを出さない)。
''' 呼び出し元が使うものだけを持つ: C_TCN・C_CL を受け取り、OK で閉じると呼び出し元が画面を読み直す。
''' </summary>
Public Class F_WeekPlanJisuSettei
    Inherits ComControl.ComHimaSubFormA

    Public Property C_TCN As ComTeacher.TCN
    Public Property C_CL As ComClass.CL

    Public Sub New()
        Me.ClientSize = New Size(370, 250)
        Me.TitleString = "時数の設定"
        Me.Text = Me.TitleString
    End Sub

End Class
