' Stand-in for Microsoft.WindowsCE.Forms.InputPanel, the handheld's on-screen keyboard: a component
' that joins the form's container; this machine has a keyboard of its own.
Namespace Microsoft.WindowsCE.Forms

    Public Class InputPanel
        Inherits System.ComponentModel.Component

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

    End Class

End Namespace
