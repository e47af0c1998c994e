''' <summary>
''' 時数表 (月度)。枠は JisuuHyoLayout、データは F_SyuuanPrint の時数表テーブル。
''' </summary>
Public Class R_JisuuGetudo
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Property C_CL As ComClass.CL = Nothing

    Public Sub New()
        JisuuHyoLayout.Build(Me)
    End Sub

End Class
