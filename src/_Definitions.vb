''' <summary>
''' Holds global state for the whole application in one module: storage paths, hashtables and lookup
''' lists, the current user, branch and yard, open form instances, the current inspection, and
''' version values. Because a Module's members are shared, any code can read or replace them without
''' qualification, and nothing here synchronizes that access. Message objects read the current
''' branch, yard and user at the moment they are built, so those fields should be set before any
''' exception message is created.
''' </summary>
Module _Definitions

    ''' <summary>
    ''' Index 0 is empty so a month number from 1 to 12 can index the array directly. For example,
    ''' months(3) gives "Mar".
    ''' </summary>
    Public ReadOnly months As String() = {"", "Ene", "Feb", "Mar", "Abr", "May", "Jun", "Jul", "Ago", "Sep", "Oct", "Nov", "Dic"}
    Public ReadOnly ServerHostName As String = "db.server.example"

    ''' <summary>
    ''' This hashtable exists from load time. The four hashtables below stay Nothing until some code
    ''' assigns them.
    ''' </summary>
    Public HashContainersObj As New Hashtable

    Public pathStorageCard, pathDatabase, pathTemp As String

    Public SqlCEDataSource As String

    Public HashtableElementos As Hashtable
    Public HashtableDanios As Hashtable
    Public HashtableReparaciones As Hashtable
    Public HashtableTablaCostos As Hashtable

    ''' <summary>
    ''' All of these lists start as Nothing, so reading one before it is assigned throws a
    ''' NullReferenceException.
    ''' </summary>
    Public listaSucursales As List(Of PmSucursalBE)
    Public listaPatios As List(Of PmPatioBE)
    Public listaTiposCargos As List(Of PmTipoCargoBE)
    Public listaTipoContenedores As List(Of CnTipoContenedorBE)
    Public listaMateriales As List(Of CnMaterialBE)
    Public listaNavieras As List(Of NvNavieraBE)
    Public listaTransportadoras As List(Of TrTransportadoraBE)
    Public listaEstadosFisicos As List(Of CnEstadoFisicoBE)
    Public listaTiposMovimientos As List(Of PmTipoMovimientoBE)
    Public listaClasesMovimientos As List(Of PmClaseMovimientoBE)
    Public listaClientes As List(Of TrClienteBE)
    Public listaOxidaciones As DataTable

    Public usuario As TrUsuarioBE

    Public elmSelected As Container.Elemento
    Public indexToModify As Integer

    Public _container As Econtainer.Container

    Public _frmIndex As frmIndex
    Public _frmMenu As FrmMenu
    Public _frmInspeccion As frmInspeccion
    Public _frmContainer3D As Econtainer.frmContainer3D
    Public _frmDamage As frmDamage
    Public _frmlistaDaños As frmListaDanios
    Public _frmInfoAdicional As frmInfoAdicional
    Public _frmConfiguracion As frmConfiguracion
    Public _frmSync As Sync
    Public _frmInspeccionesRealizadas As frmInspeccionesRealizadas
    Public _frmTaller As frmTaller
    Public _frmConsultarCliente As FrmConsultarCliente
    Public _frmConsultarTransportadora As FrmConsultarTransportadora
    Public _frmActualizacion As frmActualizacion


    Public sucursalActual As PmSucursalBE
    Public patioActual As PmPatioBE

    Public ea As New ServiceAplicacion

    ''' <summary>
    ''' Version text of the running assembly. _Update compares each update entry's version with it
    ''' to mark the entry Instalado or Pendiente.
    ''' </summary>
    Public cabVersion As String = Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString()
    Public sdfVersion As String = "0.0.0.0"

    Public fileCab As String = "Econtainer.CAB"
    Public fileSdf As String = "container.sdf"

    Public valorHoraHombre As Double

    ''' <summary>
    ''' The role codes are public Shared String fields, not constants, so any code can change them.
    ''' </summary>
    Public Class Role
        Public Shared ADMINISTRADOR As String = "ADMIN"
        Public Shared SINCRONIZACION As String = "SYNC"
        Public Shared JEFE_INTERIOR As String = "JEF_I"
        Public Shared AUXILIAR_INTERIOR As String = "AUX_I"
        Public Shared INSPECTOR_INTERIOR As String = "INS_I"
        Public Shared JEFE_PUERTO As String = "JEF_P"
        Public Shared AUXILIAR_PUERTO As String = "AUX_P"
        Public Shared INSPECTOR_PUERTO As String = "INS_P"
    End Class

    Public NumColor As Color = Color.Red
    ''' <summary>
    ''' The three-argument FromArgb makes a fully opaque color, whatever the field's name suggests.
    ''' </summary>
    Public AlphaColor As Color = Color.FromArgb(0, 64, 192)

    Public actualizacion As _Update.InfoUpdate

    ''' <summary>
    ''' Created when the module loads, so inspeccion is never Nothing unless some code sets it to
    ''' Nothing.
    ''' </summary>
    Public inspeccion As New IpInspeccionBE

    Public listaInspecciones As New List(Of IpInspeccionBE)

    Public trm As PmTasaBE = Nothing

    Public dtString As Type = GetType(String)

    Public queueMessages As New Queue(Of Message)

    ''' <summary>
    ''' Builds an exception report: a one-line subject and an HTML body that hold the current yard,
    ''' branch, device data, user and the text passed in.
    ''' </summary>
    Public Class Message
        Public subject As String
        Public text As String

        ''' <summary>
        ''' Values missing at construction become empty strings, or "Usuario Desconocido" for the
        ''' user. Because the values are copied now, later changes to the globals do not change this
        ''' message.
        ''' </summary>
        Public Sub New(ByVal o As String)
            Dim sucursal As String = ""
            If sucursalActual IsNot Nothing Then sucursal = sucursalActual.nombre
            Dim patio As String = ""
            If patioActual IsNot Nothing Then patio = patioActual.nombre
            Dim user As String = "Usuario Desconocido"
            If usuario IsNot Nothing Then user = usuario.nombre

            ' Yard comes before branch. For example, patio "P1" and sucursal "S1" give "EXCEPCION
            ' P1 S1".
            subject = String.Format("EXCEPCION {0} {1}", patio, sucursal)

            ' Placeholders 2 to 4 are the device serial number, the kernel version and cabVersion.
            ' Placeholder 5 is the battery life shown with a percent sign, 6 and 7 are the device
            ' date and the user, and 8 is the text o, inserted exactly as given.
            text = String.Format("<html><body><font size=2 face=""helvetica""><FONT COLOR=""navy"" size=4>EXCEPCION {0} {1}</FONT>" & _
                                    "<table border=0 cellspacing=0 cellpadding=0 width=800>" & _
                                        "<tr>" & _
                                            "<td width=100>" & _
                                            "<td width=300>" & _
                                            "<td width=100>" & _
                                            "<td width=300>" & _
                                        "<tr>" & _
                                            "<td colspan=4><HR width=100% size=2 align=left>" & _
                                        "<tr valign=top>" & _
                                            "<td>Dispositivo:<br>Bateria:</font>  " & _
                                            "<td><font color=#00007f>{2} {3} ({4})<br>{5}%</font></font>  " & _
                                            "<td colspan=2 align=right><font color=#00007f>{6}<br>{7}" & _
                                        "<tr>" & _
                                            "<td colspan=4><HR width=100% size=2 align=left>" & _
                                        "<tr>" & _
                                            "<td colspan=4><li>{8}" & _
                                    "</table></body></html>", patio, sucursal, Device.SerialNumber, Device.KernelVersion, cabVersion, Device.BatteryLife, Device.fecha, user, o)


        End Sub
    End Class

    Public SyncInfo As Boolean = False

    Public timeMiddleSendInfo As Integer = 60000

End Module
