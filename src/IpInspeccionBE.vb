''' <summary>
''' One inspection as the device keeps it: the guide, its damage lines, how many times it was
''' counted as sent (EnviarInspecciones stops at 3) and the inspector's name printed under the
''' signature line.
''' </summary>
Public Class IpInspeccionBE

#Region "Atributos"
    Private _guia As IpGuiaBE
    Private _detalleGuia As List(Of IpDetalleGuiaBE)
    Private _submits As Integer
    Private _inspector As String
#End Region

#Region "Constructores"
    ''' <summary>
    ''' A new inspection: a new guide and no damage lines.
    ''' </summary>
    Public Sub New()
        _guia = New IpGuiaBE
        _detalleGuia = New List(Of IpDetalleGuiaBE)
    End Sub

    ''' <summary>
    ''' A stored inspection. The printed inspector is the one stored on the guide.
    ''' </summary>
    Public Sub New(ByVal guia As IpGuiaBE, ByVal detalleGuia As List(Of IpDetalleGuiaBE))
        _guia = guia
        _detalleGuia = detalleGuia
        _inspector = guia.inspector
    End Sub

#End Region

#Region "Propiedades"
    Public Property guia() As IpGuiaBE
        Get
            Return _guia
        End Get
        Set(ByVal value As IpGuiaBE)
            _guia = value
        End Set
    End Property

    Public Property detalleGuia() As List(Of IpDetalleGuiaBE)
        Get
            Return _detalleGuia
        End Get
        Set(ByVal value As List(Of IpDetalleGuiaBE))
            _detalleGuia = value
        End Set
    End Property

    Public Property submits() As Integer
        Get
            Return _submits
        End Get
        Set(ByVal value As Integer)
            _submits = value
        End Set
    End Property

    Public Property inspector() As String
        Get
            Return _inspector
        End Get
        Set(ByVal value As String)
            _inspector = value
        End Set
    End Property
#End Region

End Class
