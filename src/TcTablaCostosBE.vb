''' <summary>
''' Holds one cost-table row: element, damage and repair codes, a container size, the dimInferior
''' and dimSuperior bounds, the tiempoHoraHombre and valorMaterial amounts, a currency code and
''' formula strings. Instances compare by ocurrencia through IComparable, so sorting a List of them
''' puts them in ascending ocurrencia order. The full constructor converts a numeric currency id
''' into a code string instead of keeping the number.
''' </summary>
Public Class TcTablaCostosBE
    Implements IComparable

#Region "Atributos"
    Private _idTabla As Integer
    Private _codigoElemento As String
    Private _codigoDano As String
    Private _codigoReparacion As String
    Private _tamanioContenedor As Integer
    Private _algoritmo As Integer
    Private _ocurrencia As Integer
    Private _dimInferior As Double
    Private _dimSuperior As Double
    Private _tiempoHoraHombre As Double
    Private _valorMaterial As Double
    Private _moneda As String
    Private _formulaHH As String
    Private _formulaHM As String
    Private _maxHH As String
    Private _maxVM As String
#End Region

#Region "Constructores"
    ''' <summary>
    ''' Leaves every field at its default value: numbers at zero, and strings, including moneda, at
    ''' Nothing.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies each argument into its field, except idMoneda, which is never stored; only its
    ''' translation into moneda remains.
    ''' </summary>
    Public Sub New(ByVal idTabla As Integer, ByVal codigoElemento As String, ByVal codigoDano As String, ByVal codigoReparacion As String, ByVal tamanioContenedor As Integer, ByVal algoritmo As Integer, ByVal ocurrencia As Integer, ByVal dimInferior As Double, ByVal dimSuperior As Double, ByVal tiempoHoraHombre As Double, ByVal valorMaterial As Double, ByVal idMoneda As Integer, ByVal formulaHH As String, ByVal formulaHM As String, ByVal maxHH As String, ByVal maxVM As String)
        _idTabla = idTabla
        _codigoElemento = codigoElemento
        _codigoDano = codigoDano
        _codigoReparacion = codigoReparacion
        _tamanioContenedor = tamanioContenedor
        _algoritmo = algoritmo
        _ocurrencia = ocurrencia
        _dimInferior = dimInferior
        _dimSuperior = dimSuperior
        _tiempoHoraHombre = tiempoHoraHombre
        _valorMaterial = valorMaterial
        _formulaHH = formulaHH
        _formulaHM = formulaHM
        _maxHH = maxHH
        _maxVM = maxVM

        ' 1 maps to COP and 2 maps to USD. Any other id matches no Case, so moneda stays Nothing.
        ' For example, idMoneda 2 sets moneda to USD.
        Select Case idMoneda
            Case 1
                moneda = "COP"
            Case 2
                moneda = "USD"
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Compares by ocurrencia only; equal values return 0 and all other fields are ignored. With
    ''' Me.ocurrencia 3 and o.ocurrencia 1 the result is 1, so Me sorts after o. An argument that is
    ''' not a TcTablaCostosBE makes CType throw InvalidCastException, and Nothing leads to a
    ''' NullReferenceException when ocurrencia is read.
    ''' </summary>
    Public Function CompareTo(ByVal o As Object) As Integer Implements IComparable.CompareTo
        Dim obj As TcTablaCostosBE = CType(o, TcTablaCostosBE)
        If obj.ocurrencia < Me.ocurrencia Then
            Return 1
        ElseIf obj.ocurrencia > Me.ocurrencia Then
            Return -1
        Else
            Return 0
        End If
    End Function

#Region "Propiedades"
    Public Property idTabla() As Integer
        Get
            Return _idTabla
        End Get
        Set(ByVal value As Integer)
            _idTabla = value
        End Set
    End Property

    Public Property codigoDano() As String
        Get
            Return _codigoDano
        End Get
        Set(ByVal value As String)
            _codigoDano = value
        End Set
    End Property

    Public Property codigoElemento() As String
        Get
            Return _codigoElemento
        End Get
        Set(ByVal value As String)
            _codigoElemento = value
        End Set
    End Property

    Public Property codigoReparacion() As String
        Get
            Return _codigoReparacion
        End Get
        Set(ByVal value As String)
            _codigoReparacion = value
        End Set
    End Property

    Public Property tamanioContenedor() As Integer
        Get
            Return _tamanioContenedor
        End Get
        Set(ByVal value As Integer)
            _tamanioContenedor = value
        End Set
    End Property

    Public Property algoritmo() As Integer
        Get
            Return _algoritmo
        End Get
        Set(ByVal value As Integer)
            _algoritmo = value
        End Set
    End Property

    Public Property ocurrencia() As Integer
        Get
            Return _ocurrencia
        End Get
        Set(ByVal value As Integer)
            _ocurrencia = value
        End Set
    End Property

    Public Property dimInferior() As Double
        Get
            Return _dimInferior
        End Get
        Set(ByVal value As Double)
            _dimInferior = value
        End Set
    End Property

    Public Property dimSuperior() As Double
        Get
            Return _dimSuperior
        End Get
        Set(ByVal value As Double)
            _dimSuperior = value
        End Set
    End Property

    Public Property tiempoHoraHombre() As Double
        Get
            Return _tiempoHoraHombre
        End Get
        Set(ByVal value As Double)
            _tiempoHoraHombre = value
        End Set
    End Property

    Public Property valorMaterial() As Double
        Get
            Return _valorMaterial
        End Get
        Set(ByVal value As Double)
            _valorMaterial = value
        End Set
    End Property

    Public Property moneda() As String
        Get
            Return _moneda
        End Get
        Set(ByVal value As String)
            _moneda = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as raw text; nothing in this class evaluates the formula.
    ''' </summary>
    Public Property formulaHH() As String
        Get
            Return _formulaHH
        End Get
        Set(ByVal value As String)
            _formulaHH = value
        End Set
    End Property

    Public Property formulaHM() As String
        Get
            Return _formulaHM
        End Get
        Set(ByVal value As String)
            _formulaHM = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a String, like maxVM, so any numeric use requires the caller to parse it.
    ''' </summary>
    Public Property maxHH() As String
        Get
            Return _maxHH
        End Get
        Set(ByVal value As String)
            _maxHH = value
        End Set
    End Property

    Public Property maxVM() As String
        Get
            Return _maxVM
        End Get
        Set(ByVal value As String)
            _maxVM = value
        End Set
    End Property
#End Region


End Class
