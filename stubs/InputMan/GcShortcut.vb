' Stand-in for GrapeCity InputMan's GcShortcut (GrapeCity.Win.Editors): the shortcut-key component
' that the designers drop on a form. It holds no shortcuts; it only joins the form's container.
Namespace GrapeCity.Win.Editors

    Public Class GcShortcut
        Inherits System.ComponentModel.Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

    End Class

End Namespace
