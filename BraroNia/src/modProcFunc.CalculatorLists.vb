' Builds the calculator's tables of unit labels and descriptive texts, loads a built-in sensor
' catalogue, and refills the calculator, DC-unit and ramp-setup combo boxes from those tables.
' Every list builder picks the metric or imperial string according to strUnit, so the tables must
' be filled before any builder reads them. The first index of arrCalculator is the input kind.
' Column 0 holds that input's own unit and text, and columns from 1 hold the outputs offered for
' it. Combo boxes list outputs starting at column 1, so a selected output position i is read back
' from column i + 1.
Partial Module modProcFunc
    ''' <summary>
    ''' Fills only the cells in use: three output columns for displacement, five for velocity and
    ''' eight for acceleration. Other columns keep their default strings, and the list builders skip
    ''' those. Texts come from the resource file, so they follow the UI culture, while the unit
    ''' strings are fixed literals.
    ''' </summary>
    Public Sub prCalculatorInputOutput()
        'show input & output with unit
        'input
        arrCalculator(enumCalculatorInput.Displacement, 0).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Input_Displacement
        ' Column 0 units are the input's sensitivity units, and they are the strings the input
        ' combo boxes display.
        arrCalculator(enumCalculatorInput.Displacement, 0).sUnit_EU = "mV / μm"
        arrCalculator(enumCalculatorInput.Displacement, 0).sUnit_US = "mV / mils"

        arrCalculator(enumCalculatorInput.Velocity, 0).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Input_Velocity
        arrCalculator(enumCalculatorInput.Velocity, 0).sUnit_EU = "mV / mm/s"
        arrCalculator(enumCalculatorInput.Velocity, 0).sUnit_US = "mV / inch/s"

        arrCalculator(enumCalculatorInput.Acceleration, 0).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Input_Acceleration
        arrCalculator(enumCalculatorInput.Acceleration, 0).sUnit_EU = "mV / g"
        arrCalculator(enumCalculatorInput.Acceleration, 0).sUnit_US = "mV / g"

        'output
        arrCalculator(enumCalculatorInput.Displacement, 1).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Output_Displacement_D_SMAX
        arrCalculator(enumCalculatorInput.Displacement, 1).sUnit_EU = "SMAX. [μm]"
        arrCalculator(enumCalculatorInput.Displacement, 1).sUnit_US = "SMAX. [mils]"

        arrCalculator(enumCalculatorInput.Displacement, 2).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Output_Displacement_D_0P
        arrCalculator(enumCalculatorInput.Displacement, 2).sUnit_EU = "0-P [μm]"
        arrCalculator(enumCalculatorInput.Displacement, 2).sUnit_US = "0-P [mils]"

        arrCalculator(enumCalculatorInput.Displacement, 3).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Output_Displacement_D_PP
        arrCalculator(enumCalculatorInput.Displacement, 3).sUnit_EU = "P-P [μm]"
        arrCalculator(enumCalculatorInput.Displacement, 3).sUnit_US = "P-P [mils]"

        arrCalculator(enumCalculatorInput.Velocity, 1).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Output_Velocity_V_RMS
        arrCalculator(enumCalculatorInput.Velocity, 1).sUnit_EU = "RMS [mm/s]"
        arrCalculator(enumCalculatorInput.Velocity, 1).sUnit_US = "RMS [inch/s]"

        arrCalculator(enumCalculatorInput.Velocity, 2).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Output_Velocity_V_0P
        arrCalculator(enumCalculatorInput.Velocity, 2).sUnit_EU = "0-P [mm/s]"
        arrCalculator(enumCalculatorInput.Velocity, 2).sUnit_US = "0-P [inch/s]"

        arrCalculator(enumCalculatorInput.Velocity, 3).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Output_Velocity_V_PP
        arrCalculator(enumCalculatorInput.Velocity, 3).sUnit_EU = "P-P [mm/s]"
        arrCalculator(enumCalculatorInput.Velocity, 3).sUnit_US = "P-P [inch/s]"

        ' A velocity input also offers displacement outputs in columns 4 and 5, so a velocity row
        ' lists five items.
        arrCalculator(enumCalculatorInput.Velocity, 4).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Output_Velocity_D_0P
        arrCalculator(enumCalculatorInput.Velocity, 4).sUnit_EU = "0-P [μm]"
        arrCalculator(enumCalculatorInput.Velocity, 4).sUnit_US = "0-P [mils]"

        arrCalculator(enumCalculatorInput.Velocity, 5).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Output_Velocity_D_PP
        arrCalculator(enumCalculatorInput.Velocity, 5).sUnit_EU = "P-P [μm]"
        arrCalculator(enumCalculatorInput.Velocity, 5).sUnit_US = "P-P [mils]"

        arrCalculator(enumCalculatorInput.Acceleration, 1).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Output_Acceleration_A_RMS
        arrCalculator(enumCalculatorInput.Acceleration, 1).sUnit_EU = "RMS [g]"
        arrCalculator(enumCalculatorInput.Acceleration, 1).sUnit_US = "RMS [g]"

        arrCalculator(enumCalculatorInput.Acceleration, 2).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Output_Acceleration_A_0P
        arrCalculator(enumCalculatorInput.Acceleration, 2).sUnit_EU = "0-P [g]"
        arrCalculator(enumCalculatorInput.Acceleration, 2).sUnit_US = "0-P [g]"

        arrCalculator(enumCalculatorInput.Acceleration, 3).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Output_Acceleration_A_PP
        arrCalculator(enumCalculatorInput.Acceleration, 3).sUnit_EU = "P-P [g]"
        arrCalculator(enumCalculatorInput.Acceleration, 3).sUnit_US = "P-P [g]"

        ' From column 4 on, the acceleration row offers velocity and then displacement outputs,
        ' giving eight items in total.
        arrCalculator(enumCalculatorInput.Acceleration, 4).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Output_Acceleration_V_RMS
        arrCalculator(enumCalculatorInput.Acceleration, 4).sUnit_EU = "RMS [mm/s]"
        arrCalculator(enumCalculatorInput.Acceleration, 4).sUnit_US = "RMS [inch/s]"

        arrCalculator(enumCalculatorInput.Acceleration, 5).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Output_Acceleration_V_0P
        arrCalculator(enumCalculatorInput.Acceleration, 5).sUnit_EU = "0-P [mm/s]"
        arrCalculator(enumCalculatorInput.Acceleration, 5).sUnit_US = "0-P [inch/s]"

        arrCalculator(enumCalculatorInput.Acceleration, 6).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Output_Acceleration_V_PP
        arrCalculator(enumCalculatorInput.Acceleration, 6).sUnit_EU = "P-P [mm/s]"
        arrCalculator(enumCalculatorInput.Acceleration, 6).sUnit_US = "P-P [inch/s]"

        arrCalculator(enumCalculatorInput.Acceleration, 7).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Output_Acceleration_D_0P
        arrCalculator(enumCalculatorInput.Acceleration, 7).sUnit_EU = "0-P [μm]"
        arrCalculator(enumCalculatorInput.Acceleration, 7).sUnit_US = "0-P [mils]"

        arrCalculator(enumCalculatorInput.Acceleration, 8).sText = My.Resources.resLanguageResource.ModeSignal_Calculator_Output_Acceleration_D_PP
        arrCalculator(enumCalculatorInput.Acceleration, 8).sUnit_EU = "P-P [μm]"
        arrCalculator(enumCalculatorInput.Acceleration, 8).sUnit_US = "P-P [mils]"

    End Sub

    ''' <summary>
    ''' Sets the EU/US unit pair for each DC output kind. prCalculatorCurrentDCCreate_Unit reads
    ''' this array at index + 1, so whatever sits at index 0 is never listed there.
    ''' </summary>
    Public Sub prCalculatorCurrentDCUnit_Output()
        arrCalculatorCurrentDCUnit_Output(enumCalculatorCurrentDCUnitOutput.DCD).sUnit_EU = "μm"
        arrCalculatorCurrentDCUnit_Output(enumCalculatorCurrentDCUnitOutput.DCD).sUnit_US = "mils"

        arrCalculatorCurrentDCUnit_Output(enumCalculatorCurrentDCUnitOutput.DCV).sUnit_EU = "mm/s"
        arrCalculatorCurrentDCUnit_Output(enumCalculatorCurrentDCUnitOutput.DCV).sUnit_US = "inch/s"

        arrCalculatorCurrentDCUnit_Output(enumCalculatorCurrentDCUnitOutput.DCA).sUnit_EU = "g"
        arrCalculatorCurrentDCUnit_Output(enumCalculatorCurrentDCUnitOutput.DCA).sUnit_US = "g"

        ' Unlike the other pairs, this one switches the unit itself between modes, °C in metric
        ' and K in imperial, rather than a length scale.
        arrCalculatorCurrentDCUnit_Output(enumCalculatorCurrentDCUnitOutput.DCN).sUnit_EU = "°C"
        arrCalculatorCurrentDCUnit_Output(enumCalculatorCurrentDCUnitOutput.DCN).sUnit_US = "K"

        ' Gap uses mm in both modes, so switching strUnit leaves this item's text unchanged.
        arrCalculatorCurrentDCUnit_Output(enumCalculatorCurrentDCUnitOutput.DCGap).sUnit_EU = "mm"
        arrCalculatorCurrentDCUnit_Output(enumCalculatorCurrentDCUnitOutput.DCGap).sUnit_US = "mm"

        arrCalculatorCurrentDCUnit_Output(enumCalculatorCurrentDCUnitOutput.DCCal).sUnit_EU = "???"
        arrCalculatorCurrentDCUnit_Output(enumCalculatorCurrentDCUnitOutput.DCCal).sUnit_US = "???"
    End Sub

    ''' <summary>
    ''' Resets every slot from 0 to cnstCalculatorSensor_Max inclusive to an inactive, unnamed
    ''' sensor. Each slot gets zero sensitivity in both unit systems and is typed as displacement
    ''' input with SMAX output.
    ''' </summary>
    Public Sub prCalculatorSensor_Clear()
        Dim iIndex As Integer
        For iIndex = 0 To cnstCalculatorSensor_Max
            arrCalculatorSensor(iIndex).sActive = False
            arrCalculatorSensor(iIndex).sName = ""
            arrCalculatorSensor(iIndex).sSensitivity_EU = 0
            arrCalculatorSensor(iIndex).sSensitivity_US = 0
            arrCalculatorSensor(iIndex).sTypeInput = enumCalculatorInput.Displacement
            arrCalculatorSensor(iIndex).sTypeOutput = enumCalculatorOutputDisplacement.D_SMAX
        Next iIndex
    End Sub

    ''' <summary>
    ''' Writes the built-in sensor catalogue into arrSensor, then overwrites the working list
    ''' arrCalculatorSensor from it slot by slot. Whatever arrCalculatorSensor held before is
    ''' replaced, whether or not prCalculatorSensor_Clear ran first.
    ''' </summary>
    Public Sub prSensor_ImportDefaultList()
        'sensor
        arrSensor(enumCalculatorSensor.PR6422).sActive = True
        arrSensor(enumCalculatorSensor.PR6422).sName = "PR6422"
        arrSensor(enumCalculatorSensor.PR6422).sSensitivity_EU = 16
        ' The imperial sensitivity is derived as EU × 25.4, because one mil is 25.4 μm, and then
        ' rounded to the configured decimal places. For example, 16 mV/μm becomes 406.4 mV/mils
        ' before rounding.
        arrSensor(enumCalculatorSensor.PR6422).sSensitivity_US = Math.Round((arrSensor(enumCalculatorSensor.PR6422).sSensitivity_EU * 25.4F), My.Settings.cnstCalculatorInput_DecimalPlaces)
        arrSensor(enumCalculatorSensor.PR6422).sTypeInput = enumCalculatorInput.Displacement
        arrSensor(enumCalculatorSensor.PR6422).sTypeOutput = enumCalculatorOutputDisplacement.D_PP

        arrSensor(enumCalculatorSensor.PR6423).sActive = True
        arrSensor(enumCalculatorSensor.PR6423).sName = "PR6423"
        arrSensor(enumCalculatorSensor.PR6423).sSensitivity_EU = 8
        ' The same derivation: 8 × 25.4 gives 203.2 mV/mils before rounding.
        arrSensor(enumCalculatorSensor.PR6423).sSensitivity_US = Math.Round((arrSensor(enumCalculatorSensor.PR6423).sSensitivity_EU * 25.4F), My.Settings.cnstCalculatorInput_DecimalPlaces)
        arrSensor(enumCalculatorSensor.PR6423).sTypeInput = enumCalculatorInput.Displacement
        arrSensor(enumCalculatorSensor.PR6423).sTypeOutput = enumCalculatorOutputDisplacement.D_PP

        arrSensor(enumCalculatorSensor.PR6424).sActive = True
        arrSensor(enumCalculatorSensor.PR6424).sName = "PR6424"
        arrSensor(enumCalculatorSensor.PR6424).sSensitivity_EU = 4
        arrSensor(enumCalculatorSensor.PR6424).sSensitivity_US = Math.Round((arrSensor(enumCalculatorSensor.PR6424).sSensitivity_EU * 25.4F), My.Settings.cnstCalculatorInput_DecimalPlaces)
        arrSensor(enumCalculatorSensor.PR6424).sTypeInput = enumCalculatorInput.Displacement
        arrSensor(enumCalculatorSensor.PR6424).sTypeOutput = enumCalculatorOutputDisplacement.D_PP

        arrSensor(enumCalculatorSensor.PR6425).sActive = True
        arrSensor(enumCalculatorSensor.PR6425).sName = "PR6425"
        arrSensor(enumCalculatorSensor.PR6425).sSensitivity_EU = 4
        arrSensor(enumCalculatorSensor.PR6425).sSensitivity_US = Math.Round((arrSensor(enumCalculatorSensor.PR6425).sSensitivity_EU * 25.4F), My.Settings.cnstCalculatorInput_DecimalPlaces)
        arrSensor(enumCalculatorSensor.PR6425).sTypeInput = enumCalculatorInput.Displacement
        arrSensor(enumCalculatorSensor.PR6425).sTypeOutput = enumCalculatorOutputDisplacement.D_PP

        arrSensor(enumCalculatorSensor.PR6426).sActive = True
        arrSensor(enumCalculatorSensor.PR6426).sName = "PR6426"
        arrSensor(enumCalculatorSensor.PR6426).sSensitivity_EU = 2
        arrSensor(enumCalculatorSensor.PR6426).sSensitivity_US = Math.Round((arrSensor(enumCalculatorSensor.PR6426).sSensitivity_EU * 25.4F), My.Settings.cnstCalculatorInput_DecimalPlaces)
        arrSensor(enumCalculatorSensor.PR6426).sTypeInput = enumCalculatorInput.Displacement
        arrSensor(enumCalculatorSensor.PR6426).sTypeOutput = enumCalculatorOutputDisplacement.D_PP

        arrSensor(enumCalculatorSensor.EZ1050).sActive = True
        arrSensor(enumCalculatorSensor.EZ1050).sName = "EZ1050"
        arrSensor(enumCalculatorSensor.EZ1050).sSensitivity_EU = 16
        arrSensor(enumCalculatorSensor.EZ1050).sSensitivity_US = Math.Round((arrSensor(enumCalculatorSensor.EZ1050).sSensitivity_EU * 25.4F), My.Settings.cnstCalculatorInput_DecimalPlaces)
        arrSensor(enumCalculatorSensor.EZ1050).sTypeInput = enumCalculatorInput.Displacement
        arrSensor(enumCalculatorSensor.EZ1050).sTypeOutput = enumCalculatorOutputDisplacement.D_PP

        arrSensor(enumCalculatorSensor.EZ1080).sActive = True
        arrSensor(enumCalculatorSensor.EZ1080).sName = "EZ1080"
        arrSensor(enumCalculatorSensor.EZ1080).sSensitivity_EU = 8
        arrSensor(enumCalculatorSensor.EZ1080).sSensitivity_US = Math.Round((arrSensor(enumCalculatorSensor.EZ1080).sSensitivity_EU * 25.4F), My.Settings.cnstCalculatorInput_DecimalPlaces)
        arrSensor(enumCalculatorSensor.EZ1080).sTypeInput = enumCalculatorInput.Displacement
        arrSensor(enumCalculatorSensor.EZ1080).sTypeOutput = enumCalculatorOutputDisplacement.D_PP

        'velocity
        arrSensor(enumCalculatorSensor.W793).sActive = True
        arrSensor(enumCalculatorSensor.W793).sName = "W793"
        arrSensor(enumCalculatorSensor.W793).sSensitivity_EU = 100
        arrSensor(enumCalculatorSensor.W793).sSensitivity_US = 100
        arrSensor(enumCalculatorSensor.W793).sTypeInput = enumCalculatorInput.Acceleration
        arrSensor(enumCalculatorSensor.W793).sTypeOutput = enumCalculatorOutputVelocity.V_RMS

        arrSensor(enumCalculatorSensor.W786A).sActive = True
        arrSensor(enumCalculatorSensor.W786A).sName = "W786A"
        arrSensor(enumCalculatorSensor.W786A).sSensitivity_EU = 100
        arrSensor(enumCalculatorSensor.W786A).sSensitivity_US = 100
        arrSensor(enumCalculatorSensor.W786A).sTypeInput = enumCalculatorInput.Acceleration
        arrSensor(enumCalculatorSensor.W786A).sTypeOutput = enumCalculatorOutputVelocity.V_RMS

        arrSensor(enumCalculatorSensor.W793V).sActive = True
        arrSensor(enumCalculatorSensor.W793V).sName = "W793V"
        ' For this sensor and the next two, the US sensitivity is a fixed literal rather than EU ×
        ' 25.4, so changing the EU value here does not update it.
        arrSensor(enumCalculatorSensor.W793V).sSensitivity_EU = 3.94
        arrSensor(enumCalculatorSensor.W793V).sSensitivity_US = 100
        arrSensor(enumCalculatorSensor.W793V).sTypeInput = enumCalculatorInput.Velocity
        arrSensor(enumCalculatorSensor.W793V).sTypeOutput = enumCalculatorOutputVelocity.V_RMS

        arrSensor(enumCalculatorSensor.W793V_5).sActive = True
        arrSensor(enumCalculatorSensor.W793V_5).sName = "W793V-5"
        arrSensor(enumCalculatorSensor.W793V_5).sSensitivity_EU = 19.7
        arrSensor(enumCalculatorSensor.W793V_5).sSensitivity_US = 500
        arrSensor(enumCalculatorSensor.W793V_5).sTypeInput = enumCalculatorInput.Velocity
        arrSensor(enumCalculatorSensor.W793V_5).sTypeOutput = enumCalculatorOutputVelocity.V_RMS

        arrSensor(enumCalculatorSensor.W793V_35).sActive = True
        arrSensor(enumCalculatorSensor.W793V_35).sName = "W793V-35"
        arrSensor(enumCalculatorSensor.W793V_35).sSensitivity_EU = 3.94
        arrSensor(enumCalculatorSensor.W793V_35).sSensitivity_US = 100
        arrSensor(enumCalculatorSensor.W793V_35).sTypeInput = enumCalculatorInput.Velocity
        arrSensor(enumCalculatorSensor.W793V_35).sTypeOutput = enumCalculatorOutputVelocity.V_RMS

        arrSensor(enumCalculatorSensor.PR9268_020).sActive = True
        arrSensor(enumCalculatorSensor.PR9268_020).sName = "PR9268/20"
        arrSensor(enumCalculatorSensor.PR9268_020).sSensitivity_EU = 28.5
        ' Here the US value is computed again: 28.5 mV per mm/s × 25.4 gives 723.9 mV per inch/s
        ' before rounding.
        arrSensor(enumCalculatorSensor.PR9268_020).sSensitivity_US = Math.Round((arrSensor(enumCalculatorSensor.PR9268_020).sSensitivity_EU * 25.4F), My.Settings.cnstCalculatorInput_DecimalPlaces)
        arrSensor(enumCalculatorSensor.PR9268_020).sTypeInput = enumCalculatorInput.Velocity
        arrSensor(enumCalculatorSensor.PR9268_020).sTypeOutput = enumCalculatorOutputVelocity.V_RMS

        arrSensor(enumCalculatorSensor.PR9268_030).sActive = True
        arrSensor(enumCalculatorSensor.PR9268_030).sName = "PR9268/30"
        arrSensor(enumCalculatorSensor.PR9268_030).sSensitivity_EU = 28.5
        arrSensor(enumCalculatorSensor.PR9268_030).sSensitivity_US = Math.Round((arrSensor(enumCalculatorSensor.PR9268_030).sSensitivity_EU * 25.4F), My.Settings.cnstCalculatorInput_DecimalPlaces)
        arrSensor(enumCalculatorSensor.PR9268_030).sTypeInput = enumCalculatorInput.Velocity
        arrSensor(enumCalculatorSensor.PR9268_030).sTypeOutput = enumCalculatorOutputVelocity.V_RMS

        arrSensor(enumCalculatorSensor.PR9268_060).sActive = True
        arrSensor(enumCalculatorSensor.PR9268_060).sName = "PR9268/60"
        arrSensor(enumCalculatorSensor.PR9268_060).sSensitivity_EU = 22
        arrSensor(enumCalculatorSensor.PR9268_060).sSensitivity_US = Math.Round((arrSensor(enumCalculatorSensor.PR9268_060).sSensitivity_EU * 25.4F), My.Settings.cnstCalculatorInput_DecimalPlaces)
        arrSensor(enumCalculatorSensor.PR9268_060).sTypeInput = enumCalculatorInput.Velocity
        arrSensor(enumCalculatorSensor.PR9268_060).sTypeOutput = enumCalculatorOutputVelocity.V_RMS

        arrSensor(enumCalculatorSensor.PR9266).sActive = True
        arrSensor(enumCalculatorSensor.PR9266).sName = "PR9266"
        arrSensor(enumCalculatorSensor.PR9266).sSensitivity_EU = 30
        arrSensor(enumCalculatorSensor.PR9266).sSensitivity_US = Math.Round((arrSensor(enumCalculatorSensor.PR9266).sSensitivity_EU * 25.4F), My.Settings.cnstCalculatorInput_DecimalPlaces)
        arrSensor(enumCalculatorSensor.PR9266).sTypeInput = enumCalculatorInput.Velocity
        arrSensor(enumCalculatorSensor.PR9266).sTypeOutput = enumCalculatorOutputVelocity.V_RMS

        Dim iIndex As Integer
        ' The copy covers every index up to cnstCalculatorSensor_Max, including indices that get
        ' no entry above; those carry whatever arrSensor holds at them.
        For iIndex = 0 To cnstCalculatorSensor_Max
            arrCalculatorSensor(iIndex) = arrSensor(iIndex)
        Next iIndex
    End Sub

    ''' <summary>
    ''' Rebuilds the DC unit combo box from arrCalculatorCurrentDCUnit_Output and selects iUnit.
    ''' iUnit is a position in the rebuilt list, so it matches array entry iUnit + 1 only while no
    ''' earlier entry has an empty unit string.
    ''' </summary>
    Public Sub prCalculatorCurrentDCCreate_Unit(ByVal iUnit As UInt16)
        Try
            ' BeginUpdate and EndUpdate suspend redrawing while the item list is cleared and
            ' refilled.
            With cboxCalculatorCurrentDCUnit_Output
                .BeginUpdate()
                .Items.Clear()

                Dim iIndex As Integer

                ' Reads entries 1 to cnstCalculatorCurrentDCUnitOutput_Max through iIndex + 1. If
                ' strUnit is neither "Metric" nor "Imperial", no case matches and the list stays
                ' empty.
                For iIndex = 0 To cnstCalculatorCurrentDCUnitOutput_Max - 1
                    Select Case strUnit
                        Case "Metric"
                            ' Empty units are skipped. In Visual Basic a Nothing string also
                            ' compares equal to "", so unset entries are dropped as well.
                            If arrCalculatorCurrentDCUnit_Output(iIndex + 1).sUnit_EU <> "" Then .Items.Add(arrCalculatorCurrentDCUnit_Output(iIndex + 1).sUnit_EU)

                        Case "Imperial"
                            If arrCalculatorCurrentDCUnit_Output(iIndex + 1).sUnit_US <> "" Then .Items.Add(arrCalculatorCurrentDCUnit_Output(iIndex + 1).sUnit_US)
                    End Select
                Next

                .EndUpdate()
                ' Setting SelectedIndex past the last item, or to 0 on an empty list, throws
                ' ArgumentOutOfRangeException. That exception lands in the Catch and is reported
                ' through prError_Information and prError_Message.
                .SelectedIndex = iUnit
            End With
        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prCalculatorCurrentDCCreate_Output", ex.Message & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Lists each input kind's unit from column 0 of arrCalculator, selects iInput and shows that
    ''' row's description. The selected position doubles as the row index, which holds only while
    ''' every row below cnstCalculatorInput_Max has a non-empty input unit.
    ''' </summary>
    Public Sub prCalculatorCreate_Input(ByVal iInput As UInt16)
        Try
            With cboxCalculatorInput
                .BeginUpdate()
                .Items.Clear()

                Dim iIndex As Integer

                ' Covers rows 0 to cnstCalculatorInput_Max - 1, so here the bound is a row count,
                ' unlike the inclusive bound in the output loops.
                For iIndex = 0 To cnstCalculatorInput_Max - 1
                    Select Case strUnit
                        Case "Metric"
                            If arrCalculator(iIndex, 0).sUnit_EU <> "" Then .Items.Add(arrCalculator(iIndex, 0).sUnit_EU)

                        Case "Imperial"
                            If arrCalculator(iIndex, 0).sUnit_US <> "" Then .Items.Add(arrCalculator(iIndex, 0).sUnit_US)
                    End Select
                Next

                .EndUpdate()
                .SelectedIndex = iInput
            End With

            'show input info
            lblCalculatorInput_Info.Text = arrCalculator(iInput, 0).sText
        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prCalculatorCreate_Input", ex.Message & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the outputs offered for input row iInput, selects iOutput and shows its description.
    ''' For example, the velocity row in metric yields RMS, 0-P and P-P in mm/s, then 0-P and P-P in
    ''' μm. An iOutput of 3 then selects "0-P [μm]", and the label reads column 4.
    ''' </summary>
    Public Sub prCalculatorCreate_Output(ByVal iInput As UInt16, ByVal iOutput As UInt16)
        Try
            With cboxCalculatorOutput
                .BeginUpdate()
                .Items.Clear()

                Dim iIndex As Integer

                ' The bound is inclusive because column 0 is the input entry and outputs occupy
                ' columns 1 to cnstCalculatorOutput_Max.
                For iIndex = 1 To cnstCalculatorOutput_Max
                    Select Case strUnit
                        Case "Metric"
                            ' Unset trailing columns are skipped, so the item count equals the
                            ' number of filled output columns for this row.
                            If arrCalculator(iInput, iIndex).sUnit_EU <> "" Then .Items.Add(arrCalculator(iInput, iIndex).sUnit_EU)

                        Case "Imperial"
                            If arrCalculator(iInput, iIndex).sUnit_US <> "" Then .Items.Add(arrCalculator(iInput, iIndex).sUnit_US)
                    End Select
                Next

                .EndUpdate()
                .SelectedIndex = iOutput
            End With

            'show output info
            lblCalculatorOutput_Info.Text = arrCalculator(iInput, iOutput + 1).sText
        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prCalculatorCreate_Output", ex.Message & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same unit list as prCalculatorCreate_Input, but for the ramp-setup combo box.
    ''' Selecting an item and setting the info label are left to prRampSetupShow_UserConfiguration.
    ''' </summary>
    Public Sub prRampSetupCreate_Input(ByVal iInput As UInt16)
        Try
            With cboxRampSetup_Input
                .BeginUpdate()
                .Items.Clear()

                Dim iIndex As Integer

                For iIndex = 0 To cnstCalculatorInput_Max - 1
                    Select Case strUnit
                        Case "Metric"
                            If arrCalculator(iIndex, 0).sUnit_EU <> "" Then .Items.Add(arrCalculator(iIndex, 0).sUnit_EU)

                        Case "Imperial"
                            If arrCalculator(iIndex, 0).sUnit_EU <> "" Then .Items.Add(arrCalculator(iIndex, 0).sUnit_US)
                    End Select
                Next

                .EndUpdate()
            End With
        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prRampSetupCreateCreate_Input", ex.Message & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the ramp-setup output list for row iInput with the same filtering as the calculator
    ''' output list, leaving the list with no selection.
    ''' </summary>
    Public Sub prRampSetupCreate_Output(ByVal iInput As UInt16, ByVal iOutput As UInt16)
        Try
            With cboxRampSetup_Output
                .BeginUpdate()
                .Items.Clear()

                Dim iIndex As Integer

                ' This list runs to cnstCalculatorOutput_Max inclusive, like the calculator output
                ' list, so a row's last filled column appears here too.
                For iIndex = 1 To cnstCalculatorOutput_Max
                    Select Case strUnit
                        Case "Metric"
                            If arrCalculator(iInput, iIndex).sUnit_EU <> "" Then .Items.Add(arrCalculator(iInput, iIndex).sUnit_EU)

                        Case "Imperial"
                            If arrCalculator(iInput, iIndex).sUnit_US <> "" Then .Items.Add(arrCalculator(iInput, iIndex).sUnit_US)
                    End Select
                Next

                .EndUpdate()
            End With
        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prRampSetupCreate_Output", ex.Message & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Selects the given input and output in the two ramp-setup lists and shows their texts. Both
    ''' lists must already be filled by prRampSetupCreate_Input and prRampSetupCreate_Output;
    ''' otherwise setting SelectedIndex throws and the Catch reports it.
    ''' </summary>
    Public Sub prRampSetupShow_UserConfiguration(ByVal iInput As UInt16, ByVal iOutput As UInt16)
        Try
            With frmMain
                ' Assigning SelectedIndex can raise the combo boxes' SelectedIndexChanged events,
                ' so those handlers may run before the labels below are updated.
                cboxRampSetup_Input.SelectedIndex = iInput
                cboxRampSetup_Output.SelectedIndex = iOutput

                lblRampSetup_Input_Info.Text = arrCalculator(iInput, 0).sText
                ' Column iOutput + 1 is used for the same reason as in prCalculatorCreate_Output:
                ' list positions start at column 1.
                lblRampSetup_Output_Info.Text = arrCalculator(iInput, iOutput + 1).sText
            End With
        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prRampSetupShow_UserConfiguration", ex.Message & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the edit as coming from the user by setting blnManualChange; nothing here clears the
    ''' flag again.
    ''' </summary>
    Public Sub prNumeric_KeyPress(sender As Object, e As System.EventArgs)
        ' sender is typed Object, so .Name is resolved by late binding at run time. A sender
        ' without a Name member makes this line throw before the flag is set.
        Dim strInfo As String = sender.Name.ToString
        blnManualChange = True
    End Sub

End Module
