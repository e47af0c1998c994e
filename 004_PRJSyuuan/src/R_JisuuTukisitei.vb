' Adds 31 hidden, right-aligned, vertically centred text boxes named txtKamoku_1 to txtKamoku_31
' to GroupHeader1, each given the same height as txtKamoku_dummy.
Partial Public Class R_JisuuTukisitei
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents txtKamoku_dummy As GrapeCity.ActiveReports.SectionReportModel.TextBox

    Private Sub xxx()

        '科目フィールドの初期処理 
        For i As Integer = 1 To 31

            Dim txt As New GrapeCity.ActiveReports.SectionReportModel.TextBox
            txt.Name = "txtKamoku_" & i.ToString
            ' GroupHeader1 and txtKamoku_dummy must already exist when this runs.
            Me.GroupHeader1.Controls.Add(txt)
            txt.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Right
            txt.VerticalAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Middle
            txt.Visible = False
            ' Only the height is taken from the dummy box; position and width are not set here.
            txt.Height = Me.txtKamoku_dummy.Height

        Next

    End Sub
End Class
