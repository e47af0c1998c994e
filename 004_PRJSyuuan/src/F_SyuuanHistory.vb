''' <summary>
''' 前週の参照: 週案の作成の横に、前の週の週案を読むだけで出す窓 (週案の作成の欄 F_SyuuanHistory が持つ)。
''' </summary>
Public Class F_SyuuanHistory
    Inherits Form
End Class
