''' <summary>
''' Printer set up on the device: driver and port type name the printing path, puerto is used by
''' serial printers only, PageWidth is the line width in characters and predeterminada is "Y" for
''' the default printer ("N" otherwise).
''' </summary>
Public Class PmImpresoraBE

#Region "Atributos"
    Private _nombre As String
    Private _driver As String
    Private _tipoPuerto As String
    Private _puerto As String
    Private _PageWidth As Integer
    Private _predeterminada As String
#End Region

#Region "Constructores"
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Takes the PM_IMPRESORAS columns as read. A NULL PUERTO becomes Nothing.
    ''' </summary>
    Public Sub New(ByVal nombre As String, ByVal driver As String, ByVal tipoPuerto As String, ByVal puerto As Object, ByVal PageWidth As Integer, ByVal predeterminada As String)
        _nombre = nombre
        _driver = driver
        _tipoPuerto = tipoPuerto
        If Not IsDBNull(puerto) Then _puerto = puerto
        _PageWidth = PageWidth
        _predeterminada = predeterminada
    End Sub

#End Region

#Region "Propiedades"
    Public Property nombre() As String
        Get
            Return _nombre
        End Get
        Set(ByVal value As String)
            _nombre = value
        End Set
    End Property

    Public Property driver() As String
        Get
            Return _driver
        End Get
        Set(ByVal value As String)
            _driver = value
        End Set
    End Property

    Public Property tipoPuerto() As String
        Get
            Return _tipoPuerto
        End Get
        Set(ByVal value As String)
            _tipoPuerto = value
        End Set
    End Property

    Public Property puerto() As String
        Get
            Return _puerto
        End Get
        Set(ByVal value As String)
            _puerto = value
        End Set
    End Property

    Public Property PageWidth() As Integer
        Get
            Return _PageWidth
        End Get
        Set(ByVal value As Integer)
            _PageWidth = value
        End Set
    End Property

    Public Property predeterminada() As String
        Get
            Return _predeterminada
        End Get
        Set(ByVal value As String)
            _predeterminada = value
        End Set
    End Property
#End Region

End Class
