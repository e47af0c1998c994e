' Dialog for editing the ten category names of grade P_Nen. P_TCN and P_Nen must be set before it
' is shown, because the sheet is filled from them on load. On OK, a blank name that still has
' textbook links triggers a confirmation. Declining cancels OK. Accepting unlinks those textbook
' entries. Then the year's categories are replaced.
Imports System.Windows.Forms
Imports ComTeacher
Public Class F_BunruiKomoku

#Region "インスタンス"
    Public Property P_TCN As ComTeacher.TCN
    Public Property P_Nen As Integer
#End Region

    Protected Overrides Sub OnLoad(e As EventArgs)

        MyBase.OnLoad(e)

        sprBunrui.Initialize(P_TCN, P_Nen)

    End Sub

    Protected Overrides Function OnOkButton() As Boolean

        '****************************
        ' カテゴリ名が空なのに、教科書名は入力ありの場合、メッセージを表示
        '****************************
        Dim outFlg As Boolean = False
        For i As Integer = 1 To 10
            Dim name As String = Me.sprBunrui_Sheet1.Cells(i, 1).Text
            If String.IsNullOrEmpty(name) Then
                ' Row index i doubles as the category ID, so a blank row whose ID still has
                ' textbook links would leave those links pointing at an empty category.
                If Me.P_TCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.IsHas(Me.P_Nen, i) Then
                    outFlg = True
                    Exit For
                End If
            End If
        Next

        '****************************
        ' めっせージを表示
        '****************************
        If outFlg Then
            If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID._590) = Windows.Forms.DialogResult.No Then
                Return False
            Else
                '教科書に対応するカテゴリが未入力ならば削除する
                For i As Integer = 1 To 10
                    Dim name As String = Me.sprBunrui_Sheet1.Cells(i, 1).Text
                    If String.IsNullOrEmpty(name) Then
                        Me.P_TCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.Unset(Me.P_Nen, i)
                    End If
                Next
            End If
        End If
        '****************************
        Me.P_TCN.L_TC_BUNRUI_KOMOKU.ClearByNen(Me.P_Nen)

        For i As Integer = 1 To 10
            Dim name As String = Me.sprBunrui_Sheet1.Cells(i, 1).Text
            Dim obj As New TC_BUNRUI_KOMOKU()
            obj.ID = i
            obj.NAME = name
            obj.NEN = Me.P_Nen
            Me.P_TCN.L_TC_BUNRUI_KOMOKU.Add(obj)
        Next

        Return True

    End Function
End Class
