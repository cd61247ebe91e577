''' <summary>
''' Labour (man-hour) rate of a shipping line at a branch, in the currency codigoDivisa.
''' </summary>
Public Class PmServicioNavieraBE

#Region "Atributos"
    ''' <summary>
    ''' An Integer like PmSucursalBE.id, so a branch's id can be stored here without conversion.
    ''' </summary>
    Private _idSucursal As Integer
    Private _idNaviera As Integer
    ''' <summary>
    ''' A Double, so the rate is held in binary floating point and a decimal amount such as 0.1 is
    ''' stored only approximately.
    ''' </summary>
    Private _valorServicio As Double
    ''' <summary>
    ''' The currency that valorServicio is expressed in; the number alone does not say which
    ''' currency it is.
    ''' </summary>
    Private _codigoDivisa As String
#End Region

#Region "Constructores"
    ''' <summary>
    ''' Leaves both ids and the rate at 0 and codigoDivisa at Nothing until set.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Stores the four values as given, with no checks.
    ''' </summary>
    Public Sub New(ByVal idSucursal As Integer, ByVal idNaviera As Integer, ByVal valorServicio As Double, ByVal codigoDivisa As String)
        _idSucursal = idSucursal
        _idNaviera = idNaviera
        _valorServicio = valorServicio
        _codigoDivisa = codigoDivisa
    End Sub

#End Region

#Region "Propiedades"
    Public Property idSucursal() As Integer
        Get
            Return _idSucursal
        End Get
        Set(ByVal value As Integer)
            _idSucursal = value
        End Set
    End Property

    Public Property idNaviera() As Integer
        Get
            Return _idNaviera
        End Get
        Set(ByVal value As Integer)
            _idNaviera = value
        End Set
    End Property

    Public Property valorServicio() As Double
        Get
            Return _valorServicio
        End Get
        Set(ByVal value As Double)
            _valorServicio = value
        End Set
    End Property

    Public Property codigoDivisa() As String
        Get
            Return _codigoDivisa
        End Get
        Set(ByVal value As String)
            _codigoDivisa = value
        End Set
    End Property
#End Region

End Class
