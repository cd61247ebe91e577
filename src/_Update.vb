Imports System.IO
Imports System.Net

Module _Update

    ''' <summary>
    ''' File names are appended to this base with no separator, so the base must end with a slash.
    ''' </summary>
    Private updatesUrl As String = "http://www.updates.example/econtainer/wm/updates/"
    ''' <summary>
    ''' The same name is used for the remote listing and for the local copy in pathTemp.
    ''' </summary>
    Private fileInfo As String = "FileInfo.txt"
    Public updateDevice As Boolean = False

    ''' <summary>
    ''' Downloads the listing to pathTemp, reads it back, and parses the first line that has more
    ''' than three ';'-separated fields into an InfoUpdate. It returns Nothing if no line qualifies,
    ''' and exceptions pass to the caller.
    ''' </summary>
    Public Function GetInfoUpdate() As InfoUpdate
        Try

            Dim info As InfoUpdate = Nothing

            Dim wrObj As WebRequest = WebRequest.Create(updatesUrl & fileInfo)
            Using respObj As WebResponse = wrObj.GetResponse()

                Using stream As Stream = respObj.GetResponseStream()

                    ' A VB array bound is its upper index, so this buffer holds 1025 bytes.
                    Dim bytes() As Byte = New Byte(1024) {}
                    Dim readCount As Integer = stream.Read(bytes, 0, bytes.Length)

                    ' Any old copy is deleted first because FileMode.CreateNew throws if the file
                    ' already exists.
                    If System.IO.File.Exists(pathTemp & "\" & fileInfo) Then System.IO.File.Delete(pathTemp & "\" & fileInfo)
                    Dim fs As New System.IO.FileStream(pathTemp & "\" & fileInfo, IO.FileMode.CreateNew, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)

                    ' Stream.Read returns 0 only at the end of the response, and that ends the
                    ' copy.
                    While (readCount > 0)
                        fs.Write(bytes, 0, readCount)
                        readCount = stream.Read(bytes, 0, bytes.Length)
                    End While

                    ' The file is closed before it is reopened as text, so everything written is
                    ' flushed to disk.
                    fs.Close()

                    Dim sr As System.IO.StreamReader = System.IO.File.OpenText(pathTemp & "\" & fileInfo)
                    Dim linea As String
                    While sr.EndOfStream = False
                        linea = sr.ReadLine()
                        ' For example, "a;b;c;d" has 4 fields and is parsed, while a line with
                        ' three or fewer fields is skipped.
                        If linea.Split(";"c).Length > 3 Then
                            info = New InfoUpdate(linea)
                            Exit While
                        End If
                    End While

                    sr.Close()

                    Return info

                End Using
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Streams the file o.nombre into o.path &amp; o.nombre, showing progress in KB on the bar and
    ''' the label. o.path is used with no separator added, so it must end with one.
    ''' </summary>
    Public Sub updateFile(ByVal o As InfoUpdate, ByRef ProgressBarParcial As ProgressBar, ByRef label As Label)
        Try
            ProgressBarParcial.Value = 0
            ' Counts in KB, and the Double result is rounded when assigned. For example, a size of
            ' 250000 gives a Maximum of 250.
            ProgressBarParcial.Maximum = o.size / 1000

            Dim wrObj As WebRequest = WebRequest.Create(updatesUrl & o.nombre)
            Using respObj As WebResponse = wrObj.GetResponse()

                Using stream As Stream = respObj.GetResponseStream()

                    ' Upper bound 2048 gives a 2049-byte buffer.
                    Dim bytes() As Byte = New Byte(2 * 1024) {}
                    Dim readCount As Integer = stream.Read(bytes, 0, bytes.Length)

                    If System.IO.File.Exists(o.path & o.nombre) Then System.IO.File.Delete(o.path & o.nombre)
                    Dim fs As New System.IO.FileStream(o.path & o.nombre, IO.FileMode.CreateNew, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)

                    Dim parcial As Double
                    ' After a failed read, Retry reads again without writing the chunk a second time.
                    Dim escrito As Boolean = False
                    While readCount > 0
                        Try
                            If Not escrito Then fs.Write(bytes, 0, readCount)
                            escrito = True
                            readCount = stream.Read(bytes, 0, bytes.Length)
                            escrito = False
                            ' The KB of the chunk just read is added to the integer Value with
                            ' rounding, so 2049 bytes adds 2. The check keeps Value from going
                            ' past Maximum, which would throw, by skipping any step that would
                            ' overshoot.
                            parcial = readCount / 1000
                            If ProgressBarParcial.Value + parcial <= ProgressBarParcial.Maximum Then ProgressBarParcial.Value += parcial
                            label.Text = String.Format("{0}{1}Descargando {2} KB de {3} KB", o.nombre, vbNewLine, ProgressBarParcial.Value, ProgressBarParcial.Maximum)
                            label.Refresh()
                        Catch ex As Exception
                            ' Any answer other than Retry closes the file and stops the download.
                            ' The partly written file stays on disk.
                            If MessageBox.Show("Error; " + ex.Message, "Error", MessageBoxButtons.RetryCancel, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1) <> DialogResult.Retry Then
                                fs.Close()
                                Throw New Exception("Actualizacion cancelada")
                            End If
                        End Try
                    End While

                    fs.Close()

                End Using
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Enum TipoUpdate
        Instalado
        Pendiente
    End Enum

    ''' <summary>
    ''' One update entry: the file name, its version, the target folder, its size in bytes, and
    ''' whether that version counts as installed.
    ''' </summary>
    Public Class InfoUpdate

        ''' <summary>
        ''' size arrives as a String and is converted to Integer when assigned, so it must contain a
        ''' number.
        ''' </summary>
        Public Sub New(ByVal nombre As String, ByVal version As String, ByVal path As String, ByVal size As String, ByVal estado As TipoUpdate)
            _nombre = nombre
            _version = version
            _path = path
            _size = size
            _estado = estado
        End Sub

        ''' <summary>
        ''' Reads the fields name;version;path;size and ignores any after the fourth. CInt throws if
        ''' the size field is not numeric.
        ''' </summary>
        Public Sub New(ByVal o As String)
            Dim desc() As String = o.Split(";")
            ' Only the file name is kept, so the package is written inside the folder below.
            _nombre = IO.Path.GetFileName(desc(0).Replace("\"c, IO.Path.DirectorySeparatorChar))
            _version = desc(1)
            _path = desc(2)
            _size = CInt(desc(3))
            _estado = TipoUpdate.Pendiente
            ' Both sides are strings, so this is a text comparison. A version that compares at or
            ' below the running assembly's version text is marked Instalado.
            If _version <= cabVersion Then
                _estado = TipoUpdate.Instalado
            End If
            ' A folder that does not exist on the device is replaced by pathTemp, so the download
            ' always has a folder to write into.
            If Not Directory.Exists(_path) Then _path = pathTemp
        End Sub

        Private _nombre As String
        Public Property nombre() As String
            Get
                Return _nombre
            End Get
            Set(ByVal value As String)
                _nombre = value
            End Set
        End Property

        Private _version As String
        Public Property version() As String
            Get
                Return _version
            End Get
            Set(ByVal value As String)
                _version = value
            End Set
        End Property

        Private _path As String
        Public Property path() As String
            Get
                Return _path
            End Get
            Set(ByVal value As String)
                _path = value
            End Set
        End Property

        Private _size As Integer
        Public Property size() As Integer
            Get
                Return _size
            End Get
            Set(ByVal value As Integer)
                _size = value
            End Set
        End Property

        Private _estado As TipoUpdate
        Public Property estado() As TipoUpdate
            Get
                Return _estado
            End Get
            Set(ByVal value As TipoUpdate)
                _estado = value
            End Set
        End Property

        ''' <summary>
        ''' Pendiente is shown as "N/D", and a value outside the enum gives an empty string.
        ''' </summary>
        Public ReadOnly Property estadoTexto() As String
            Get
                Select Case _estado
                    Case TipoUpdate.Instalado
                        Return "Instalado"
                    Case TipoUpdate.Pendiente
                        Return "N/D"
                    Case Else
                        Return ""
                End Select
            End Get
        End Property
    End Class
End Module
