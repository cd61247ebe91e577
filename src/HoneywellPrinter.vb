' Builds plain-text receipts for a container inspection or a test page and hands them to a device
' print tool. Each print path writes its text to a file under _Definitions.pathTemp and starts a
' tool with that file path as its argument: IrDAPrintCE.exe for an IrDA port, BTPrint.exe for any
' other. The text comes from GetStringBuffer or the shared GetTestPageBuffer, which build lines at
' a given character width with Printing.FormatString and Printing.GetLine. The two exception types
' at the end return fixed messages about PrintCE.dll.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Windows.Forms

Public Class HoneywellPrinter
    Private py As Integer = 0       'POSITION Y
    ''' <summary>
    ''' Width in characters for the test page only; print ignores it and always lays out the receipt
    ''' at 32.
    ''' </summary>
    Private PageWidth As Integer        'ANCHO DE LA PAGINA 1--80% 0--58%
    ''' <summary>
    ''' Compared with Econtainer.Printing.TipoPuerto.IrDA to choose the print tool; any other value
    ''' selects BTPrint.exe.
    ''' </summary>
    Private TipoPuerto As String

    ''' <summary>
    ''' Stores both settings for every later call; neither is checked here.
    ''' </summary>
    Public Sub New(ByVal PageWidth As Integer, ByVal TipoPuerto As String)
        Me.PageWidth = PageWidth
        Me.TipoPuerto = TipoPuerto
    End Sub

    Public Sub TestPage()
        Try
            ' Same path as print: the page goes to a file in pathTemp, named by the time in ticks,
            ' and the print tool of the port type prints that file.
            Dim file As String
            Dim exe As String
            Directory.CreateDirectory(_Definitions.pathTemp & "\")
            ' Ticks of the current time give each test page its own file name.
            file = _Definitions.pathTemp & "\" & Now.Ticks.ToString
            If TipoPuerto = Econtainer.Printing.TipoPuerto.IrDA Then
                exe = "\Program Files\Power Tools\IrDAPrintCE.exe"
            Else
                exe = "\Program Files\Power Tools\BTPrint.exe"
            End If
            Using sw As New StreamWriter(file)
                ' PageWidth is narrowed to the Short that the buffer builder takes, which Option
                ' Strict Off allows.
                sw.WriteLine(GetTestPageBuffer(PageWidth))
            End Using
            Diagnostics.Process.Start(exe, file)
        Catch e As Exception
            Throw e
        End Try
    End Sub

    ''' <summary>
    ''' Prints one inspection by repeating the whole receipt copias times in one file and one tool
    ''' run; a copias of 1 or less still prints a single copy.
    ''' </summary>
    Public Sub print(ByVal inspeccion As IpInspeccionBE, ByVal copias As Integer)
        Try
            Dim file As String
            Dim exe As String
            Directory.CreateDirectory(_Definitions.pathTemp & "\")
            ' The file is named by the ticks of the inspection date, so printing the same
            ' inspection again overwrites the earlier file instead of adding a new one.
            file = _Definitions.pathTemp & "\" & inspeccion.guia.fechaInspeccion.Ticks.ToString
            If TipoPuerto = Econtainer.Printing.TipoPuerto.IrDA Then
                exe = "\Program Files\Power Tools\IrDAPrintCE.exe"
            Else
                exe = "\Program Files\Power Tools\BTPrint.exe"
            End If
            Using sw As New StreamWriter(file)
                Dim str As String
                Dim cabeza As String = GetStringBuffer(inspeccion, 32)
                ' Seven line breaks go between one copy and the next.
                Dim salto As String = vbCrLf & vbCrLf & vbCrLf & _
                                      vbCrLf & vbCrLf & vbCrLf & vbCrLf
                str = cabeza
                ' For copias = 3 the loop runs twice, giving receipt, gap, receipt, gap, receipt.
                For i As Integer = 1 To copias - 1
                    str &= salto & cabeza
                Next


                sw.WriteLine(str)
            End Using
            Diagnostics.Process.Start(exe, file)
        Catch ex As Exception
            ' A failure whose message mentions Win32Exception becomes a warning box saying the
            ' printer could not be reached; any other failure goes back to the caller.
            If ex.Message.IndexOf("Win32Exception") >= 0 Then
                MessageBox.Show("No se pudo establecer comunicacion con la impresora", "Impresion", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Else
                Throw ex
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Shared, so a page can be built without an instance: centered title lines, dash rules of the
    ''' full width, and the current date and time.
    ''' </summary>
    Public Shared Function GetTestPageBuffer(ByVal width As Short) As String
        Try
            Dim str As String = String.Empty
            str &= Printing.FormatString("MICROSOFT WINDOWS MOBILE", width, Printing.Align.Center, True) & vbCrLf
            str &= vbCrLf
            str &= Printing.FormatString("Test page", width, Printing.Align.Center, True) & vbCrLf
            str &= Printing.GetLine("-"c, width) & vbCrLf
            str &= "Date: " & Now & vbCrLf
            str = str & Printing.GetLine("-"c, width) & vbCrLf
            Return str
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Lays out one inspection at width characters: a centered header, labeled guide fields, an
    ''' optional damage table and two signature blocks. Any failure is rethrown as a new Exception
    ''' that carries only the original message.
    ''' </summary>
    Public Function GetStringBuffer(ByVal inspeccion As IpInspeccionBE, ByVal width As Short) As String
        Try
            Dim str As String = String.Empty
            str &= Printing.FormatString("TERMINAL EJEMPLO", width, Printing.Align.Center, True) & vbCrLf
            str &= Printing.FormatString("INTERNACIONAL LTDA.", width, Printing.Align.Center, True) & vbCrLf
            str &= Printing.FormatString("SUCURSAL " & inspeccion.guia.sucursal.nombre, width, Printing.Align.Center, True).ToUpper & vbCrLf
            str &= Printing.FormatString(inspeccion.guia.patio.nombre, width, Printing.Align.Center, True).ToUpper & vbCrLf
            str &= vbCrLf
            str &= Printing.FormatString("Nota de Inspeccion", width, Printing.Align.Center, True) & vbCrLf
            str &= Printing.GetLine("-"c, width)
            str &= vbCrLf
            str &= "Inspeccion No: " & inspeccion.guia.idGuia.ToString & vbCrLf
            str &= "Fecha: " & inspeccion.guia.fechaInspeccion & vbCrLf

            ' The width is reduced by the length of the label, 9 for "Naviera: ", so that label
            ' and name share one line; Estado uses 8 and Cliente uses 9 in the same way.
            str &= "Naviera: " & Printing.FormatString(inspeccion.guia.naviera.nombre, width - 9, Printing.Align.Left, True).ToUpper & vbCrLf
            str &= "Contenedor: " & inspeccion.guia.contenedor.sigla & inspeccion.guia.contenedor.numero & "-" & inspeccion.guia.contenedor.digito & vbCrLf
            str &= "Tipo Contenedor: " & inspeccion.guia.contenedor.tipoContenedor.tipo & inspeccion.guia.contenedor.tipoContenedor.tamano.ToString & vbCrLf
            str &= "Fecha Fabricacion: " & inspeccion.guia.contenedor.fechaFabricacion & vbCrLf
            str &= "Estado: " & Printing.FormatString(inspeccion.guia.estadoFisico.nombre, width - 8, Printing.Align.Left, True).ToUpper & vbCrLf
            ' Only V prints Vacio; any other value prints Lleno.
            If inspeccion.guia.fullEmpty = "V" Then
                str &= "Lleno/Vacio: Vacio" & vbCrLf
            Else
                str &= "Lleno/Vacio: Lleno" & vbCrLf
            End If
            ' R prints the reservation from idDocumento; any other inspection type prints
            ' numeroContrato as a contract.
            If inspeccion.guia.tipoInspeccion = "R" Then
                str &= "Reserva: " & inspeccion.guia.idDocumento & vbCrLf
            Else
                str &= "Contrato: " & inspeccion.guia.numeroContrato & vbCrLf
            End If
            str &= "Cliente: " & Printing.FormatString(inspeccion.guia.cliente.nombre, width - 9, Printing.Align.Left, True).ToUpper & vbCrLf
            str &= "Tipo Movimiento: " & inspeccion.guia.tipoMovimiento.nombre & vbCrLf
            str &= "Clase Movimiento: " & inspeccion.guia.claseMovimiento.nombre & vbCrLf
            str &= "BL: " & inspeccion.guia.bl & vbCrLf
            str &= "Tasa: " & inspeccion.guia.tasa & vbCrLf
            ' With no transportadora the Transporte line is left out entirely.
            If inspeccion.guia.transportadora IsNot Nothing Then
                str &= "Transporte: " & Printing.FormatString(inspeccion.guia.transportadora.nombre, width - 14, Printing.Align.Left, True).ToUpper & vbCrLf
            End If
            str &= "Placa Vehiculo: " & inspeccion.guia.placa & vbCrLf
            ' Without details there is no table and no TOTAL line.
            If inspeccion.detalleGuia.Count > 0 Then
                Dim total As Double = 0
                str &= vbCrLf
                ' The first two columns are each a third of the width and the last takes the rest
                ' plus one, which gives 10, 10 and 13 at width 32. False is passed for a cell that
                ' is followed by another on the same line, and True for the last cell of a line.
                str &= Printing.FormatString("ELEMENTO", Math.Floor(width / 3), Printing.Align.Left, False)
                str &= Printing.FormatString("DANO", Math.Floor(width / 3), Printing.Align.Left, False)
                str &= Printing.FormatString("REPARACION", width - Math.Floor(width / 3) * 2 + 1, Printing.Align.Left, True) & vbCrLf
                str &= Printing.FormatString("DIMENSION", Math.Floor(width / 3), Printing.Align.Left, False)
                str &= Printing.FormatString("SUBTOTAL", Math.Floor(width / 3), Printing.Align.Left, True) & vbCrLf
                str &= Printing.GetLine("-"c, width) & vbCrLf
                ' Prices are hidden for naviera ids 69 and 15 unless the tipo of the current yard
                ' is I. Rows still end their lines, and the TOTAL line is dropped.
                Dim ocultarPrecio As Boolean = ((inspeccion.guia.naviera.id = 69) Or (inspeccion.guia.naviera.id = 15)) And (_Definitions.patioActual.tipo <> "I")
                Dim precioCargado As Boolean = False
                For Each det As IpDetalleGuiaBE In inspeccion.detalleGuia
                    ' An exception in one detail is swallowed: whatever that row already appended
                    ' stays, and the loop moves on to the next detail.
                    Try
                        str &= Printing.FormatString(det.elemento.codigo & " " & det.elemento.nombre, Math.Floor(width / 3), Printing.Align.Left, False).ToUpper
                        str &= Printing.FormatString(det.dano.codigo & " " & det.dano.nombre, Math.Floor(width / 3), Printing.Align.Left, False).ToUpper
                        str &= Printing.FormatString(det.reparacion.codigo & " " & det.reparacion.nombre, width - Math.Floor(width / 3) * 2 + 1, Printing.Align.Left, True).ToUpper & vbCrLf
                        str &= Printing.FormatString("(" & det.dimInferior & "*" & det.dimSuperior & ")", Math.Floor(width / 3), Printing.Align.Left, False)
                        ' A row is charged only when cargo is U, valorReparacion is positive and
                        ' the naviera id is not 7. Its amount is valorReparacion plus sobrecargo,
                        ' so 1200 + 50 = 1250 is added to total and prints as $ 1,250 with a comma
                        ' group separator.
                        If det.cargo = "U" AndAlso det.valorReparacion > 0 AndAlso inspeccion.guia.naviera.id <> 7 Then
                            Dim detTot As Double
                            detTot = det.valorReparacion
                            detTot += det.sobrecargo
                            If Not ocultarPrecio Then
                                str &= "$ " & detTot.ToString("##,##.##")
                            End If
                            str &= vbCrLf
                            total += detTot
                            precioCargado = True
                        Else
                            ' Uncharged rows show $ 0.00 whenever prices are visible.
                            If Not ocultarPrecio Then
                                str &= "$ 0.00"
                            End If
                            str &= vbCrLf
                        End If
                    Catch
                    End Try
                Next
                str &= Printing.GetLine("-"c, width) & vbCrLf
                If Not ocultarPrecio Then
                    str &= "TOTAL: "
                    ' A sum prints only when some row was charged and the total is positive;
                    ' otherwise the line reads $ 0.00.
                    If total > 0 And precioCargado Then
                        str &= "$ " & total.ToString("##,##.##") & vbCrLf
                    Else
                        str &= "$ 0.00" & vbCrLf
                    End If
                End If
            End If
            ' Four blank lines come before the inspector's signature rule, which is width - 4
            ' underscores centered on the line, so 28 at width 32.
            str &= vbCrLf
            str &= vbCrLf
            str &= vbCrLf
            str &= vbCrLf
            str &= Printing.FormatString(Printing.GetLine("_"c, width - 4), width, Printing.Align.Center, True) & vbCrLf
            str &= Printing.FormatString(inspeccion.inspector, width, Printing.Align.Center, True) & vbCrLf
            str &= vbCrLf
            str &= vbCrLf
            str &= vbCrLf
            str &= vbCrLf
            ' The same layout is repeated for the transporter's signature.
            str &= Printing.FormatString(Printing.GetLine("_"c, width - 4), width, Printing.Align.Center, True) & vbCrLf
            str &= Printing.FormatString("TRANSPORTADOR", width, Printing.Align.Center, True) & vbCrLf
            ' The finished text is also written to debug output before it is returned.
            Debug.WriteLine(str)
            Return str
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

End Class
Namespace PrintCENET
''' <summary>
''' Always reports that PrintCE.dll was not found, whatever message was given when it was created.
''' </summary>
Public Class PrintCE_LoadLib_Exception
    Inherits System.Exception

    Public Overrides ReadOnly Property Message() As String
        Get
            Return "PrintCE.dll not found"
        End Get
    End Property
End Class

''' <summary>
''' Always reports that PrintCE.dll version 2.5 or higher is needed.
''' </summary>
Public Class PrintCE_VersionLib_Exception
    Inherits System.Exception

    Public Overrides ReadOnly Property Message() As String
        Get
            Return "You need PrintCE.dll version 2.5 or higher"
        End Get
    End Property
End Class
End Namespace
