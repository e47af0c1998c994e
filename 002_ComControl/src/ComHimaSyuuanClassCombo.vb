''' <summary>
''' Fills a combo box with ClassComboItem rows built from the TC_CLASS list that FindList returns
''' for the global G_TeacherKbn, G_ClassKbn and G_Nen. In the overload that takes a database, when
''' the first TC_PERIOD has JidoSyuuan = 1, each class row is followed by one row per JD_BASE of
''' that class. Selection is kept in step with clsGlobal: Initialize preselects the class row whose
''' ClassId equals G_ClassId, and the SelectedClass and SelectedJido setters select the first
''' matching row and write the value back to G_ClassId or G_JidoId.
''' </summary>
Public Class ComHimaSyuuanClassCombo
    Inherits ComHimaCombobox

    Public Sub New()
        BorderWidth = 2
        DisplayItems = 8
    End Sub

    ''' <summary>
    ''' Pairs a class with an optional JD_BASE; P_JIDO being Nothing marks a class-only row, and
    ''' both selection properties use that to tell the two row kinds apart.
    ''' </summary>
    Public Class ClassComboItem
        Property P_CLASS As ComTeacher.TC_CLASS = Nothing
        Property P_JIDO As ComClass.JD_BASE = Nothing

        Public Sub New(ByVal prmCLASS As ComTeacher.TC_CLASS, ByVal prmJIDO As ComClass.JD_BASE)
            P_CLASS = prmCLASS
            P_JIDO = prmJIDO
        End Sub

        ''' <summary>
        ''' The combo shows this text, so a jido row shows only its Name and a class row shows
        ''' whatever TC_CLASS.ToString returns.
        ''' </summary>
        Public Overrides Function ToString() As String
            If P_JIDO IsNot Nothing Then
                Return P_JIDO.Name
            Else
                Return P_CLASS.ToString
            End If
        End Function

    End Class

    Public Property SelectedClass As String
        Get
            If Me.SelectedIndex < 0 Then
                Return String.Empty
            End If
            ' Items added as anything other than ClassComboItem would make this CType throw
            ' InvalidCastException.
            Dim w_Item As ClassComboItem = CType(Me.Items(Me.SelectedIndex), ClassComboItem)
            If w_Item Is Nothing Then
                Return String.Empty
            End If
            ' A jido row also carries its class in P_CLASS, so selecting a jido row still yields
            ' the ClassId of the class it belongs to.
            Return w_Item.P_CLASS.ClassId
        End Get
        Set(value As String)
            For i As Integer = 0 To Items.Count - 1
                Dim w_Item As ClassComboItem = CType(Me.Items(i), ClassComboItem)
                ' Jido rows share their class's ClassId, so requiring P_JIDO Is Nothing picks the
                ' class row itself; if nothing matches, the selection and G_ClassId stay
                ' unchanged.
                If w_Item.P_CLASS.ClassId = value AndAlso w_Item.P_JIDO Is Nothing Then
                    SelectedIndex = i
                    ComShare.GL.clsGlobal.G_ClassId = value
                    Exit For
                End If
            Next

        End Set
    End Property

    Public Property SelectedJido As String
        Get
            If Me.SelectedIndex < 0 Then
                Return String.Empty
            End If
            Dim w_Item As ClassComboItem = CType(Me.Items(Me.SelectedIndex), ClassComboItem)
            If w_Item Is Nothing OrElse w_Item.P_JIDO Is Nothing Then
                Return String.Empty
            End If
            Return w_Item.P_JIDO.JidoId
        End Get
        Set(value As String)
            For i As Integer = 0 To Items.Count - 1
                Dim w_Item As ClassComboItem = CType(Me.Items(i), ClassComboItem)
                ' Class rows are skipped because their P_JIDO is Nothing; for items [class A, A +
                ' jido 1, A + jido 2], setting jido 2's JidoId selects index 2.
                If w_Item.P_JIDO IsNot Nothing AndAlso w_Item.P_JIDO.JidoId = value Then
                    SelectedIndex = i
                    ComShare.GL.clsGlobal.G_JidoId = value
                    Exit For
                End If
            Next

        End Set
    End Property


    ''' <summary>
    ''' Rebuilds every row from scratch; the database and teacher are passed on to LIST_JD_BASE to
    ''' get each class's JD_BASE list.
    ''' </summary>
    Public Sub Initialize(ByVal prmTC As ComTeacher.TC, ByVal prmDB As ComLib.DB.clsDB)
        Dim w_CmbSelectedItem As ClassComboItem = Nothing      'コンボで選択されているデフォルト
        Me.Items.Clear()

        Dim w_list As List(Of ComTeacher.TC_CLASS)
        w_list = prmTC.L_TC_CLASS.FindList(ComShare.GL.clsGlobal.G_TeacherKbn, ComShare.GL.clsGlobal.G_ClassKbn, ComShare.GL.clsGlobal.G_Nen)
        'リストボックス作成(学級)
        For Each w_TC_CLASS As ComTeacher.TC_CLASS In w_list

            Dim w_ClassComboItem As ClassComboItem = New ClassComboItem(w_TC_CLASS, Nothing)
            Me.Items.Add(w_ClassComboItem)
            ' If several classes have a ClassId equal to G_ClassId, the last one found becomes the
            ' default; only class rows are ever chosen as the default.
            If ComShare.GL.clsGlobal.G_ClassId = w_TC_CLASS.ClassId Then
                w_CmbSelectedItem = w_ClassComboItem
            End If

            '児童週案の時は児童の一覧を表示する
            If prmTC.L_TC_PERIOD.LIST.Count > 0 AndAlso prmTC.L_TC_PERIOD.LIST(0).JidoSyuuan = 1 Then
                Dim l_List As ComClass.LIST_JD_BASE = New ComClass.LIST_JD_BASE(prmDB, prmTC, w_TC_CLASS.ClassId, True)
                For Each w_Jido As ComClass.JD_BASE In l_List.LIST
                    Me.Items.Add(New ClassComboItem(w_TC_CLASS, w_Jido))
                Next
            End If
        Next


        'リストボックスに値を設定(授業)
        If Me.Items.Count > 0 Then
            ' With no match the first row is chosen, and an empty list gets -1 so both getters
            ' return String.Empty.
            If w_CmbSelectedItem IsNot Nothing Then
                Me.SelectedItem = w_CmbSelectedItem
            Else
                Me.SelectedIndex = 0
            End If
        Else
            Me.SelectedIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' 学級コンボの初期化(画面の初期化に合わせて使用)
    ''' </summary>
    ''' <param name="prmTC"></param>
    Public Sub Initialize(ByVal prmTC As ComTeacher.TC)
        ' Same as the database overload but never adds jido rows, so after this call SelectedJido
        ' returns String.Empty.
        Dim w_CmbSelectedItem As ClassComboItem = Nothing      'コンボで選択されているデフォルト
        Me.Items.Clear()

        Dim w_list As List(Of ComTeacher.TC_CLASS)
        w_list = prmTC.L_TC_CLASS.FindList(ComShare.GL.clsGlobal.G_TeacherKbn, ComShare.GL.clsGlobal.G_ClassKbn, ComShare.GL.clsGlobal.G_Nen)
        'リストボックス作成(学級)
        For Each w_TC_CLASS As ComTeacher.TC_CLASS In w_list

            Dim w_ClassComboItem As ClassComboItem = New ClassComboItem(w_TC_CLASS, Nothing)
            Me.Items.Add(w_ClassComboItem)
            If ComShare.GL.clsGlobal.G_ClassId = w_TC_CLASS.ClassId Then
                w_CmbSelectedItem = w_ClassComboItem
            End If

        Next


        'リストボックスに値を設定(授業)
        If Me.Items.Count > 0 Then
            If w_CmbSelectedItem IsNot Nothing Then
                Me.SelectedItem = w_CmbSelectedItem
            Else
                Me.SelectedIndex = 0
            End If
        Else
            Me.SelectedIndex = -1
        End If

    End Sub


End Class
