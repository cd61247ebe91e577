Imports System.Data.SqlServerCe

''' <summary>
''' Sets the program going (paths, local database, exception texts, device date) and ends it.
''' </summary>
Public Class ServiceAplicacion

    Private pmVersionDao As New PmVersionDao

    ''' <summary>
    ''' Runs once at start, before the first screen; InitExcepciones may not run twice.
    ''' </summary>
    Public Sub Iniciar()
        Try
            pathStorageCard = IO.Path.GetDirectoryName(New Uri(GetType(ServiceAplicacion).Assembly.CodeBase).LocalPath)
            pathDatabase = IO.Path.Combine(pathStorageCard, "Database")
            ' Ends in the separator: the update is saved as pathTemp & nombre, and the print tools are
            ' handed pathTemp & "\" & file, whose backslash the shell would otherwise swallow.
            pathTemp = IO.Path.Combine(pathStorageCard, "Temp") & IO.Path.DirectorySeparatorChar
            IO.Directory.CreateDirectory(pathDatabase)
            IO.Directory.CreateDirectory(pathTemp)
            SqlCEDataSource = "Data Source = " & pathDatabase & "\" & fileSdf

            Excepciones.InitExcepciones()
            Device.fecha = DateTime.Now
            ' The screens are laid out 240 pixels wide; the 3D container centres on half of it.
            Device.widthDisplay = 240

            If Not IO.File.Exists(pathDatabase & "\" & fileSdf) Then CrearBaseDeDatos()
            Using db As New SqlCeConnection(SqlCEDataSource)
                db.Open()
                sdfVersion = pmVersionDao.GetVersion(db)
            End Using
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'ServiceAplicacion.Iniciar'" & vbLf & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Makes the local database from the schema shipped with the program, one statement at a time.
    ''' </summary>
    Public Sub CrearBaseDeDatos()
        Dim engine As New SqlCeEngine(SqlCEDataSource)
        engine.CreateDatabase()
        Dim script As String = IO.File.ReadAllText(pathDatabase & "\schema.sql")
        Using db As New SqlCeConnection(SqlCEDataSource)
            db.Open()
            For Each sentencia As String In script.Split(";"c)
                Dim lineas As New List(Of String)
                For Each linea As String In sentencia.Split(ControlChars.Lf)
                    If Not linea.Trim().StartsWith("--") Then lineas.Add(linea)
                Next
                Dim sql As String = String.Join(ControlChars.Lf, lineas.ToArray()).Trim()
                If sql <> String.Empty Then
                    Dim command As New SqlCeCommand(sql, db)
                    command.ExecuteNonQuery()
                End If
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Ends the program from any screen: the background jobs stop first.
    ''' </summary>
    Public Shared Sub Salir(ByVal form As Form)
        _Jobs.daemon.Enabled = False
        _Jobs.updateJob.Enabled = False
        Application.Exit()
    End Sub

End Class
