''' <summary>
''' 時数表 (月別・学期別)。枠は JisuuHyoLayout、データは F_SyuuanPrint の時数表テーブル。
''' </summary>
Public Class R_JisuuTukibetu
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Property C_CL As ComClass.CL = Nothing

    Public Sub New()
        JisuuHyoLayout.Build(Me)
    End Sub

End Class
