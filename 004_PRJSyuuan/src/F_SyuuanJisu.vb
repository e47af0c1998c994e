''' <summary>
''' 時数の表示: 週案の作成の横に、科目ごとの時数を出す窓 (週案の作成の欄 F_SyuuanJisu が持ち、ChgF_SyuuanJisu で描き直す)。
''' </summary>
Public Class F_SyuuanJisu
    Inherits Form
End Class
