' Stand-in for the handheld SDK's HHP.PDTDevice.UtilMethods: answers from this machine (kernel,
' machine id, power supply, firmware data when the machine has it); key locks and LEDs are kept here.
Namespace HHP.PDTDevice

    Public Class UtilMethods

        Public Enum LedSelect
            LEDLeft
            LEDRight
        End Enum

        Public Enum LedFlags
            LEDOff
            LEDOn
        End Enum

        Private Shared numlock As Boolean
        Private Shared capslock As Boolean
        Private Shared leds As New Hashtable

        ''' <summary>
        ''' True when a mains supply is online; with none listed, true unless a battery is discharging.
        ''' </summary>
        Public Shared Function GetACLineStatus() As Boolean
            Dim red As Boolean = False
            Dim hayRed As Boolean = False
            Dim descargando As Boolean = False
            Dim raiz As String = "/sys/class/power_supply"
            If Directory.Exists(raiz) Then
                For Each fuente As String In Directory.GetDirectories(raiz)
                    Dim tipo As String = Leer(fuente & "/type")
                    If tipo = "Mains" Then
                        hayRed = True
                        If Leer(fuente & "/online") = "1" Then red = True
                    ElseIf tipo = "Battery" AndAlso Leer(fuente & "/status") = "Discharging" Then
                        descargando = True
                    End If
                Next
            End If
            If hayRed Then Return red
            Return Not descargando
        End Function

        Public Shared Function GetNumlockKeyState() As Boolean
            Return numlock
        End Function

        Public Shared Sub SetNumlockKeyState(ByVal estado As Boolean)
            numlock = estado
        End Sub

        Public Shared Function GetCapslockKeyState() As Boolean
            Return capslock
        End Function

        Public Shared Sub SetCapslockKeyState(ByVal estado As Boolean)
            capslock = estado
        End Sub

        Public Shared Sub SetLedStatus(ByVal led As LedSelect, ByVal estado As LedFlags)
            leds(led) = estado
        End Sub

        ' The firmware and board data come from DMI; a machine without it throws, as a failed query does.
        Public Shared Function GetCPLDVersion() As String
            Return Leer("/sys/class/dmi/id/bios_version")
        End Function

        Public Shared Function GetManufacturingDate() As String
            Return Leer("/sys/class/dmi/id/bios_date")
        End Function

        Public Shared Function GetModelNumber() As String
            Return Leer("/sys/class/dmi/id/product_name")
        End Function

        Public Shared Function GetPartNumber() As String
            Return Leer("/sys/class/dmi/id/board_name")
        End Function

        Public Shared Function GetSpecialPartNumber() As String
            Return Leer("/sys/class/dmi/id/product_version")
        End Function

        ''' <summary>
        ''' The kernel's build stamp (uname -v), which carries its build date.
        ''' </summary>
        Public Shared Function GetKernelDate() As String
            Return Leer("/proc/sys/kernel/version")
        End Function

        Public Shared Function GetKernelVersion() As String
            Return Leer("/proc/sys/kernel/osrelease")
        End Function

        Public Shared Function GetSerialNumber() As String
            If File.Exists("/etc/machine-id") Then Return Leer("/etc/machine-id")
            Return Environment.MachineName
        End Function

        Private Shared Function Leer(ByVal archivo As String) As String
            Return File.ReadAllText(archivo).Trim()
        End Function

    End Class

End Namespace
