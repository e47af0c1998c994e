' Fills a combo box with timetable-name records from a ComClass.CL holder. The launch mode, the
' global child ID and the teacher category decide which lists are used and how each item's Header
' flag is set. SelectDefault then picks an entry by date. Initialize should run before
' SelectDefault, since selection only searches existing items. Items are matched by SyuuanType and
' RenNo, not by reference.
Imports ComShare.CS

Public Class JikanwariComboBox
    Inherits SyuuanComboBox
    Public Sub New()
        MyBase.New()
    End Sub

    Public Property 起動モード As F_WeekPlan.Enum起動モード


    Public Property SelectedValue As ComClass.JD_JIKANWARI_NAME
        Get
            If SelectedIndex = -1 Then Return Nothing
            Return CType(Items(Me.SelectedIndex), ComClass.JD_JIKANWARI_NAME)
        End Get
        Set(value As ComClass.JD_JIKANWARI_NAME)
            For ii As Integer = 0 To Items.Count - 1
                Dim wkItem As ComClass.JD_JIKANWARI_NAME
                wkItem = Items(ii)
                ' A value with no match leaves the current selection as it is.
                If wkItem.SyuuanType = value.SyuuanType AndAlso wkItem.RenNo = value.RenNo Then
                    SelectedIndex = ii
                    Exit Property
                End If
            Next ii
        End Set
    End Property

    Public Sub Initialize(C_CL As ComClass.CL, intNen As Integer, blnZenkoOrClass As Boolean, blnDefault As Boolean)
        Me.Items.Clear()
        If blnDefault Then
            ' Optional placeholder at index 0, with RenNo -1 and the 教科 type.
            Dim wkItem As New ComClass.JD_JIKANWARI_NAME
            wkItem.RenNo = -1
            wkItem.SyuuanType = ComClass.LIST_JD_JIKANWARI_NAME.Enum週案種別.教科
            Me.Items.Add(wkItem)
        End If

        For Each wkItem As ComClass.JD_JIKANWARI_NAME In C_CL.L_JD_JIKANWARI_NAME
            ' In the two all-school modes, a grade above 0 keeps only entries of that grade; 0 or
            ' less keeps every grade.
            If intNen > 0 AndAlso (起動モード = F_WeekPlan.Enum起動モード.全校 OrElse 起動モード = F_WeekPlan.Enum起動モード.全校メニューから) Then
                If wkItem.Nen <> intNen Then Continue For
            End If
            If (起動モード = F_WeekPlan.Enum起動モード.全校 OrElse 起動モード = F_WeekPlan.Enum起動モード.全校メニューから) Then
                ' Header is written onto the objects held in C_CL, so the value stays on them
                ' after this call.
                wkItem.Header = False
            Else
                If String.IsNullOrEmpty(ComShare.GL.G_JidoId) Then
                    If ComShare.GL.G_TeacherKbn.ToString() = ComShare.CS.clsCst.先生区分.学級担任.ToID() Then
                        wkItem.Header = False
                    Else
                        wkItem.Header = False
                    End If
                Else
                    ' With a child ID set, each entry gets that child's name, and its Header
                    ' follows blnZenkoOrClass.
                    Dim wkData As ComClass.JD_BASE = C_CL.L_JD_BASE.FindData(ComShare.GL.G_JidoId)
                    wkItem.Header = blnZenkoOrClass
                    wkItem.JidoNm = wkData.Name
                End If
            End If
            Me.Items.Add(wkItem)
        Next
        If String.IsNullOrEmpty(ComShare.GL.G_JidoId) Then
            If blnZenkoOrClass AndAlso
            起動モード <> F_WeekPlan.Enum起動モード.全校 AndAlso
            起動モード <> F_WeekPlan.Enum起動モード.全校メニューから AndAlso
            ComShare.GL.G_TeacherKbn.ToString() <> ComShare.CS.clsCst.先生区分.事務.ToID() Then
                For Each wkItem As ComClass.JD_JIKANWARI_NAME In C_CL.Z_JD_JIKANWARI_NAME
                    If wkItem.Nen <> ComShare.GL.G_Nen Then Continue For
                    ' This check does not depend on the entry, so for the user's grade either
                    ' every matching entry is appended or none is.
                    If C_CL.Z_JD_SYUUAN_OPEN.IsOpened(ComShare.GL.G_Nen) = False Then Continue For
                    wkItem.Header = True 'ヘッダー（選択不可）とする
                    Me.Items.Add(wkItem)
                Next
            End If
        Else
            If blnZenkoOrClass Then
                ' With a child ID set, every C_ entry is appended after the L_ entries.
                For Each wkItem As ComClass.JD_JIKANWARI_NAME In C_CL.C_JD_JIKANWARI_NAME
                    wkItem.Header = True 'ヘッダー（選択不可）とする
                    Me.Items.Add(wkItem)
                Next
            End If
        End If
        Me.Tag = Nothing
    End Sub

    Public Sub SelectDefault(C_CL As ComClass.CL, intNen As Integer)
        Dim wkJIKANWARI_NAME As ComClass.JD_JIKANWARI_NAME
        If 起動モード = F_WeekPlan.Enum起動モード.全校 OrElse 起動モード = F_WeekPlan.Enum起動モード.全校メニューから Then
            ' The all-school modes look up the entry for the given grade at the current time.
            ' Other modes pass 0 as the grade, and fall back to the user's grade in the Z_ list
            ' when the L_ list is empty.
            wkJIKANWARI_NAME = C_CL.L_JD_JIKANWARI_NAME.FindData(intNen, Now)
        Else
            If C_CL.L_JD_JIKANWARI_NAME.Count = 0 Then
                wkJIKANWARI_NAME = C_CL.Z_JD_JIKANWARI_NAME.FindData(ComShare.GL.G_Nen, Now)
            Else
                wkJIKANWARI_NAME = C_CL.L_JD_JIKANWARI_NAME.FindData(0, Now)
            End If

        End If
        ' If no entry is found, the current selection is kept.
        If wkJIKANWARI_NAME IsNot Nothing Then
            Me.SelectedValue = wkJIKANWARI_NAME
        End If
    End Sub

End Class
