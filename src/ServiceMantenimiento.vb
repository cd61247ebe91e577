' Provides printer maintenance over a local SQL Server Compact database: reading the default
' printer, listing, setting the default, editing, deleting and adding. Each public method opens
' its own connection, passes it to the shared DAO with Nothing as the last argument, and returns
' the DAO's result. Nothing is kept between calls, so the methods can run in any order.
Imports System.Data.SqlServerCe
Imports System.Diagnostics

Public Class ServiceMantenimiento

    ''' <summary>
    ''' A single DAO instance serves every call from this service object. Connections are passed in
    ''' on each call rather than stored.
    ''' </summary>
    Private pmImpresoraDao As PmImpresoraDao = New PmImpresoraDao

    Public Function consultarImpresoraPredeterminada() As PmImpresoraBE

        Try
            ' Using disposes the connection whether the DAO returns or throws, so the connection
            ' is already released when the Catch below runs.
            Using cn As SqlCeConnection = New SqlCeConnection(_Definitions.SqlCEDataSource)
                cn.Open()

                ' The result is obtained before Using disposes the connection.
                Return pmImpresoraDao.GetDefault(cn, Nothing)
            End Using

        Catch exc As Exception
            ' Debug.WriteLine is compiled only into builds that define DEBUG. The exception still
            ' reaches the caller through the rethrow.
            Debug.WriteLine("Excepcion en 'Service.consultarImpresoraPredeterminada'" + vbLf + exc.Message)
            Throw exc
        End Try

    End Function


    Public Function consultarImpresoras() As List(Of PmImpresoraBE)

        Try
            Using cn As SqlCeConnection = New SqlCeConnection(_Definitions.SqlCEDataSource)
                cn.Open()

                Return pmImpresoraDao.GetList(cn, Nothing)
            End Using

        Catch exc As Exception
            Debug.WriteLine("Excepcion en 'Service.consultarImpresoras'" + vbLf + exc.Message)
            Throw exc
        End Try

    End Function

    Public Function establecerImpresoraPredeterminada(ByVal nombre As String) As Integer
        Try
            Using cn As SqlCeConnection = New SqlCeConnection(_Definitions.SqlCEDataSource)
                cn.Open()

                Return pmImpresoraDao.SetDefault(nombre, cn, Nothing)
            End Using

        Catch exc As Exception
            Debug.WriteLine("Excepcion en 'Service.establecerImpresoraPredeterminada'" + vbLf + exc.Message)
            Throw exc
        End Try
    End Function

    Public Function editarImpresora(o As PmImpresoraBE) As Integer
        Try
            Using cn As SqlCeConnection = New SqlCeConnection(_Definitions.SqlCEDataSource)
                cn.Open()

                Return pmImpresoraDao.Update(o, cn, Nothing)
            End Using

        Catch exc As Exception
            Debug.WriteLine("Excepcion en 'Service.editarImpresora'" + vbLf + exc.Message)
            Throw exc
        End Try
    End Function

    ''' <summary>
    ''' Deletion is keyed by the printer name alone, while editing and adding take a whole
    ''' PmImpresoraBE.
    ''' </summary>
    Public Function eliminarImpresora(ByVal nombre As String) As Integer
        Try
            Using cn As SqlCeConnection = New SqlCeConnection(_Definitions.SqlCEDataSource)
                cn.Open()

                Return pmImpresoraDao.Delete(nombre, cn, Nothing)
            End Using

        Catch exc As Exception
            Debug.WriteLine("Excepcion en 'Service.eliminarImpresora'" + vbLf + exc.Message)
            Throw exc
        End Try
    End Function

    ''' <summary>
    ''' Runs on its own connection, so it is never grouped with another call into one unit of work.
    ''' </summary>
    Public Function agregarImpresora(o As PmImpresoraBE) As Integer
        Try
            Using cn As SqlCeConnection = New SqlCeConnection(_Definitions.SqlCEDataSource)
                cn.Open()

                Return pmImpresoraDao.Create(o, cn, Nothing)
            End Using

        Catch exc As Exception
            Debug.WriteLine("Excepcion en 'Service.agregarImpresora'" + vbLf + exc.Message)
            Throw exc
        End Try
    End Function
End Class
