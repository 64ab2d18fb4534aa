' Lists the serial ports that belong to one particular USB device, by matching two registry areas.
' Port names come from the values of the SerialComm device map, and the device's own port names
' come from each instance's Device Parameters. Only names found in both lists are added to
' cboxCOMPort. blnCOMPortCheck shows whether the saved port is among them.
Imports Microsoft.Win32

Module modRegistry
    Public Sub prRegistryCheck()
        Dim RegKey As RegistryKey
        Dim PortSubkey As RegistryKey = Nothing
        Dim DeviceSubkey As RegistryKey = Nothing
        Dim i As Integer
        Dim ii As Integer
        Dim RegistryKeyPort() As String
        Dim RegistryKeyDevice() As String

        Try
            RegKey = Registry.LocalMachine.OpenSubKey("Hardware\DeviceMap\SerialComm")
            PortSubkey = RegKey
            If PortSubkey IsNot Nothing Then
                ' Holds each value's data, the port name such as COM3, not the value name.
                ReDim RegistryKeyPort(PortSubkey.ValueCount)
                For i = 0 To PortSubkey.ValueCount - 1
                    RegistryKeyPort(i) = PortSubkey.GetValue(PortSubkey.GetValueNames(i)).ToString
                Next
            End If

            RegKey = Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Enum\USB\VID_0483&PID_5740")
            DeviceSubkey = RegKey
            If DeviceSubkey IsNot Nothing Then
                ReDim RegistryKeyDevice(DeviceSubkey.SubKeyCount)
                For i = 0 To DeviceSubkey.SubKeyCount - 1
                    RegKey = Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Enum\USB\VID_0483&PID_5740\" & DeviceSubkey.GetSubKeyNames(i) & "\Device Parameters")
                    ' Each instance subkey of the device records its assigned port under PortName.
                    RegistryKeyDevice(i) = RegKey.GetValue("PortName").ToString
                    RegKey.Close()
                Next
            End If

            ' Cleared first so that when either key is missing the list stays empty and the flag
            ' stays False.
            blnCOMPortCheck = False
            cboxCOMPort.Items.Clear()
            If PortSubkey IsNot Nothing AndAlso DeviceSubkey IsNot Nothing Then
                For ii = 0 To DeviceSubkey.SubKeyCount - 1
                    For i = 0 To PortSubkey.ValueCount - 1
                        ' Example: ports COM1 and COM3 with device port COM3 adds only COM3.
                        If RegistryKeyPort(i) = RegistryKeyDevice(ii) Then
                            cboxCOMPort.Items.Add(RegistryKeyPort(i))
                            If RegistryKeyPort(i) = My.Settings.cnstCOMPort Then blnCOMPortCheck = True
                        End If
                    Next
                Next
            End If

        Catch ex As Exception
            prError_Information()
            prError_Message("modRegistry - prRegistryCheck", ex.Message & ex.StackTrace)
        Finally
            ' Closed in Finally so the handles are released even when a read throws.
            If PortSubkey IsNot Nothing Then PortSubkey.Close()
            If DeviceSubkey IsNot Nothing Then DeviceSubkey.Close()
        End Try
    End Sub

End Module
