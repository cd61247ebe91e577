Imports System.Data.SqlServerCe

''' <summary>
''' A damage priced from the local cost tables (ServiceInspecciones.LiquidarDano and the algorithms of
''' IpDetalleGuiaDao), as frmDamage prices it once the tables are loaded.
''' </summary>
Public Class LiquidacionTests

    ''' <summary>
    ''' Both are per-test instances; changes to insp (such as a different container type) do not
    ''' reach other tests.
    ''' </summary>
    Private servicio As New ServiceInspecciones
    Private insp As New IpInspeccionBE

    Public Sub New()
        BaseNueva()
        ' The cost rows and surcharges go straight into the local database, and only then does
        ' consultarTablas load them. Reversed, the service would price against tables without
        ' these rows.
        Using db As New SqlCeConnection(SqlCEDataSource)
            db.Open()
            Dim costos As New TcTablaCostosDao
            ' Every row belongs to table 10, the table of the shipping line given to insp below,
            ' so only these rows can price the test damages.
            For Each fila As String In {"10|PI|FA|CA|0|1|1|0|0|0.5|25000|1||||", _
                                        "10|PL|AB|EN|0|2|1|0|4|1|100|2||||", "10|PL|AB|EN|0|2|2|0|4|2|200|2||||", _
                                        "10|PL|RO|PA|0|2|1|0|4|1|100|2||||", _
                                        "10|PW|RO|CA|40|3|1|0|4|2|10|1||||", "10|PW|RO|CA|20|3|1|0|4|1|5|1||||", _
                                        "10|AB|DO|EN|0|7|1|0|400|1|1000|1||||", "10|AB|DO|EN|0|7|2|401|2500|3|3000|1||||", _
                                        "10|WF|RO|SO|0|8|1|0|0|0|0|1|0.5+A*2|A*20000+L*1000|6|250000", _
                                        "10|WQ|RO|SO|0|8|1|0|0|0|0|1|Q*2|Q*1000|6|250000"}
                costos.Create(fila, db)
            Next
            Dim sobrecargos As New PmSobrecargoDao
            sobrecargos.Create("1|5|3|2020-01-01|2099-12-31|G|10", db)
            sobrecargos.Create("2|5|3|2020-01-01|2099-12-31|E|0", db)
            sobrecargos.CreateDetalle("2|PL|AB|EN|0|V|150|'USD'", db)
        End Using
        servicio.consultarTablas()
        Device.fecha = Now
        ' These globals are set again before every test, so tests that change valorHoraHombre or
        ' trm do not leak into the next one.
        sucursalActual = New PmSucursalBE(3, "Cartagena")
        valorHoraHombre = 32000
        trm = New PmTasaBE(Today, 4000)
        insp.guia.naviera = New NvNavieraBE(5, "Naviera del Caribe", 10)
        insp.guia.contenedor.tipoContenedor = New CnTipoContenedorBE(1, "DR", 20)
    End Sub

    ''' <summary>
    ''' Builds a detail with the same text as code and name, prices it in place through
    ''' LiquidarDano, and returns it. The charge defaults to "N", which gets no surcharge.
    ''' </summary>
    Private Function Dano(ByVal elemento As String, ByVal danio As String, ByVal reparacion As String, ByVal inferior As Integer, ByVal superior As Integer, Optional ByVal cargo As String = "N") As IpDetalleGuiaBE
        Dim r As New IpDetalleGuiaBE
        r.elemento = New TcElementoBE(elemento, elemento)
        r.dano = New TcDanioBE(danio, danio)
        r.reparacion = New TcReparacionBE(reparacion, reparacion)
        r.dimInferior = inferior
        r.dimSuperior = superior
        r.cargo = cargo
        servicio.LiquidarDano(insp, r)
        Return r
    End Function

    <Fact>
    Public Sub PorUnidadConSobrecargoGeneral()
        ' 0.5 hours × 32000 = 16000 labour, plus 25000 material, gives 41000; with charge "U" the
        ' 10% general surcharge adds 4100.
        Dim r As IpDetalleGuiaBE = Dano("PI", "FA", "CA", 1, 1, "U")
        Assert.Equal(1, r.algoritmo)
        Assert.Equal(16000.0, r.valorHoraHombre)
        Assert.Equal(41000.0, r.valorReparacion)
        Assert.Equal(4100.0, r.sobrecargo)
        Assert.Equal(0.0, Dano("PI", "FA", "CA", 1, 1, "N").sobrecargo)
        ' A lower dimension of 2 on this per-unit row is refused with LIQ-003.
        Assert.Equal("LIQ-003", Assert.Throws(Of Exception)(Sub() Dano("PI", "FA", "CA", 2, 1)).Message)
    End Sub

    <Fact>
    Public Sub PorAreaEnDosTramosEnDolaresConSobrecargoEspecifico()
        ' 2 hours × 32000 = 64000 labour plus 200 USD × 4000 = 800000 material gives 864000. These
        ' match the second PL/AB/EN row, priced in dollars.
        Dim r As IpDetalleGuiaBE = Dano("PL", "AB", "EN", 2, 3, "U")
        Assert.Equal(2, r.algoritmo)
        Assert.Equal(2.0, r.tiempoHoraHombre)
        Assert.Equal(800000.0, r.valorMaterial)
        Assert.Equal(864000.0, r.valorReparacion)
        ' The specific rule tops the repair up to 150 USD.
        Assert.Equal(150 * 4000 - 864000.0, r.sobrecargo)
        Assert.Equal("LIQ-002", Assert.Throws(Of Exception)(Sub() Dano("PL", "RO", "PA", 2, 3)).Message)
    End Sub

    <Fact>
    Public Sub PorFactorSegunTamanoDelContenedor()
        Dim r As IpDetalleGuiaBE = Dano("PW", "RO", "CA", 2, 3)
        ' 1.5 hours and 7.5 material are 1.5 times the size-20 row (1 hour, 5). After the switch
        ' to a size-45 container, the same multiplier on the size-40 row's 2 hours gives 3.0.
        Assert.Equal(3, r.algoritmo)
        Assert.Equal(1.5, r.tiempoHoraHombre)
        Assert.Equal(7.5, r.valorMaterial)
        insp.guia.contenedor.tipoContenedor = New CnTipoContenedorBE(2, "ST", 45)
        Assert.Equal(3.0, Dano("PW", "RO", "CA", 2, 3).tiempoHoraHombre)
    End Sub

    <Fact>
    Public Sub PorRangoDeArea()
        ' 20 × 30 = 600 falls in the 401–2500 range: 3 hours × 32000 = 96000 plus 3000 gives
        ' 99000. For 60 × 50 = 3000, no range applies and LIQ-004 is raised.
        Dim r As IpDetalleGuiaBE = Dano("AB", "DO", "EN", 20, 30)
        Assert.Equal(7, r.algoritmo)
        Assert.Equal(3.0, r.tiempoHoraHombre)
        Assert.Equal(99000.0, r.valorReparacion)
        Assert.Equal("LIQ-004", Assert.Throws(Of Exception)(Sub() Dano("AB", "DO", "EN", 60, 50)).Message)
    End Sub

    <Fact>
    Public Sub PorFormula()
        ' A = (60/30) * (90/30) = 6 m2: 12.5 hours pass the maximum of 6 and the damage is refused.
        Assert.Equal("LIQ-004", Assert.Throws(Of Exception)(Sub() Dano("WF", "RO", "SO", 60, 90)).Message)
        ' A = (30/30) × (60/30) = 2, so the hours are 0.5 + 2×2 = 4.5 and the material is 2×20000
        ' + 1000 = 41000. The repair is 4.5 × 32000 + 41000 = 185000.
        Dim r As IpDetalleGuiaBE = Dano("WF", "RO", "SO", 30, 60)
        Assert.Equal(8, r.algoritmo)
        Assert.Equal(4.5, r.tiempoHoraHombre)
        Assert.Equal(41000.0, r.valorMaterial)
        Assert.Equal(185000.0, r.valorReparacion)
        ' A formula in units (Q) takes a lower dimension of 1 only.
        Assert.Equal("LIQ-003", Assert.Throws(Of Exception)(Sub() Dano("WQ", "RO", "SO", 2, 1)).Message)
    End Sub

    <Fact>
    Public Sub SinTarifaSinTasaOSinTablaNoSeLiquida()
        ' Each missing input is restored before the next is removed, so each error code comes from
        ' one cause alone: LIQ-001 for the rate, TSD-001 for the exchange rate, LIQ-002 for an
        ' unknown repair or element.
        valorHoraHombre = -1
        Assert.Equal("LIQ-001", Assert.Throws(Of Exception)(Sub() Dano("PI", "FA", "CA", 1, 1)).Message)
        valorHoraHombre = 32000
        trm = Nothing
        Assert.Equal("TSD-001", Assert.Throws(Of Exception)(Sub() Dano("PI", "FA", "CA", 1, 1)).Message)
        trm = New PmTasaBE(Today, 4000)
        Assert.Equal("LIQ-002", Assert.Throws(Of Exception)(Sub() Dano("PI", "FA", "XX", 1, 1)).Message)
        Assert.Equal("LIQ-002", Assert.Throws(Of Exception)(Sub() Dano("XX", "FA", "CA", 1, 1)).Message)
    End Sub

    <Fact>
    Public Sub FormulasConDecimalesDeLaCulturaActual()
        Dim eval As New Econtainer.Evaluator
        Assert.Equal(-3.5, eval.Eval("-(1+2.5)*(4-3)"))
        Assert.Equal(7.0, eval.Eval("1+2*3"))
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Try
            ' Under es-CO the comma is the decimal separator, so "0,5*2,5" reads as 0.5 × 2.5. The
            ' culture is restored in Finally so later tests parse with their own.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-CO")
            Assert.Equal(1.25, eval.Eval("0,5*2,5"))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
        ' An unbalanced parenthesis and an unknown variable must both raise an exception.
        Assert.ThrowsAny(Of Exception)(Function() eval.Eval("2*(3+1"))
        Assert.ThrowsAny(Of Exception)(Function() eval.Eval("2*X"))
    End Sub

End Class
