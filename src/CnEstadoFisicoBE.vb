''' <summary>
''' Pairs an integer id with a name. serializeDTO copies both into a DTO from the WRTaller web
''' reference (not WRInspeccion like the other entities here), and the id goes into the field
''' idEstadoFisico.
''' </summary>
Public Class CnEstadoFisicoBE

    Private _id As Integer
    Private _nombre As String

    Public Sub New()

    End Sub
    Public Sub New(ByVal id As Integer, ByVal nombre As String)
        _id = id
        _nombre = nombre
    End Sub

    Public Property id As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property

    Public Property nombre As String
        Get
            Return _nombre
        End Get
        Set(ByVal value As String)
            _nombre = value
        End Set
    End Property


    ''' <summary>
    ''' The result is typed Object, so the caller casts it to the WRTaller DTO type.
    ''' </summary>
    Public Function serializeDTO() As Object

        Dim aux As New WRTaller.com_brivivia_econtainer_model_dto_CnEstadoFisicoDTO

        aux.idEstadoFisico = _id
        aux.nombre = _nombre

        Return aux

    End Function

End Class
