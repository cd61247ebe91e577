''' <summary>
''' Builds ticket text for a handheld ASCII printer and sends it. The constructor stores the page
''' width and port, and TestPage and Print each open a new CFPrinter.PrintASCII on those values.
''' GetTestPageBufferList and GetStringBuffer return an ArrayList with one printed line per entry,
''' and Send takes that list plus a copy count. Any exception goes back to the caller.
''' </summary>
Public Class CFPrinterASCII

    Private PageWidth As Integer
    Private Puerto As String

    Public Sub New( _
      ByVal PageWidth As Integer, _
  ByVal Puerto As String)

        Me.PageWidth = PageWidth
        Me.Puerto = Puerto
    End Sub

    Public Sub TestPage()
        Try
            ' A new printer object is made on each call, so nothing is kept open between prints.
            ' CShort(PageWidth) throws OverflowException above 32767.
            Dim Printer As New CFPrinter.PrintASCII(PageWidth, Puerto)
            ' The test page always prints one copy.
            Printer.Send(GetTestPageBufferList(CShort(PageWidth)), 1)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Sub Print( _
   ByVal o As IpInspeccionBE, _
  ByVal copias As Integer)
        Try
            Dim printer As New CFPrinter.PrintASCII(Me.PageWidth, Me.Puerto)
            ' The copy count goes to Send unchanged. The buffer is fully built before the printer
            ' receives it, so a failure while building it prints nothing.
            printer.Send(Me.GetStringBuffer(o, CShort(Me.PageWidth)), copias)
        Catch e As Exception
            Throw e
        End Try

    End Sub


    Public Function GetTestPageBufferList(ByVal width As Short) As ArrayList
        Try
            Dim outputBuffer As New ArrayList

            outputBuffer.Add(FormatString("MICROSOFT WINDOWS MOBILE", width, Align.Center, True))
            outputBuffer.Add(vbCrLf)
            outputBuffer.Add(FormatString("Test page", width, Align.Center, True))
            outputBuffer.Add(GetLine("-"c, width))
            ' Now is turned into text using the current culture's date format.
            outputBuffer.Add("Date: " & Now)
            outputBuffer.Add(GetLine("-"c, width))

            Return outputBuffer

        Catch ex As Exception
            ' Callers get a plain Exception carrying only the original message. The exception type
            ' and stack are not kept, but the message text Excepciones matches on survives.
            Throw New Exception(ex.Message)
        End Try

    End Function

    Public Function GetStringBuffer( _
     ByVal inspeccion As IpInspeccionBE, _
   ByVal width As Short) As ArrayList
        Try
            Dim outputBuffer As New ArrayList
            Dim linea As String = String.Empty
            Dim lineaTotal As String
            Dim ocultarPrecio As Boolean
            Dim precioCargado As Boolean
            Dim t As Double
            Dim GlobalTotal As Double

            outputBuffer.Add(FormatString("EMPRESA DEMO DE", width, Align.Center, True))
            outputBuffer.Add(FormatString("CONTENEDORES S.A.", width, Align.Center, True))
            ' The name is uppercased after centering, so the padding is unchanged.
            outputBuffer.Add(FormatString("SUCURSAL " & inspeccion.guia.sucursal.nombre, width, Align.Center, True).ToUpper)
            outputBuffer.Add(FormatString(inspeccion.guia.patio.nombre, width, Align.Center, True).ToUpper)
            outputBuffer.Add(vbCrLf)
            outputBuffer.Add(FormatString("Nota de Inspeccion", width, Align.Center, True))
            outputBuffer.Add(GetLine("-"c, width))
            outputBuffer.Add("Inspeccion No: " & inspeccion.guia.idGuia.ToString)
            outputBuffer.Add("Fecha: " & inspeccion.guia.fechaInspeccion)
            ' The "Naviera: " prefix is 9 characters, so the name field gets width - 9 to keep the
            ' line within width.
            outputBuffer.Add("Naviera: " & FormatString(inspeccion.guia.naviera.nombre, width - 9, Align.Left, True).ToUpper)
            outputBuffer.Add("Contenedor: " & inspeccion.guia.contenedor.sigla & inspeccion.guia.contenedor.numero & "-" & inspeccion.guia.contenedor.digito)
            outputBuffer.Add("Tipo Contenedor: " & inspeccion.guia.contenedor.tipoContenedor.tipo & inspeccion.guia.contenedor.tipoContenedor.tamano.ToString)
            outputBuffer.Add("Fecha Fabricacion: " & inspeccion.guia.contenedor.fechaFabricacion)
            outputBuffer.Add("Estado: " & FormatString(inspeccion.guia.estadoFisico.nombre, width - 8, Align.Left, True).ToUpper)
            ' Any fullEmpty value other than "V", including Nothing, prints as Lleno.
            If inspeccion.guia.fullEmpty = "V" Then
                outputBuffer.Add("Lleno/Vacio: Vacio")
            Else
                outputBuffer.Add("Lleno/Vacio: Lleno")
            End If
            ' tipoInspeccion "R" prints the document id as a reservation; every other value prints
            ' the contract number.
            If inspeccion.guia.tipoInspeccion = "R" Then
                outputBuffer.Add("Reserva: " & inspeccion.guia.idDocumento)
            Else
                outputBuffer.Add("Contrato: " & inspeccion.guia.numeroContrato)
            End If
            outputBuffer.Add("Cliente: " & FormatString(inspeccion.guia.cliente.nombre, width - 9, Align.Left, True).ToUpper)
            outputBuffer.Add("Tipo Movimiento: " & inspeccion.guia.tipoMovimiento.nombre)
            outputBuffer.Add("Clase Movimiento: " & inspeccion.guia.claseMovimiento.nombre)
            outputBuffer.Add("BL: " & inspeccion.guia.bl)
            outputBuffer.Add("Tasa: " & inspeccion.guia.tasa)
            ' transportadora is the only nested object checked for Nothing. A missing sucursal,
            ' patio, naviera, cliente or other reference throws here and is rethrown by the outer
            ' Catch.
            If inspeccion.guia.transportadora IsNot Nothing Then
                outputBuffer.Add("Transporte: " & FormatString(inspeccion.guia.transportadora.nombre, width - 14, Align.Left, True).ToUpper)
            End If
            outputBuffer.Add("Placa Vehiculo: " & inspeccion.guia.placa)

            ' With no detail rows, the damage table and total are skipped and the output goes
            ' straight to the signature block.
            If inspeccion.detalleGuia.Count > 0 Then
                GlobalTotal = 0.0
                outputBuffer.Add(vbCrLf)
                linea = String.Empty
                ' Three columns: floor(width/3) for the first two, and width - 2*floor(width/3) +
                ' 1 for the third. For width 48 that is 16, 16 and 17.
                linea &= FormatString("ELEMENTO", Math.Floor(width / 3), Align.Left, False)
                linea &= FormatString("DANO", Math.Floor(width / 3), Align.Left, False)
                linea &= FormatString("REPARACION", width - Math.Floor(width / 3) * 2 + 1, Align.Left, True)
                outputBuffer.Add(linea)
                linea = String.Empty
                linea &= FormatString("DIMENSION", Math.Floor(width / 3), Align.Left, False)
                linea &= FormatString("SUBTOTAL", Math.Floor(width / 3), Align.Left, True)
                outputBuffer.Add(linea)
                outputBuffer.Add(GetLine("-"c, width))
                ' Computed once for the whole guide. When true, every price and the TOTAL label
                ' are left out, but rows still print.
                ocultarPrecio = (inspeccion.guia.naviera.id = 69 Or inspeccion.guia.naviera.id = 15) And Not patioActual.tipo = "I"
                precioCargado = False
                For Each DG As IpDetalleGuiaBE In inspeccion.detalleGuia
                    Try
                        linea = String.Empty
                        ' A detail that throws inside this Try is swallowed. If the failure comes
                        ' after the first line is added, that row prints without its dimension and
                        ' price line.
                        linea &= FormatString(DG.elemento.codigo & " " & DG.elemento.nombre, Math.Floor(width / 3), Align.Left, False).ToUpper
                        linea &= FormatString(DG.dano.codigo & " " & DG.dano.nombre, Math.Floor(width / 3), Align.Left, False).ToUpper
                        linea &= FormatString(DG.reparacion.codigo & " " & DG.reparacion.nombre, width - Math.Floor(width / 3) * 2 + 1, Align.Left, True).ToUpper
                        outputBuffer.Add(linea)
                        linea = String.Empty
                        linea &= FormatString("(" & DG.dimInferior & "*" & DG.dimSuperior & ")", Math.Floor(width / 3), Align.Left, False)
                        ' A row is charged only when cargo is "U", the repair value is positive
                        ' and the naviera id is not 7. Otherwise it shows "$ 0.00", or nothing
                        ' when prices are hidden.
                        If DG.cargo = "U" AndAlso DG.valorReparacion > 0 AndAlso inspeccion.guia.naviera.id <> 7 Then
                            ' The row amount is the repair value plus the surcharge. For example,
                            ' 100 + 20 prints "$ 120", and "##,##.##" drops trailing zeros and
                            ' uses the current culture's separators.
                            t = DG.valorReparacion
                            t += DG.sobrecargo
                            If Not ocultarPrecio Then linea &= "$ " & t.ToString("##,##.##")
                            linea &= vbCrLf
                            GlobalTotal += t
                            precioCargado = True
                        Else
                            If Not ocultarPrecio Then linea &= "$ 0.00"
                            linea &= vbCrLf
                        End If
                        outputBuffer.Add(linea)
                    Catch
                    End Try
                Next
                outputBuffer.Add(GetLine("-"c, width))
                lineaTotal = String.Empty
                If Not ocultarPrecio Then
                    lineaTotal &= "TOTAL: "
                    ' The total prints only if at least one row was charged and the sum is above
                    ' zero; otherwise "$ 0.00" appears.
                    If GlobalTotal > 0.0 And precioCargado Then
                        lineaTotal &= "$ " & GlobalTotal.ToString("##,##.##")
                    Else
                        lineaTotal &= "$ 0.00"
                    End If
                End If
                ' When ocultarPrecio is true lineaTotal stays empty, and an empty line is still added.
                outputBuffer.Add(lineaTotal)
            End If
            outputBuffer.Add(vbCrLf)
            outputBuffer.Add(vbCrLf)
            outputBuffer.Add(vbCrLf)
            ' Signature rule: width - 4 underscores centered in the page width, followed by the
            ' inspector's name.
            outputBuffer.Add(FormatString(GetLine("_"c, width - 4), width, Align.Center, True))
            outputBuffer.Add(FormatString(inspeccion.inspector, width, Align.Center, True))
            outputBuffer.Add(vbCrLf)
            outputBuffer.Add(vbCrLf)
            outputBuffer.Add(vbCrLf)
            outputBuffer.Add(FormatString(GetLine("_"c, width - 4), width, Align.Center, True))

            'Firma transportador
            outputBuffer.Add(FormatString("TRANSPORTADOR", width, Align.Center, True) & vbCrLf)

            Return outputBuffer

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Function

End Class
