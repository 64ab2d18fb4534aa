' Prepares the COM port picker after a scan, enables opening once a port is picked, and switches
' the calculator and status bar between metric and imperial units. The scan runs prRegistryCheck
' before it reads blnCOMPortCheck, then closes the port and clears the stored hardware details
' before the picker is set up. All three routines work on shared module controls and fields, and
' they log through prLogging in English or Czech.
Imports System.IO,
       System.Text,
       System.Security.Cryptography,
       System.Math,
       Ionic.Zip

Partial Module modProcFunc

#Region "COM port scan"

    ''' <summary>
    ''' COM port scan.
    ''' </summary>
    Public Sub prCOMPort_Scan()
        Try
            If strLanguage = "EN" Then prLogging(fnDT() & " - COM port scan")
            If strLanguage = "CZ" Then prLogging(fnDT() & " - COM port hledani")

            If strLanguage = "EN" Then frmMain.sbarStatusInfo_Information.Text = "Please wait - program scanning COM ports!!!"
            If strLanguage = "CZ" Then frmMain.sbarStatusInfo_Information.Text = "Prosím počkejte - program prohledává COM porty!!!"

            prRegistryCheck()

            ' The port is closed before the serial number, firmware, default function and
            ' calibration are cleared, so these fields never describe a connection that is still
            ' open.
            frmMain.COMPort.Close()

            iHardwareStatus = 0
            txtHardware_SerialNumber = ""
            txtHardware_Firmware = ""
            txtHardware_DefaultFunction = ""
            txtHardware_Calibration = ""

            ' When the check passes, the picker shows the port saved in settings and both controls
            ' are enabled. A lone listed port is auto-selected only on a first connection.
            If blnCOMPortCheck Then
                cboxCOMPort.Text = My.Settings.cnstCOMPort

                If strLanguage = "EN" Then frmMain.sbarStatusInfo_Information.Text = "Last time used port - " & My.Settings.cnstCOMPort & "."
                If strLanguage = "CZ" Then frmMain.sbarStatusInfo_Information.Text = "Naposledy použitý port - " & My.Settings.cnstCOMPort & "."

                btnCOMPort_Open.Enabled = True
                cboxCOMPort.Enabled = True

                If cboxCOMPort.Items.Count = 1 And blnHardware_FirstConnection Then cboxCOMPort.SelectedIndex = 0
            Else
                If strLanguage = "EN" Then frmMain.sbarStatusInfo_Information.Text = ""
                If strLanguage = "CZ" Then frmMain.sbarStatusInfo_Information.Text = ""

                ' Without a saved port, the first listed port is selected when any exist. An empty
                ' list disables both the picker and the open button, so nothing can be opened.
                If cboxCOMPort.Items.Count <> 0 Then
                    cboxCOMPort.SelectedIndex = 0
                    cboxCOMPort.Enabled = True
                Else
                    btnCOMPort_Open.Enabled = False
                    cboxCOMPort.Enabled = False
                End If
            End If

            If strLanguage = "EN" Then prLogging(fnDT() & " - COM port scan ... DONE")
            If strLanguage = "CZ" Then prLogging(fnDT() & " - COM port hledani ... HOTOVO")
        Catch ex As Exception
            prError_Information()
            prError_Message("frmMain - btnCloseCOMPort_Click", ex.Message & ex.StackTrace)
        End Try
    End Sub

#End Region

#Region "COM port pick"

    ''' <summary>
    ''' COM port pick.
    ''' </summary>
    Public Sub prCOMPort_SelectedValueChanged()
        btnCOMPort_Open.Enabled = True
    End Sub

#End Region

#Region "Units"

    ''' <summary>
    ''' Show units.
    ''' </summary>
    ''' <param name="sUnits">Change units to unit.</param>
    Public Sub prCalculator_Units(ByVal sUnits As String)
        ' Any string other than "Metric" or "Imperial" leaves the unit label unchanged.
        Select Case sUnits
            Case "Metric"
                frmMain.sbarStatusInfo_Unit.Text = My.Resources.resLanguageResource.Units_Metric
            Case "Imperial"
                frmMain.sbarStatusInfo_Unit.Text = My.Resources.resLanguageResource.Units_Imperial
        End Select

        Select Case sUnits
            Case "Metric"
                ' Every branch copies the current values into the bck fields before the controls
                ' change, which keeps the previous pair available.
                bckCalculatorInput = genCalculatorInput
                bckCalculatorOutput = genCalculatorOutput

                If strLanguage = "EN" Then prLogging(fnDT() & " - unit metric")
                If strLanguage = "CZ" Then prLogging(fnDT() & " - jednotky metricke")

                ' Input is divided by 25.4 and output multiplied by 25.4, and the imperial branch
                ' does the reverse. For example, an input of 254 shows as 10 and an output of 2
                ' shows as 50.8.
                numCalculatorInput.Value = CDec(genCalculatorInput / 25.4F)
                numCalculatorOutput.Value = CDec(genCalculatorOutput * 25.4F)

                ' The sensor combo box and list view are refreshed after the values are set.
                prSensor_ComboBox_Show(0)
                prSensor_ListView_Show()
            Case "Imperial"
                bckCalculatorInput = genCalculatorInput
                bckCalculatorOutput = genCalculatorOutput

                If strLanguage = "EN" Then prLogging(fnDT() & " - unit imperial")
                If strLanguage = "CZ" Then prLogging(fnDT() & " - jednotky imperialni")

                numCalculatorOutput.Value = CDec(genCalculatorOutput / 25.4F)
                numCalculatorInput.Value = CDec(genCalculatorInput * 25.4F)

                prSensor_ComboBox_Show(0)
                prSensor_ListView_Show()
            ' An unknown unit string is logged as metric and copies both values across without
            ' conversion.
            Case Else
                bckCalculatorInput = genCalculatorInput
                bckCalculatorOutput = genCalculatorOutput

                If strLanguage = "EN" Then prLogging(fnDT() & " - unit metric")
                If strLanguage = "CZ" Then prLogging(fnDT() & " - jednotky metricke")

                numCalculatorOutput.Value = CDec(genCalculatorOutput)
                numCalculatorInput.Value = CDec(genCalculatorInput)

                prSensor_ComboBox_Show(0)
                prSensor_ListView_Show()
        End Select
    End Sub

#End Region

End Module
