Partial Class F_SyuuanPrint2021
    Inherits ComControl.ComHimaSubFormA

End Class
