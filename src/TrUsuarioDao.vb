Imports System.Data.SqlServerCe
Imports Econtainer.WRSincronizacion

Public Class TrUsuarioDao

    ''' <summary>
    ''' Loads every user row. Each TrUsuarioBE is built from five columns in the order user,
    ''' password, name, branch id, role.
    ''' </summary>
    Public Function GetList(ByRef connection As SqlCeConnection) As List(Of TrUsuarioBE)
        Try
            Dim sql As String = "SELECT * FROM TR_USUARIOS"
            Dim cmd As New SqlCeCommand(sql, connection)

            Dim list As New List(Of TrUsuarioBE)
            Dim reader = cmd.ExecuteReader()

            While (reader.Read())
                ' This constructor order differs from the column order in Create's INSERT, so both
                ' have to be kept in step by column name, not by position.
                list.Add(New TrUsuarioBE(reader("USUARIO"),
                                reader("PASSWORD"),
                                reader("NOMBRE"),
                                reader("ID_SUCURSAL"),
                                reader("ROLE")))
            End While
            reader.Close()

            Return list

        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TrUsuarioDao.GetList'" + vbLf + ex.Message)
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Searches on the NOMBRE column rather than the USUARIO login column. It returns the first row
    ''' read when several share a name, and Nothing when none does.
    ''' </summary>
    Public Function GetByName(nombre As String, ByRef connection As SqlCeConnection) As TrUsuarioBE
        Try
            Dim sql As String = "SELECT * FROM TR_USUARIOS WHERE NOMBRE = @NOMBRE"
            Dim cmd As New SqlCeCommand(sql, connection)
            cmd.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            cmd.Parameters("@NOMBRE").Value = If(nombre, String.Empty)
            Dim reader = cmd.ExecuteReader()

            If reader.Read() Then
                Dim elem As New TrUsuarioBE(reader("USUARIO"),
                                               reader("PASSWORD"),
                                               reader("NOMBRE"),
                                               reader("ID_SUCURSAL"),
                                               reader("ROLE"))
                reader.Close()
                Return elem
            End If
            reader.Close()

            Return Nothing
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TrUsuarioDao.GetByName'" + vbLf + ex.Message)
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Validates credentials in two stages. The query finds every row matching both user and
    ''' password, then the loop picks the one assigned to the requested branch.
    ''' </summary>
    Public Function Authenticate(ByVal user As String,
                       ByVal clave As String,
                       ByVal idSucursal As Integer,
                       ByRef connection As SqlCeConnection) As TrUsuarioBE
        Try

            Dim sql As String = "SELECT * FROM TR_USUARIOS WHERE " +
            "USUARIO = @USUARIO AND PASSWORD = @PASSWORD"
            Dim cmd As New SqlCeCommand(sql, connection)
            cmd.Parameters.Add(New SqlCeParameter("@USUARIO", SqlDbType.NVarChar))
            cmd.Parameters("@USUARIO").Value = user.ToString()
            cmd.Parameters.Add(New SqlCeParameter("@PASSWORD", SqlDbType.NVarChar))
            cmd.Parameters("@PASSWORD").Value = clave.ToString()

            ' The query can return more than one row, so all matches are gathered and the reader
            ' is closed before any branch check is made.
            Dim list As New List(Of TrUsuarioBE)
            Dim reader = cmd.ExecuteReader()

            While (reader.Read())
                list.Add(New TrUsuarioBE(reader("USUARIO"),
                                reader("PASSWORD"),
                                reader("NOMBRE"),
                                reader("ID_SUCURSAL"),
                                reader("ROLE")))
            End While
            reader.Close()

            ' Returns the first match whose branch equals idSucursal. For example, with rows for
            ' branches 2 and 5, a request for branch 5 returns the second row, while a request for
            ' 3 falls through to the errors below.
            For Each inspector In list
                If (inspector.idSucursal = idSucursal) Then
                    Return inspector
                End If
            Next

            ' The two messages separate the failure cases. No rows at all means the user or
            ' password did not match, while rows that exist only for other branches mean the user
            ' is not in the chosen branch.
            If list.Count = 0 Then
                Throw New Exception("Nombre de usuario o clave incorrecta")
            Else
                Throw New Exception("Inspector no pertenece a la sucursal seleccionada")
            End If


        Catch ex As Exception
            ' Both of those exceptions are raised inside the Try, so they pass through this
            ' handler, are logged and are rethrown with their message intact.
            Debug.WriteLine("Excepcion en 'TrUsuarioDao.Authenticate'" + vbLf + ex.Message)
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Inserts one user with all five fields bound as parameters. Only ID_SUCURSAL is typed Int;
    ''' the rest are NVarChar.
    ''' </summary>
    Public Sub Create(ByVal usuario As com_brivivia_econtainer_model_dto_TrUsersDTO,
                       ByRef connection As SqlCeConnection,
                       Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = String.Format("INSERT INTO TR_USUARIOS (" +
                                              "USUARIO, " +
                                              "NOMBRE, " +
                                              "PASSWORD, " +
                                              "ROLE, " +
                                              "ID_SUCURSAL) " +
                                              "VALUES (" +
                                              "@USUARIO, " +
                                              "@NOMBRE, " +
                                              "@PASSWORD, " +
                                              "@ROLE, " +
                                              "@ID_SUCURSAL)")
            Dim cmd As New SqlCeCommand(sql, connection)
            If Not transaction Is Nothing Then
                cmd.Transaction = transaction
            End If
            cmd.Parameters.Add(New SqlCeParameter("@USUARIO", SqlDbType.NVarChar))
            cmd.Parameters("@USUARIO").Value = usuario.usuario
            cmd.Parameters.Add(New SqlCeParameter("@NOMBRE", SqlDbType.NVarChar))
            cmd.Parameters("@NOMBRE").Value = usuario.nombre
            cmd.Parameters.Add(New SqlCeParameter("@PASSWORD", SqlDbType.NVarChar))
            cmd.Parameters("@PASSWORD").Value = usuario.password
            cmd.Parameters.Add(New SqlCeParameter("@ROLE", SqlDbType.NVarChar))
            cmd.Parameters("@ROLE").Value = usuario.role
            cmd.Parameters.Add(New SqlCeParameter("@ID_SUCURSAL", SqlDbType.Int))
            cmd.Parameters("@ID_SUCURSAL").Value = usuario.idSucursal
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TrUsuarioDao.Create'" + vbLf + ex.Message)
            Throw ex
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Removes every user. Run with the same transaction as the Create calls that follow, the
    ''' replacement of the user list commits or rolls back as one.
    ''' </summary>
    Public Sub DeleteAll(ByRef connection As SqlCeConnection,
                         Optional ByRef transaction As SqlCeTransaction = Nothing)
        Try
            Dim sql As String = String.Format("DELETE FROM TR_USUARIOS")
            Dim cmd As New SqlCeCommand(sql, connection)
            If Not transaction Is Nothing Then
                cmd.Transaction = transaction
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Debug.WriteLine("Excepcion en 'TrUsuarioDao.DeleteAll'" + vbLf + ex.Message)
            Throw ex
        End Try
    End Sub

End Class
