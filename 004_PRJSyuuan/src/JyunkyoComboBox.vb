''' <summary>
''' Builds a two- or three-item list of SY_SYUUAN_JUNKYO entries and selects the one whose JunkyoCd
''' equals the given code.
''' </summary>
Public Class JyunkyoComboBox
    Inherits SyuuanComboBox
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub Initialize(L_FX_KYOKASHO_TANGEN As ComTangen.LIST_FX_KYOKASHO_TANGEN, _
                          prmSubjectCd As Integer, _
                          prmJunkyoCd As String)
        Me.Items.Clear()
        ' The 混在 entry is added only when the incoming code is already XX.
        If prmJunkyoCd = "XX" Then
            Dim wkSY_SYUUAN_JUNKYO As New ComSys.SY_SYUUAN_JUNKYO
            wkSY_SYUUAN_JUNKYO.JunkyoCd = "XX"
            wkSY_SYUUAN_JUNKYO.JunkyoNm = "混在"
            Me.Items.Add(wkSY_SYUUAN_JUNKYO)
        End If

        Dim wkSY_SYUUAN_JUNKYO1 As New ComSys.SY_SYUUAN_JUNKYO
        wkSY_SYUUAN_JUNKYO1.JunkyoCd = String.Empty
        wkSY_SYUUAN_JUNKYO1.JunkyoNm = "--------"
        Me.Items.Add(wkSY_SYUUAN_JUNKYO1)

        For ii As Integer = 0 To Me.Items.Count - 1
            Dim wkSY_SYUUAN_JUNKYO As ComSys.SY_SYUUAN_JUNKYO
            wkSY_SYUUAN_JUNKYO = CType(Me.Items(ii), ComSys.SY_SYUUAN_JUNKYO)
            ' VB string comparison treats Nothing as empty, so a Nothing code selects the dashed
            ' placeholder; any other code leaves nothing selected after Clear.
            If wkSY_SYUUAN_JUNKYO.JunkyoCd = prmJunkyoCd Then
                Me.SelectedIndex = ii
            End If
        Next

    End Sub

End Class
