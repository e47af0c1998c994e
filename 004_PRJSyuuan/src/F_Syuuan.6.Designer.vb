Partial Class F_Syuuan
    Inherits PRJ_Syuuan.F_SyuuanMain

End Class
