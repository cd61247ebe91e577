''' <summary>
''' Pairs an error code with its description in two public fields.
''' </summary>
Public Class ExceptionContainer
    Public codigo As String
    Public descripcion As String

    Public Sub New(ByVal _codigo As String, ByVal _descripcion As String)
        Me.codigo = _codigo
        Me.descripcion = _descripcion
    End Sub

End Class
