Imports System.Data.SqlServerCe

''' <summary>
''' The local database made from the shipped schema, read and written through the program's DAOs.
''' </summary>
Public Class BaseDeDatosTests

    ''' <summary>
    ''' xUnit creates a new instance of the class for each test, so BaseNueva runs before every
    ''' test.
    ''' </summary>
    Public Sub New()
        BaseNueva()
    End Sub

    <Fact>
    Public Sub ImpresoraPredeterminadaEsLaUltimaElegida()
        Dim servicio As New ServiceMantenimiento
        servicio.agregarImpresora(New PmImpresoraBE("P1", Printing.Driver.Honeywell, Printing.TipoPuerto.IrDA, Nothing, 32, "N"))
        servicio.agregarImpresora(New PmImpresoraBE("P2", Printing.Driver.PrinterASCII, Printing.TipoPuerto.Serial, "COM1:", 48, "N"))
        ' Both printers were added with "N", so before any choice no default is found and the
        ' lookup gives Nothing.
        Assert.Null(servicio.consultarImpresoraPredeterminada())

        servicio.establecerImpresoraPredeterminada("P1")
        ' Choosing P2 after P1 must take the default away from P1: the asserts below expect P1
        ' back at "N" and P2 as the default, with its port and width read back as stored.
        servicio.establecerImpresoraPredeterminada("P2")

        Dim lista As List(Of PmImpresoraBE) = servicio.consultarImpresoras()
        Assert.Equal(2, lista.Count)
        Assert.Equal("N", lista.Find(Function(p) p.nombre = "P1").predeterminada)
        Dim predeterminada As PmImpresoraBE = servicio.consultarImpresoraPredeterminada()
        Assert.Equal("P2", predeterminada.nombre)
        Assert.Equal("COM1:", predeterminada.puerto)
        Assert.Equal(48, predeterminada.PageWidth)
        ' P1 was stored with Nothing as its port and must read back as Nothing, not as an empty
        ' string.
        Assert.Null(lista.Find(Function(p) p.nombre = "P1").puerto)
    End Sub

    <Fact>
    Public Sub SobrecargoRigeSoloEntreSusFechas()
        Dim dao As New PmSobrecargoDao
        Using db As New SqlCeConnection(SqlCEDataSource)
            db.Open()
            dao.Create("1|5|3|2026-01-01|2026-12-31|G|10", db)
            dao.Create("2|5|3|2026-01-01|2026-12-31|E|0", db)
            Assert.Equal(2, dao.CreateDetalle("2, 9|PL|AB|EN|0|V|120|'USD'", db))

            ' 15 June 2026 lies between the 2026-01-01 and 2026-12-31 dates in both records, so
            ' the general and the specific lookups each find one.
            Device.fecha = New Date(2026, 6, 15, 10, 30, 0)
            Dim general As PmSobrecargoBE = dao.GetSobrecargoGeneral(3, 5, db)
            Assert.Equal("P", general.tipo)
            Assert.Equal(10.0, general.valor)
            Dim especifico As PmSobrecargoBE = dao.GetSobrecargoEspecifico(3, 5, "PL", "AB", "EN", 40, db)
            Assert.Equal("V", especifico.tipo)
            Assert.Equal(120.0, especifico.valor)
            Assert.Equal("USD", especifico.moneda)
            ' Changing only the third code from EN to CA matches no detail, so the specific lookup
            ' gives Nothing.
            Assert.Null(dao.GetSobrecargoEspecifico(3, 5, "PL", "AB", "CA", 40, db))

            ' 1 January 2027 is past 2026-12-31, so neither lookup finds a charge any more.
            Device.fecha = New Date(2027, 1, 1, 8, 0, 0)
            Assert.Null(dao.GetSobrecargoGeneral(3, 5, db))
            Assert.Null(dao.GetSobrecargoEspecifico(3, 5, "PL", "AB", "EN", 40, db))
        End Using
    End Sub

    <Fact>
    Public Sub TasaDelDiaSeReemplaza()
        Dim servicio As New ServiceInspecciones
        servicio.ingreasarTrm(New Date(2026, 12, 15), 3900.5)
        ' A second rate for the same day replaces the first, so the lookup gives 3950.25; a day
        ' with no rate gives Nothing.
        servicio.ingreasarTrm(New Date(2026, 12, 15), 3950.25)
        Assert.Equal(3950.25, servicio.consultarTrm(New Date(2026, 12, 15)).valor)
        Assert.Null(servicio.consultarTrm(New Date(2026, 12, 14)))
    End Sub

    <Fact>
    Public Sub VersionDeLaBaseAlIniciar()
        Using db As New SqlCeConnection(SqlCEDataSource)
            db.Open()
            Assert.Equal("1.0.0.0", New PmVersionDao().GetVersion(db))
        End Using
    End Sub

End Class
