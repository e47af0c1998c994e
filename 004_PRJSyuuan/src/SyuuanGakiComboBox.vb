' Fills the combo box with SY_GAKI term entries chosen from the first period's Gakisei and the
' teacher's own Gakisei, optionally appends a whole-year entry, then preselects the entry matching
' the global G_Gaki. SelectedGaki reads the selected entry's Gaki and, when set, falls back first
' to G_Gaki and then to the first item. SelectedGakiObject exposes the selected entry itself.
Imports ComTeacher
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal

Public Class SyuuanGakiComboBox
    Inherits PRJ_Syuuan.SyuuanComboBox

    Public Sub Initialize(ByVal TCN As TCN, blnNenkan As Boolean)
        ' Only Gakisei 0 and 1 add term entries; any other value adds none, so only the optional
        ' 年間 entry can appear. Items are appended to whatever the list already holds.
        Select Case TCN.L_TC_PERIOD.LIST(0).Gakisei
            Case 0
                ' When Gakisei is 0, a teacher Gakisei of 2 picks the 後期 entries and any other
                ' value picks 前期.
                If TCN.TC.D_TC_INFO.Gakisei = 2 Then
                    For Each R As ComSys.SY_GAKI In G_SY.L_SY_GAKI.FindList(CS.clsCst.学期制.後期.ToID)
                        Me.Items.Add(R)
                    Next
                Else
                    For Each R As ComSys.SY_GAKI In G_SY.L_SY_GAKI.FindList(CS.clsCst.学期制.前期.ToID)
                        Me.Items.Add(R)
                    Next
                End If
            Case 1
                For Each R As ComSys.SY_GAKI In G_SY.L_SY_GAKI.FindList(CS.clsCst.学期制.通年.ToID)
                    Me.Items.Add(R)
                Next
        End Select
        If blnNenkan = True Then
            ' This entry is built here rather than taken from L_SY_GAKI, so SelectedGaki can
            ' return 9.
            Dim R As New ComSys.SY_GAKI
            R.Gaki = 9
            R.NmGaki = "年　間"
            R.NmGakiOmit2 = "年間"
            Me.Items.Add(R)
        End If
        ' Selects the item whose Gaki matches G_Gaki; when none matches, nothing is selected.
        Dim idx As Integer = -1
        For i As Integer = 0 To Me.Items.Count - 1
            If DirectCast(Me.Items(i), ComSys.SY_GAKI).Gaki = G_Gaki Then
                idx = i
                Exit For
            End If
        Next
        Me.SelectedIndex = idx

    End Sub

    Public Property SelectedGaki As Integer
        Get

            ' Returns 0 when nothing is selected, e.g. after Initialize found no G_Gaki match.
            If Me.SelectedItem Is Nothing Then Return 0
            Dim R As ComSys.SY_GAKI = DirectCast(Me.SelectedItem, ComSys.SY_GAKI)
            Return R.Gaki
        End Get
        Set(value As Integer)
            ' On an empty list the setter leaves SelectedIndex untouched.
            If Me.Items.Count = 0 Then Exit Property

            Dim index As Integer = 0
            For Each R As ComSys.SY_GAKI In Me.Items
                If R.Gaki = value Then
                    Me.SelectedIndex = index
                    Exit Property
                End If
                index += 1
            Next
            ' Second pass: an unmatched value falls back to G_Gaki.
            index = 0
            For Each R As ComSys.SY_GAKI In Me.Items
                If R.Gaki = G_Gaki Then
                    Me.SelectedIndex = index
                    Exit Property
                End If
                index += 1
            Next
            ' Example: value 5, items with Gaki 1 and 2, and G_Gaki 3 match neither pass, so index
            ' 0 is selected.
            Me.SelectedIndex = 0
        End Set
    End Property

    Public ReadOnly Property SelectedGakiObject As ComSys.SY_GAKI
        Get
            ' Yields Nothing when no item is selected.
            Return DirectCast(Me.SelectedItem, ComSys.SY_GAKI)
        End Get
    End Property


End Class
