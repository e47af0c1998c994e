''' <summary>
''' A radio button that, when checked, also checks up to two linked buttons and sets Enabled on up
''' to three controls per button. It also maps its state to an integer property named by 格納場所, found
''' by reflection. LoadFlag stops a linked button from cascading back while it is being set.
''' LoadValue checks the button when the property equals オンの値, and SaveValue writes オンの値 only while
''' checked.
''' </summary>
Public Class SyuuanRadioButton
    Inherits ComControl.ComRadioButton

    ''' <summary>
    ''' Set on a linked button just before its Checked is changed, so its own OnCheckedChanged exits
    ''' at once, then cleared.
    ''' </summary>
    Protected LoadFlag As Boolean = False
    <System.ComponentModel.DefaultValue(GetType(ComControl.ComCheckBox), "Nothing")> _
    Public Property 位置連携 As ComControl.ComCheckBox

    <System.ComponentModel.DefaultValue(GetType(SyuuanRadioButton), "Nothing")> _
    Public Property 値連携１ As SyuuanRadioButton
    <System.ComponentModel.DefaultValue(GetType(SyuuanRadioButton), "Nothing")> _
    Public Property 値連携２ As SyuuanRadioButton

    <System.ComponentModel.DefaultValue(GetType(Control), "Nothing")> _
    Public Property 使用可否連携１ As Control = Nothing
    <System.ComponentModel.DefaultValue(GetType(Control), "Nothing")> _
    Public Property 使用可否連携２ As Control = Nothing
    <System.ComponentModel.DefaultValue(GetType(Control), "Nothing")> _
    Public Property 使用可否連携３ As Control = Nothing

    <System.ComponentModel.DefaultValue(0)> _
    Public Property オンの値 As Integer = 0
    <System.ComponentModel.DefaultValue(0)> _
    Public Property オフの値 As Integer = 0
    <System.ComponentModel.DefaultValue("")> _
    Public Property 格納場所 As String = String.Empty

    Protected Overrides Sub OnCheckedChanged(e As System.EventArgs)
        ' Exiting here also skips MyBase.OnCheckedChanged, so a button changed through linking
        ' raises no CheckedChanged.
        If LoadFlag = True Then Exit Sub
        ' Linking runs only on becoming checked. Because the linked button's handler exits early,
        ' its enable targets are set here directly.
        If Me.Checked = True Then
            If Not 値連携１ Is Nothing Then
                値連携１.LoadFlag = True
                値連携１.Checked = Me.Checked
                If Not 値連携１.使用可否連携１ Is Nothing Then 値連携１.使用可否連携１.Enabled = Me.Checked
                If Not 値連携１.使用可否連携２ Is Nothing Then 値連携１.使用可否連携２.Enabled = Me.Checked
                If Not 値連携１.使用可否連携３ Is Nothing Then 値連携１.使用可否連携３.Enabled = Me.Checked
                値連携１.LoadFlag = False
            End If
            If Not 値連携２ Is Nothing Then
                値連携２.LoadFlag = True
                値連携２.Checked = Me.Checked
                If Not 値連携２.使用可否連携１ Is Nothing Then 値連携２.使用可否連携１.Enabled = Me.Checked
                If Not 値連携２.使用可否連携２ Is Nothing Then 値連携２.使用可否連携２.Enabled = Me.Checked
                If Not 値連携２.使用可否連携３ Is Nothing Then 値連携２.使用可否連携３.Enabled = Me.Checked
                値連携２.LoadFlag = False
            End If
        End If
        ' Runs for both states, so these controls stay enabled only while this button is checked.
        If Not 使用可否連携１ Is Nothing Then 使用可否連携１.Enabled = Me.Checked
        If Not 使用可否連携２ Is Nothing Then 使用可否連携２.Enabled = Me.Checked
        If Not 使用可否連携３ Is Nothing Then 使用可否連携３.Enabled = Me.Checked
        MyBase.OnCheckedChanged(e)
    End Sub


    Public Sub LoadValue(ByVal o As Object)
        If String.IsNullOrEmpty(Me.格納場所) = False Then
            Dim pi As System.Reflection.PropertyInfo = o.GetType().GetProperty(Me.格納場所)
            If pi Is Nothing = False Then
                ' Any value other than オンの値, including オフの値, unchecks. A property name that is not
                ' found leaves the state unchanged.
                Dim intValue As Integer = CType(pi.GetValue(o), Integer)
                If intValue = Me.オンの値 Then
                    Me.Checked = True
                Else
                    Me.Checked = False
                End If
            End If
        End If
    End Sub

    Public Sub SaveValue(ByVal o As Object)
        If String.IsNullOrEmpty(Me.格納場所) = False Then
            Dim pi As System.Reflection.PropertyInfo = o.GetType().GetProperty(Me.格納場所)
            If pi Is Nothing = False Then
                ' An unchecked button writes nothing, and オフの値 is not used here, so the property
                ' keeps its prior value.
                If Me.Checked = True Then
                    pi.SetValue(o, Me.オンの値)
                End If
            End If
        End If
    End Sub
End Class
