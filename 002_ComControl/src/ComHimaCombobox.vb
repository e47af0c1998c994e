''' <summary>
''' 一覧から選ぶコンボ。DisplayItems はドロップダウンに並べる行数。
''' </summary>
Public Class ComHimaCombobox
    Inherits ComboBox

    Public Sub New()
        Me.DropDownStyle = ComboBoxStyle.DropDownList
        ' 画面設計で BackColor に Transparent を設定するものがある
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Public Property BorderWidth As Integer = 1
    Public Property BorderColor As Color = Color.Gray
    Public Property Radius As Integer = 0

    Public Property DisplayItems As Integer
        Get
            Return Me.MaxDropDownItems
        End Get
        Set(value As Integer)
            Me.MaxDropDownItems = value
        End Set
    End Property

End Class

''' <summary>
''' 学年のコンボ。AddNen で学年を足し、SelectedValue は選択中の学年。
''' </summary>
Public Class ComHimaNenCombo
    Inherits ComHimaCombobox

    Private Class NenItem
        Public Nen As Integer
        Public Overrides Function ToString() As String
            Return Nen.ToString() & "年"
        End Function
    End Class

    Public Sub AddNen(ByVal prmNen As Integer)
        Me.Items.Add(New NenItem With {.Nen = prmNen})
    End Sub

    ''' <summary>選択中の学年 (未選択は Nothing)。設定するとその学年を選ぶ。</summary>
    Public Shadows Property SelectedValue As Object
        Get
            Dim itm As NenItem = TryCast(Me.SelectedItem, NenItem)
            Return If(itm Is Nothing, Nothing, CObj(itm.Nen))
        End Get
        Set(value As Object)
            For i As Integer = 0 To Me.Items.Count - 1
                If CType(Me.Items(i), NenItem).Nen = CInt(value) Then
                    Me.SelectedIndex = i
                    Exit For
                End If
            Next
        End Set
    End Property

End Class

''' <summary>
''' 児童のコンボ (項目は ComClass.JD_BASE)。
''' </summary>
Public Class ComHimaJidoCombo
    Inherits ComHimaCombobox
End Class
