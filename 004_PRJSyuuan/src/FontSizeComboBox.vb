''' <summary>
''' Offers a fixed list of font sizes. It reads and writes the selection as a Single property of any
''' object, found by name through reflection. Each selection change is copied into up to two linked
''' boxes of the same type. Initialize must run before a value is set, since the setter only
''' searches existing items. Linked boxes are synced by index, so they need the same item order,
''' which Initialize gives them.
''' </summary>
Public Class FontSizeComboBox
    Inherits SyuuanComboBox

    ''' <summary>
    ''' A linking box sets this around its own index change, so this box does not pass the change on
    ''' again; this stops echo loops between boxes that are linked to each other.
    ''' </summary>
    Protected LoadFlag As Boolean = False
    <System.ComponentModel.DefaultValue("")>
    Public Property 格納場所 As String = String.Empty

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property SelectedValue As Single
        Get
            ' No selection yields 0, and SaveValue would then write 0 to the target property.
            If SelectedIndex = -1 Then Return 0
            Return Items(SelectedIndex).Size
        End Get
        Set(value As Single)
            ' Matches by exact Single equality; a value not in the list, such as 13, leaves the
            ' selection unchanged.
            For ii As Integer = 0 To Items.Count - 1
                Dim wkItem As FontSizeItem
                wkItem = Items(ii)
                If wkItem.Size = value Then
                    SelectedIndex = ii
                    Exit Property
                End If
            Next ii
        End Set
    End Property

    Public Sub Initialize()
        Items.Clear()
        Items.Add(New FontSizeItem(4.0F))
        Items.Add(New FontSizeItem(4.5F))
        Items.Add(New FontSizeItem(5.0F))
        Items.Add(New FontSizeItem(5.5F))
        Items.Add(New FontSizeItem(6.0F))
        Items.Add(New FontSizeItem(6.5F))
        Items.Add(New FontSizeItem(7.0F))
        Items.Add(New FontSizeItem(7.5F))
        Items.Add(New FontSizeItem(8.0F))
        Items.Add(New FontSizeItem(8.5F))
        Items.Add(New FontSizeItem(9.0F))
        Items.Add(New FontSizeItem(9.5F))
        Items.Add(New FontSizeItem(10.0F))
        Items.Add(New FontSizeItem(10.5F))
        Items.Add(New FontSizeItem(11.0F))
        Items.Add(New FontSizeItem(12.0F))
        Items.Add(New FontSizeItem(14.0F))
    End Sub

    Private _ValueRenkei1 As FontSizeComboBox
    <System.ComponentModel.DefaultValue(GetType(FontSizeComboBox), "Nothing")>
    Public Property 値連携１() As FontSizeComboBox
        Get
            Return _ValueRenkei1
        End Get
        Set(ByVal Value As FontSizeComboBox)
            _ValueRenkei1 = Value
        End Set
    End Property

    Private _ValueRenkei2 As FontSizeComboBox
    <System.ComponentModel.DefaultValue(GetType(FontSizeComboBox), "Nothing")>
    Public Property 値連携２() As FontSizeComboBox
        Get
            Return _ValueRenkei2
        End Get
        Set(ByVal Value As FontSizeComboBox)
            _ValueRenkei2 = Value
        End Set
    End Property

    Public Sub LoadValue(o As Object)
        If Not String.IsNullOrEmpty(格納場所) Then
            Dim pi As System.Reflection.PropertyInfo
            ' 格納場所 names a public property of o; if o's type has no such property, nothing is
            ' loaded.
            pi = o.GetType().GetProperty(格納場所)
            If pi IsNot Nothing Then
                Me.SelectedValue = pi.GetValue(o)
            End If
        End If

    End Sub
    Public Sub SaveValue(o As Object)
        If Not String.IsNullOrEmpty(格納場所) Then
            Dim pi As System.Reflection.PropertyInfo
            pi = o.GetType().GetProperty(格納場所)
            If pi IsNot Nothing Then
                pi.SetValue(o, Me.SelectedValue)
            End If
        End If
    End Sub

    Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
        MyBase.OnSelectedIndexChanged(e)

        If LoadFlag Then Exit Sub

        If Me._ValueRenkei1 IsNot Nothing Then
            ' If the first linked box has no items, the method returns before the second linked
            ' box is considered.
            If _ValueRenkei1.Items.Count = 0 Then Exit Sub
            Me._ValueRenkei1.LoadFlag = True
            ' Example: picking 10.0, which is index 12, sets index 12 in the linked box, and that
            ' box shows 10.0 only if both lists were filled by Initialize.
            Me._ValueRenkei1.SelectedIndex = Me.SelectedIndex
            Me._ValueRenkei1.LoadFlag = False
        End If

        If Me._ValueRenkei2 IsNot Nothing Then
            If _ValueRenkei2.Items.Count = 0 Then Exit Sub
            Me._ValueRenkei2.LoadFlag = True
            Me._ValueRenkei2.SelectedIndex = Me.SelectedIndex
            Me._ValueRenkei2.LoadFlag = False
        End If

    End Sub


    Public Class FontSizeItem
        Public Property Size As Single

        Public Sub New(ByVal prmSize As Single)
            Me.Size = prmSize
        End Sub
        Public Overrides Function ToString() As String
            Return Me.Size.ToString()
        End Function
    End Class
End Class
