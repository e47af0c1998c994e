''' <summary>
''' 授業時間 (分) のコンボ。AddMinute で分数を足し、SelectedValue は選択中の分数 (未選択は -1)。
''' </summary>
Public Class MinitesComboBox
    Inherits SyuuanComboBox

    Private Class MinuteItem
        Public Minute As Decimal
        Public Overrides Function ToString() As String
            Return Minute.ToString("0") & "分"
        End Function
    End Class

    ''' <summary>
    ''' Each call appends one entry, even when the same minute count is already in the list.
    ''' </summary>
    Public Sub AddMinute(ByVal prmMinute As Decimal)
        Me.Items.Add(New MinuteItem With {.Minute = prmMinute})
    End Sub

    ''' <summary>選択中の分数 (未選択は -1)。設定するとその分数を選ぶ (一覧に無ければ選択は変わらない)。</summary>
    Public Shadows Property SelectedValue As Decimal
        Get
            Dim itm As MinuteItem = TryCast(Me.SelectedItem, MinuteItem)
            ' TryCast gives Nothing both when nothing is selected and when the selected entry was
            ' not added through AddMinute.
            Return If(itm Is Nothing, -1D, itm.Minute)
        End Get
        Set(value As Decimal)
            For i As Integer = 0 To Me.Items.Count - 1
                ' CType assumes every entry came from AddMinute. The comparison is exact on
                ' Decimal values, and when a minute count appears twice the first entry wins.
                If CType(Me.Items(i), MinuteItem).Minute = value Then
                    Me.SelectedIndex = i
                    Exit For
                End If
            Next
        End Set
    End Property

End Class
