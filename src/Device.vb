Imports System.Runtime.InteropServices
Imports HHP.PDTDevice
''' <summary>
''' Implementaciones detalladas de servicios windows
''' </summary>
''' <remarks></remarks>
''' <summary>
''' Shared wrapper over the handheld's power, keyboard, LED and hardware-info calls. Every member
''' catches its own exceptions and falls back to a default, so callers never see a failure, only 0,
''' False or nd.
''' </summary>
Public Class Device

#Region "CHECKERS"
    ''' <summary>
    ''' Ancho de display
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared widthDisplay As Short
#End Region

    ''' <summary>
    ''' The hardware strings below are fetched once and kept for the life of the process. Nothing
    ''' means not fetched yet; a fetch that throws leaves the field Nothing, so the next read tries
    ''' again.
    ''' </summary>
    Private Shared _CPLDVersion As String
    Private Shared _KernelDate As String
    Private Shared _KernelVersion As String
    Private Shared _ManufacturingDate As String
    Private Shared _ModelNumber As String
    Private Shared _SerialNumber As String
    Private Shared _PartNumber As String
    Private Shared _SpecialPartNumber As String

#Region "BATTERY"
    '1. BYTE Bits 0-2 are reserved and must be 0. ACLineStatus
    '   Value   Meaning
    '1   (Bit 0 on) The device is powered by AC line.

    '2. BYTE Bits 0-1 are reserved and must be 0. 
    '      Value   Meaning 
    '   1  (Bit 0 on) Short term battery life time is based on high load (for example, during active periods of device use). 
    '   2  (Bit 1 on) Battery is charging.For example an AC power source is connected to the device, or the docking cradle is charging the battery. 
    '   4  (Bit 2 on) Battery life time is estimated based on low load; for example, the device is in suspend mode or turned off. 

    '3. BYTE Can have a value of 0 to 100
    '      Value   Meaning 
    '  255This member is unknown. 
    '4. BYTE This member is reserved and must be 0. 
    '5. DWORD 
    '      Value Meaning 
    '   0xFFFFFFFF  This member is unknown. 
    '   0xFFFFFFFE  The lifetime is over 9999 minutes. 
    '6. DWORD 
    '      Value   Meaning 
    '  0xFFFFFFFF  This member is unknown. 
    '7. BYTE This member is reserved and must be 0. 
    '8. BYTE This member is reserved and must be 0. 
    '9. BYTE Can have a value of 0 to 100
    '     Value   Meaning 
    '  255 This member is unknown. 



    '1. BYTE ACLineStatus: The state of the power source. If this member is 0, then the device is running on the battery. If it is 1, 
    '   then the device is plugged into AC power. If it is 255, then the power source is unknown likely due to a problem.


    '2. BYTE BatteryFlag: The battery charge status. One or more of the following values. Added bit values if more than one:

    '   High: If 1, then the battery power is high. 
    '   Low: If 2, then the battery power is low. 
    '   Critical: If 4, then the battery power is critical. 
    '   Charging: If 8, then the battery is charging. 
    '   No Battery: If 128, then there is no system battery. 
    '   Unkown: If 255, then the status is unknown. 
    '   BatteryLifePercent: The percent of full battery's life remaining. Can have a value from 0 to 100 inclusive or 255 if the status is unknown.

    Public Class SYSTEM_POWER_STATUS_EX
        '1. BYTE Bits 0-2 are reserved and must be 0. ACLineStatus
        '   Value   Meaning
        '1   (Bit 0 on) The device is powered by AC line.

        Public ACLineStatus As Byte

        '2. BYTE Bits 0-1 are reserved and must be 0. 
        '      Value   Meaning 
        '   1  (Bit 0 on) Short term battery life time is based on high load (for example, during active periods of device use). 
        '   2  (Bit 1 on) Battery is charging.For example an AC power source is connected to the device, or the docking cradle is charging the battery. 
        '   4  (Bit 2 on) Battery life time is estimated based on low load; for example, the device is in suspend mode or turned off. 
        Public BatteryFlag As Byte

        '3. BYTE Can have a value of 0 to 100
        '      Value   Meaning 
        '  255This member is unknown. 
        Public BatteryLifePercent As Byte

        '4. BYTE This member is reserved and must be 0. 
        Public Reserved1 As Byte

        '5. DWORD 
        '      Value Meaning 
        '   0xFFFFFFFF  This member is unknown. 
        '   0xFFFFFFFE  The lifetime is over 9999 minutes. 
        Public BatteryLifeTime As Int32

        '6. DWORD 
        '      Value   Meaning 
        '  0xFFFFFFFF  This member is unknown. 
        Public BatteryFullLifeTime As Int32

        '7. BYTE This member is reserved and must be 0. 
        Public Reserved2 As Byte

        '8. BYTE This member is reserved and must be 0. 
        Public BackupBatteryFlag As Byte

        '9. BYTE Can have a value of 0 to 100
        '     Value   Meaning 
        '  255 This member is unknown. 
        Public BackupBatteryLifePercent As Byte

        '10. BYTE This member is reserved and must be 0. 
        Public Reserved3 As Byte

        '11. DWORD This member is unknown and must always be 0xFFFFFFFF. 
        Public BackupBatteryLifeTime As Int32

        '12. DWORD This member is unknown and must always be 0xFFFFFFFF. 
        Public BackupBatteryFullLifeTime As Int32
    End Class


    ''' <summary>
    ''' GetSystemPowerStatusEx2 fills these fields in declaration order, so their order and types
    ''' must match the native layout. Adding, removing or retyping a field changes Marshal.SizeOf,
    ''' which BackupBatteryLife passes as the buffer length and also expects back.
    ''' </summary>
    Public Class SYSTEM_POWER_STATUS_EX2

        '1. BYTE Bits 0-2 are reserved and must be 0. ACLineStatus
        '   Value   Meaning
        '1   (Bit 0 on) The device is powered by AC line.

        Public ACLineStatus As Byte

        '2. BYTE Bits 0-1 are reserved and must be 0. 
        '      Value   Meaning 
        '   1  (Bit 0 on) Short term battery life time is based on high load (for example, during active periods of device use). 
        '   2  (Bit 1 on) Battery is charging.For example an AC power source is connected to the device, or the docking cradle is charging the battery. 
        '   4  (Bit 2 on) Battery life time is estimated based on low load; for example, the device is in suspend mode or turned off. 
        Public BatteryFlag As Byte

        '3. BYTE Can have a value of 0 to 100
        '      Value   Meaning 
        '  255This member is unknown. 
        Public BatteryLifePercent As Byte

        '4. BYTE This member is reserved and must be 0. 
        Public Reserved1 As Byte

        '5. DWORD 
        '      Value Meaning 
        '   0xFFFFFFFF  This member is unknown. 
        '   0xFFFFFFFE  The lifetime is over 9999 minutes. 
        Public BatteryLifeTime As Int32

        '6. DWORD 
        '      Value   Meaning 
        '  0xFFFFFFFF  This member is unknown. 
        Public BatteryFullLifeTime As Int32

        '7. BYTE This member is reserved and must be 0. 
        Public Reserved2 As Byte

        '8. BYTE This member is reserved and must be 0. 
        Public BackupBatteryFlag As Byte

        '9. BYTE Can have a value of 0 to 100
        '     Value   Meaning 
        '  255 This member is unknown. 
        Public BackupBatteryLifePercent As Byte

        '10. BYTE This member is reserved and must be 0. 
        Public Reserved3 As Byte

        '11. DWORD This member is unknown and must always be 0xFFFFFFFF. 
        Public BackupBatteryLifeTime As Int32

        '12. DWORD This member is unknown and must always be 0xFFFFFFFF. 
        Public BackupBatteryFullLifeTime As Int32

        '13. INT A positive value indicates the voltage in milli-volts when the device is charging. A negative value indicates the voltage immediately after the device is unplugged. A value of 0 (zero) indicates the voltage is unknown. 
        Public BatteryVoltage As Int32

        '14. INT A positive value indicates the current when the device is charging. A negative value indicates the current immediately after the device is unplugged. A value of 0 (zero) indicates the current is unknown. 
        Public BatteryCurrent As Int32

        '15. INT A negative value indicates the average current drain of the device when the device is not charging. A value of 0 (zero) indicates the average current is unknown. 
        Public BatteryAverageCurrent As Int32

        '16. INT The average measurement interval, in milliseconds, for the BatteryAverageCurrent member. A value of 0 (zero) indicates the average interval is unknown. 
        Public BatteryAverageInterval As Int32

        '17. INT mAh- Ampere- Hours consumed. Indicates the amount of battery drain in milli-amps per hour.This allows an application to track the approximate power used by the device. This value is not reset automatically when the device is charged and must be managed by the OEM. 1 mAh
        '   consumed = mAh Drain * (charge level 1 - charge level 2) / 100
        Public BatterymAHourConsumed As Int32

        '18. INT A value of 0 (zero) indicates the battery temperature is unknown. 
        Public BatteryTemperature As Int32

        '19. INT A positive value indicates the voltage in milli-volts when the device is charging. A negative value indicates the voltage immediately after the device is unplugged. A value of 0 (zero) indicates the voltage is unknown. 
        Public BackupBatteryVoltage As Int32

        '20. BYTE Defined by the BATTERY_CHEMISTRY enumeration type.This member is unknown 255 (0xFF).

        Public BatteryChemistry As Byte
    End Class
#End Region


    ''' <summary>
    ''' Success is read as a return of exactly 1. With fUpdate False the call returns the values the
    ''' system already holds instead of forcing a new read from the battery driver.
    ''' </summary>
    Private Declare Auto Function GetSystemPowerStatusEx Lib "coredll" Alias "GetSystemPowerStatusEx" ( _
            ByVal lpSystemPowerStatus As SYSTEM_POWER_STATUS_EX, _
            ByVal fUpdate As Boolean) As UInt32

    ''' <summary>
    ''' Returns the number of bytes written into the structure; zero means the call failed.
    ''' </summary>
    Private Declare Auto Function GetSystemPowerStatusEx2 Lib "coredll" Alias "GetSystemPowerStatusEx2" ( _
            ByVal lpSystemPowerStatus As SYSTEM_POWER_STATUS_EX2, _
 ByVal dwLen As UInt32, _
            ByVal fUpdate As Boolean) As UInt32

    Public Shared fecha As Date = Nothing
    Public Shared fechaStatus As Boolean = False
    ''' <summary>
    ''' Text returned by the hardware-info properties when the underlying query throws.
    ''' </summary>
    Public Shared nd As String = "No disponible"

    ''' <summary>
    ''' Muestra en la etiqueta el estado de la tecla NumLock
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub NumLookTriger(ByRef lbl As Label)
        ' The label shows "1" in NumColor when NumLock is on and "A" in AlphaColor otherwise. A
        ' failed key-state read counts as off, so the label then shows "A".
        If NumlockKeyState Then
            lbl.ForeColor = _Definitions.NumColor
            lbl.Text = "1"
        Else
            lbl.ForeColor = _Definitions.AlphaColor
            lbl.Text = "A"
        End If
    End Sub

    ''' <summary>
    ''' Porcentaje de batería principal | 0% a 100%
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property BatteryLife() As Integer
        Get
            ' Stays 0 when the call does not return 1, so 0 covers both an empty battery and a
            ' status that could not be read.
            Dim result As Integer

            Try
                Dim bat_Ex As New SYSTEM_POWER_STATUS_EX

                If (System.Convert.ToInt32(GetSystemPowerStatusEx(bat_Ex, False)) = 1) Then
                    ' Values above 100, including 255 for unknown, are reported as 100.
                    Dim vRet As Integer = bat_Ex.BatteryLifePercent
                    If (vRet < 0) Then
                        result = 0
                    ElseIf (vRet > 100) Then
                        result = 100
                    Else
                        result = vRet
                    End If
                End If

            Catch ex As Exception
                System.Diagnostics.Debug.WriteLine("BatteryLife" + ex.Message)
                result = 0
            End Try
            Return result

        End Get

    End Property

    ''' <summary>
    ''' Porcentaje de batería de respaldo | 0% a 100%
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property BackupBatteryLife() As Integer
        Get
            Dim result As Integer
            Try
                Dim bat_Ex2 As New SYSTEM_POWER_STATUS_EX2

                ' Only a return equal to the full structure size counts as success. If the native
                ' side writes fewer bytes than Marshal.SizeOf reports, result stays 0.
                If (System.Convert.ToInt32(GetSystemPowerStatusEx2(bat_Ex2, System.Convert.ToUInt32(Marshal.SizeOf(bat_Ex2)), False)) = Marshal.SizeOf(bat_Ex2)) Then
                    ' Same clamping as BatteryLife: 255 for unknown is reported as 100.
                    Dim vRet As Integer = bat_Ex2.BackupBatteryLifePercent
                    If (vRet < 0) Then
                        result = 0
                    ElseIf (vRet > 100) Then
                        result = 100
                    Else
                        result = vRet
                    End If
                End If
            Catch ex As Exception
                System.Diagnostics.Debug.WriteLine("BackupBatteryLife" + ex.Message)
                result = 0
            End Try
            Return result
        End Get
    End Property

    ''' <summary>
    ''' El dispositivo esta en alimentación AC
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property ACLineStatus() As Boolean
        Get
            Dim result As Boolean
            Try
                ' Read through UtilMethods rather than the power-status structures. An error reads
                ' as False, the same as running on battery.
                result = UtilMethods.GetACLineStatus()
            Catch ex As Exception
                result = False
            End Try
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Estado de la tecla NumLock | True=ON False=OFF
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Property NumlockKeyState() As Boolean
        Get
            Dim result As Boolean
            Try
                result = UtilMethods.GetNumlockKeyState()
            Catch
                result = False
            End Try
            Return result
        End Get
        Set(ByVal Value As Boolean)
            ' Failures are swallowed, so the caller gets no sign that the key state was left
            ' unchanged; reading NumlockKeyState afterwards is the only check.
            Try
                UtilMethods.SetNumlockKeyState(Value)
            Catch
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Estado de la tecla CapsLock | True=ON False=OFF
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Property CapslockKeyState() As Boolean
        Get

            Dim result As Boolean
            Try
                result = UtilMethods.GetCapslockKeyState()
            Catch
                result = False
            End Try
            Return result
        End Get
        Set(ByVal Value As Boolean)
            Try
                ' Same silent failure as the NumLock setter.
                UtilMethods.SetCapslockKeyState(Value)
            Catch
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Versión del firmware de lógica programable
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property CPLDVersion() As String
        Get
            Try
                ' Only a successful result is cached. An exception returns nd without storing it,
                ' so a later read retries the hardware query.
                If _CPLDVersion Is Nothing Then
                    _CPLDVersion = UtilMethods.GetCPLDVersion()
                End If
                Return _CPLDVersion
            Catch ex As Exception
                Return nd
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Fecha del kernel de windows
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property KernelDate() As String
        Get
            Try
                If _KernelDate Is Nothing Then
                    _KernelDate = UtilMethods.GetKernelDate()
                End If
                Return _KernelDate
            Catch ex As Exception
                Return nd
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Version del kernel de windows
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property KernelVersion() As String
        Get
            Try
                If _KernelVersion Is Nothing Then
                    _KernelVersion = UtilMethods.GetKernelVersion()
                End If
                Return _KernelVersion
            Catch ex As Exception
                Return nd
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Fecha de fabricación del dispositivo
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property ManufacturingDate() As String
        Get
            Try
                If _ManufacturingDate Is Nothing Then
                    _ManufacturingDate = UtilMethods.GetManufacturingDate()
                End If
                Return _ManufacturingDate
            Catch ex As Exception
                Return nd
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Numero de modelo del dispositivo PDT
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property ModelNumber() As String
        Get
            Try
                If _ModelNumber Is Nothing Then
                    ' The model number is converted with ToString before caching, so the cached
                    ' value is text like the other fields.
                    _ModelNumber = UtilMethods.GetModelNumber().ToString
                End If
                Return _ModelNumber
            Catch ex As Exception
                Return nd
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Numero serial del dispositivo
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property SerialNumber() As String
        Get
            Try
                If _SerialNumber Is Nothing Then
                    _SerialNumber = UtilMethods.GetSerialNumber()
                End If
                Return _SerialNumber
            Catch ex As Exception
                Return nd
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Numero de parte del dispositivo
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property PartNumber() As String
        Get
            Try
                If _PartNumber Is Nothing Then
                    _PartNumber = UtilMethods.GetPartNumber()
                End If
                Return _PartNumber
            Catch ex As Exception
                Return nd
            End Try
        End Get
    End Property

    ''' <summary>
    ''' numero de parte especial
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property SpecialPartNumber() As String
        Get
            Try
                If _SpecialPartNumber Is Nothing Then
                    _SpecialPartNumber = UtilMethods.GetSpecialPartNumber()
                End If
                Return _SpecialPartNumber
            Catch ex As Exception
                Return nd
            End Try
        End Get
    End Property


#Region "METODOS"


    ''' <summary>
    ''' Activa el led izquierdo a voluntad
    ''' </summary>
    ''' <param name="state">True=ON/False=OFF</param>
    ''' <remarks></remarks>
    Public Shared Sub LedLeftStatus(ByVal state As Boolean)
        ' LED errors are ignored, so a call may leave the LED unchanged with no indication.
        Try
            If state Then
                UtilMethods.SetLedStatus(UtilMethods.LedSelect.LEDLeft, UtilMethods.LedFlags.LEDOn)
            Else
                UtilMethods.SetLedStatus(UtilMethods.LedSelect.LEDLeft, UtilMethods.LedFlags.LEDOff)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Activa el led derecho a voluntad
    ''' </summary>
    ''' <param name="state">True=ON/False=OFF</param>
    ''' <remarks></remarks>
    Public Shared Sub LedRightStatus(ByVal state As Boolean)
        Try
            If state Then
                UtilMethods.SetLedStatus(UtilMethods.LedSelect.LEDRight, UtilMethods.LedFlags.LEDOn)
            Else
                UtilMethods.SetLedStatus(UtilMethods.LedSelect.LEDRight, UtilMethods.LedFlags.LEDOff)
            End If
        Catch
        End Try
    End Sub


#End Region


End Class
