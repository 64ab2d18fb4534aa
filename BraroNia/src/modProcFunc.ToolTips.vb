' Builds the hover help for the main window's mode and ramp fields and attaches it, along with
' fixed localized hints for buttons and pictures, to the form's single ToolTip component. The one
' procedure works in two phases: it first composes module-level strings from each field's caption
' label text plus its limits and unit from My.Settings, then hands those strings and resource
' strings to the controls. Each composed string is shared by a field's caption label, its input
' control and usually its unit label, so all of them show the same text. Because captions and
' limits are read at call time, running the procedure again refreshes every tooltip.
Imports Ionic.Zip
Imports System
Imports System.ComponentModel.Design
Imports System.Drawing.Drawing2D
Imports System.IO.Ports
Imports System.Net.WebRequestMethods

Partial Module modProcFunc

    ''' <summary>
    ''' Composition must finish before the With block, since every SetToolTip call below reads the
    ''' strings built here; calling the procedure again after label captions or settings limits
    ''' change rebuilds the text and replaces each control's tooltip.
    ''' </summary>
    Public Sub prToolTip_Change()

        ' Signal Mode

        strToolTip_ModeSignal_Frequency = lblModeSignal_Frequency.Text & " - " & "<" & My.Settings.cnstSignalFrequency_Min & " ... " & My.Settings.cnstSignalFrequency_Max & " Hz" & ">"
        ' Range tooltips follow one pattern: caption, " - ", then "<min ... max unit>". For
        ' example, a caption of Amplitude with limits 10 and 5000 gives "Amplitude - <10 ... 5000
        ' mV 0-P>".
        strToolTip_ModeSignal_Amplitude = lblModeSignal_Amplitude.Text & " - " & "<" & My.Settings.cnstSignalAmplitude_Min & " ... " & My.Settings.cnstSignalAmplitude_Max & " mV 0-P" & ">"
        ' The RMS field gets only its caption text, with no range or unit appended, unlike the
        ' other numeric fields here.
        strToolTip_ModeSignal_AmplitudeRMS = lblModeSignal_AmplitudeRMS.Text
        ' No range here: the bracket lists the six shape names from settings, joined by commas
        ' without spaces, in the order Sine, Square, Triangle, Saw, Off, UserSignal, for example
        ' "<A,B,C,D,E,F>".
        strToolTip_ModeSignal_SignalShape = lblModeSignal_SignalShape.Text & " - " & "<" & My.Settings.cnstSignalShape_Sine & "," & My.Settings.cnstSignalShape_Square & "," & My.Settings.cnstSignalShape_Triangle & "," & My.Settings.cnstSignalShape_Saw & "," & My.Settings.cnstSignalShape_Off & "," & My.Settings.cnstSignalShape_UserSignal & ">"
        ' The DC offset, key angle, pulse length, order and key level strings use their own
        ' min/max settings pairs but follow the same caption-plus-bracket layout.
        strToolTip_ModeSignal_DCOffset = lblModeSignal_DCOffset.Text & " - " & "<" & My.Settings.cnstSignalDCOffset_Min & " ... " & My.Settings.cnstSignalDCOffset_Max & " V DC" & ">"
        strToolTip_ModeSignal_KeyAngle = lblModeSignal_KeyAngle.Text & " - " & "<" & My.Settings.cnstSignalKeyAngle_Min & " ... " & My.Settings.cnstSignalKeyAngle_Max & " °" & ">"
        strToolTip_ModeSignal_KeyPulseLength = lblModeSignal_KeyPulseLength.Text & " - " & "<" & My.Settings.cnstSignalKeyPulseLength_Min & " ... " & My.Settings.cnstSignalKeyPulseLength_Max & " %" & ">"
        ' Order carries no unit, so the bracket ends directly after the maximum value.
        strToolTip_ModeSignal_Order = lblModeSignal_Order.Text & " - " & "<" & My.Settings.cnstSignalOrder_Min & " ... " & My.Settings.cnstSignalOrder_Max & ">"
        strToolTip_ModeSignal_KeyLevelHigh = lblModeSignal_KeyLevelHigh.Text & " - " & "<" & My.Settings.cnstSignalKeyLevelHigh_Min & " ... " & My.Settings.cnstSignalKeyLevelHigh_Max & " V DC" & ">"
        strToolTip_ModeSignal_KeyLevelLow = lblModeSignal_KeyLevelLow.Text & " - " & "<" & My.Settings.cnstSignalKeyLevelLow_Min & " ... " & My.Settings.cnstSignalKeyLevelLow_Max & " V DC" & ">"

        ' Signal DC Mode
        strToolTip_ModeSignalDC_DCOffset = lblModeSignalDC_DCOffset.Text & " - " & "<" & My.Settings.cnstSignalDCDCOffset_Min & " ... " & My.Settings.cnstSignalDCDCOffset_Max & " V DC" & ">"

        ' Speed Mode
        strToolTip_ModeSpeed_Frequency = lblModeSpeed_Frequency.Text & " - " & "<" & My.Settings.cnstSignalFrequency_Min & " ... " & My.Settings.cnstSignalFrequency_Max & " Hz" & ">"
        ' The Speed mode frequency string just above takes the Signal frequency limits, so
        ' changing those settings also changes this tooltip; speed uses its own rpm limits.
        strToolTip_ModeSpeed_Speed = lblModeSpeed_Speed.Text & " - " & "<" & My.Settings.cnstSpeedSpeed_Min & " ... " & My.Settings.cnstSpeedSpeed_Max & " rpm" & ">"
        ' Teeth, like Order, has no unit text.
        strToolTip_ModeSpeed_Teeth = lblModeSpeed_Teeth.Text & " - " & "<" & My.Settings.cnstSpeedTeeth_Min & " ... " & My.Settings.cnstSpeedTeeth_Max & ">"

        ' Current DC Mode
        strToolTip_ModeCurrentDC_Current = lblModeCurrentDC_Current.Text & " - " & "<" & My.Settings.cnstCurrentDCCurrent_Min & " ... " & My.Settings.cnstCurrentDCCurrent_Max & " mA DC" & ">"

        ' Current Mode
        strToolTip_ModeCurrent_Frequency = lblModeCurrent_Frequency.Text & " - " & "<" & My.Settings.cnstCurrentFrequency_Min & " ... " & My.Settings.cnstCurrentFrequency_Max & " Hz" & ">"
        ' Current mode has its own frequency and amplitude limits, but the amplitude unit text is
        ' the same "mV 0-P" used in Signal mode.
        strToolTip_ModeCurrent_Amplitude = lblModeCurrent_Amplitude.Text & " - " & "<" & My.Settings.cnstCurrentAmplitude_Min & " ... " & My.Settings.cnstCurrentAmplitude_Max & " mV 0-P" & ">"
        ' Caption only, matching the Signal mode RMS field.
        strToolTip_ModeCurrent_AmplitudeRMS = lblModeCurrent_AmplitudeRMS.Text
        ' The shape list is built from the same six settings as the Signal mode list, so both
        ' combo boxes show identical choices in their tooltip.
        strToolTip_ModeCurrent_SignalShape = lblModeCurrent_SignalShape.Text & " - " & "<" & My.Settings.cnstSignalShape_Sine & "," & My.Settings.cnstSignalShape_Square & "," & My.Settings.cnstSignalShape_Triangle & "," & My.Settings.cnstSignalShape_Saw & "," & My.Settings.cnstSignalShape_Off & "," & My.Settings.cnstSignalShape_UserSignal & ">"
        ' DC offset in Current mode takes the Current-specific limits, while the key angle, pulse
        ' length, order and key level fields below reuse the Signal mode limits.
        strToolTip_ModeCurrent_DCOffset = lblModeCurrent_DCOffset.Text & " - " & "<" & My.Settings.cnstCurrentDCOffset_Min & " ... " & My.Settings.cnstCurrentDCOffset_Max & " V DC" & ">"
        strToolTip_ModeCurrent_KeyAngle = lblModeCurrent_KeyAngle.Text & " - " & "<" & My.Settings.cnstSignalKeyAngle_Min & " ... " & My.Settings.cnstSignalKeyAngle_Max & " °" & ">"
        strToolTip_ModeCurrent_KeyPulseLength = lblModeCurrent_KeyPulseLength.Text & " - " & "<" & My.Settings.cnstSignalKeyPulseLength_Min & " ... " & My.Settings.cnstSignalKeyPulseLength_Max & " %" & ">"
        strToolTip_ModeCurrent_Order = lblModeCurrent_Order.Text & " - " & "<" & My.Settings.cnstSignalOrder_Min & " ... " & My.Settings.cnstSignalOrder_Max & ">"
        strToolTip_ModeCurrent_KeyLevelHigh = lblModeCurrent_KeyLevelHigh.Text & " - " & "<" & My.Settings.cnstSignalKeyLevelHigh_Min & " ... " & My.Settings.cnstSignalKeyLevelHigh_Max & " V DC" & ">"
        strToolTip_ModeCurrent_KeyLevelLow = lblModeCurrent_KeyLevelLow.Text & " - " & "<" & My.Settings.cnstSignalKeyLevelLow_Min & " ... " & My.Settings.cnstSignalKeyLevelLow_Max & " V DC" & ">"

        ' Ramp configuration

        strToolTip_RampConfiguration_StepTotal = lblRampConfiguration_StepTotal.Text & " - " & "<" & My.Settings.cnstRampConfiguration_StepTotal_Min & " ... " & My.Settings.cnstRampConfiguration_StepTotal_Max & " Nr." & ">"
        ' The ramp strings follow the same layout; total steps carry the unit "Nr.", while total
        ' time and step time are in seconds.
        strToolTip_RampConfiguration_TimeTotal = lblRampConfiguration_TimeTotal.Text & " - " & "<" & My.Settings.cnstRampConfiguration_TimeTotal_Min & " ... " & My.Settings.cnstRampConfiguration_TimeTotal_Max & " s" & ">"
        ' Like the other composed strings, this is stored in a module-level variable, so it keeps
        ' its value until the next call rebuilds it.
        strToolTip_RampConfiguration_TimeStep = lblRampConfiguration_TimeStep.Text & " - " & "<" & My.Settings.cnstRampConfiguration_TimeStep_Min & " ... " & My.Settings.cnstRampConfiguration_TimeStep_Max & " s" & ">"

        ' Hardware - ToolTip
        With frmMain.ToolTip

            ' COMPort
            .SetToolTip(btnCOMPort_Open, My.Resources.resLanguageResource.ToolTip_button_Open)
            ' The COM port buttons take fixed text straight from the language resource, not from
            ' composed strings, so they follow the resource language but show no range.
            .SetToolTip(btnCOMPort_Close, My.Resources.resLanguageResource.ToolTip_button_Close)
            .SetToolTip(btnCOMPort_Scan, My.Resources.resLanguageResource.ToolTip_button_Scan)

            ' The COM port caption and its drop-down share one resource string.
            .SetToolTip(lblCOMPort, My.Resources.resLanguageResource.ToolTip_COMPort)
            ' The hardware picture is the only control in this block reached through frmMain.
            .SetToolTip(cboxCOMPort, My.Resources.resLanguageResource.ToolTip_COMPort)

            ' Hardware
            .SetToolTip(frmMain.pboxHardwareMode, My.Resources.resLanguageResource.ToolTip_picture_Hardware)

            ' Signal Mode
            .SetToolTip(lblModeSignal_Frequency, strToolTip_ModeSignal_Frequency)
            ' The caption labels receive the composed strings first; the next group repeats the
            ' same strings on the input controls.
            .SetToolTip(lblModeSignal_Amplitude, strToolTip_ModeSignal_Amplitude)
            .SetToolTip(lblModeSignal_AmplitudeRMS, strToolTip_ModeSignal_AmplitudeRMS)
            .SetToolTip(lblModeSignal_SignalShape, strToolTip_ModeSignal_SignalShape)
            .SetToolTip(lblModeSignal_DCOffset, strToolTip_ModeSignal_DCOffset)
            .SetToolTip(lblModeSignal_KeyAngle, strToolTip_ModeSignal_KeyAngle)
            .SetToolTip(lblModeSignal_KeyPulseLength, strToolTip_ModeSignal_KeyPulseLength)
            .SetToolTip(lblModeSignal_Order, strToolTip_ModeSignal_Order)
            .SetToolTip(lblModeSignal_KeyLevelHigh, strToolTip_ModeSignal_KeyLevelHigh)
            .SetToolTip(lblModeSignal_KeyLevelLow, strToolTip_ModeSignal_KeyLevelLow)

            ' Each input control gets the same string as its caption; the shape field is a combo
            ' box, not a numeric control.
            .SetToolTip(numModeSignal_Frequency, strToolTip_ModeSignal_Frequency)
            .SetToolTip(numModeSignal_Amplitude, strToolTip_ModeSignal_Amplitude)
            .SetToolTip(numModeSignal_AmplitudeRMS, strToolTip_ModeSignal_AmplitudeRMS)
            .SetToolTip(cboxModeSignal_SignalShape, strToolTip_ModeSignal_SignalShape)
            .SetToolTip(numModeSignal_DCOffset, strToolTip_ModeSignal_DCOffset)
            .SetToolTip(numModeSignal_KeyAngle, strToolTip_ModeSignal_KeyAngle)
            .SetToolTip(numModeSignal_KeyPulseLength, strToolTip_ModeSignal_KeyPulseLength)
            .SetToolTip(numModeSignal_Order, strToolTip_ModeSignal_Order)
            .SetToolTip(numModeSignal_KeyLevelHigh, strToolTip_ModeSignal_KeyLevelHigh)
            .SetToolTip(numModeSignal_KeyLevelLow, strToolTip_ModeSignal_KeyLevelLow)

            ' Unit labels repeat the string again, so hovering the caption, the value or the unit
            ' shows one tooltip. There is no shape unit label; the shape picture below takes its
            ' place.
            .SetToolTip(lblModeSignalUnit_Frequency, strToolTip_ModeSignal_Frequency)
            .SetToolTip(lblModeSignalUnit_Amplitude, strToolTip_ModeSignal_Amplitude)
            .SetToolTip(lblModeSignalUnit_AmplitudeRMS, strToolTip_ModeSignal_AmplitudeRMS)
            .SetToolTip(lblModeSignalUnit_DCOffset, strToolTip_ModeSignal_DCOffset)
            .SetToolTip(lblModeSignalUnit_KeyAngle, strToolTip_ModeSignal_KeyAngle)
            .SetToolTip(lblModeSignalUnit_KeyPulseLength, strToolTip_ModeSignal_KeyPulseLength)
            .SetToolTip(lblModeSignalUnit_Order, strToolTip_ModeSignal_Order)
            .SetToolTip(lblModeSignalUnit_KeyLevelHigh, strToolTip_ModeSignal_KeyLevelHigh)
            .SetToolTip(lblModeSignalUnit_KeyLevelLow, strToolTip_ModeSignal_KeyLevelLow)

            ' The shape preview picture shares the shape list string with the combo box and its
            ' caption.
            .SetToolTip(pboxModeSignal_SignalShape, strToolTip_ModeSignal_SignalShape)

            ' Signal DC Mode
            .SetToolTip(lblModeSignalDC_DCOffset, strToolTip_ModeSignalDC_DCOffset)
            ' Signal DC mode has a single field, and its caption, input and unit label all show
            ' the DC offset string.
            .SetToolTip(numModeSignalDC_DCOffset, strToolTip_ModeSignalDC_DCOffset)
            .SetToolTip(lblModeSignalDCUnit_DCOffset, strToolTip_ModeSignalDC_DCOffset)

            ' Speed Mode
            .SetToolTip(lblModeSpeed_Frequency, strToolTip_ModeSpeed_Frequency)
            ' Speed mode attaches its three strings to caption, input and unit label in the same
            ' three-group order as Signal mode.
            .SetToolTip(lblModeSpeed_Speed, strToolTip_ModeSpeed_Speed)
            .SetToolTip(lblModeSpeed_Teeth, strToolTip_ModeSpeed_Teeth)

            .SetToolTip(numModeSpeed_Frequency, strToolTip_ModeSpeed_Frequency)
            .SetToolTip(numModeSpeed_Speed, strToolTip_ModeSpeed_Speed)
            .SetToolTip(numModeSpeed_Teeth, strToolTip_ModeSpeed_Teeth)

            .SetToolTip(lblModeSpeedUnit_Frequency, strToolTip_ModeSpeed_Frequency)
            .SetToolTip(lblModeSpeedUnit_Speed, strToolTip_ModeSpeed_Speed)
            .SetToolTip(lblModeSpeedUnit_Teeth, strToolTip_ModeSpeed_Teeth)

            ' Current DC Mode
            .SetToolTip(lblModeCurrentDC_Current, strToolTip_ModeCurrentDC_Current)
            ' Current DC mode, like Signal DC mode, has one field whose three controls share one
            ' string.
            .SetToolTip(numModeCurrentDC_Current, strToolTip_ModeCurrentDC_Current)
            .SetToolTip(lblModeCurrentDCUnit_Current, strToolTip_ModeCurrentDC_Current)

            ' Current Mode
            .SetToolTip(lblModeCurrent_Frequency, strToolTip_ModeCurrent_Frequency)
            ' Current mode mirrors the Signal mode layout control for control, each one paired
            ' with its Current mode string.
            .SetToolTip(lblModeCurrent_Amplitude, strToolTip_ModeCurrent_Amplitude)
            .SetToolTip(lblModeCurrent_AmplitudeRMS, strToolTip_ModeCurrent_AmplitudeRMS)
            .SetToolTip(lblModeCurrent_SignalShape, strToolTip_ModeCurrent_SignalShape)
            .SetToolTip(lblModeCurrent_DCOffset, strToolTip_ModeCurrent_DCOffset)
            .SetToolTip(lblModeCurrent_KeyAngle, strToolTip_ModeCurrent_KeyAngle)
            .SetToolTip(lblModeCurrent_KeyPulseLength, strToolTip_ModeCurrent_KeyPulseLength)
            .SetToolTip(lblModeCurrent_Order, strToolTip_ModeCurrent_Order)
            .SetToolTip(lblModeCurrent_KeyLevelHigh, strToolTip_ModeCurrent_KeyLevelHigh)
            .SetToolTip(lblModeCurrent_KeyLevelLow, strToolTip_ModeCurrent_KeyLevelLow)

            ' Input controls, including the shape combo box, repeat the caption strings.
            .SetToolTip(numModeCurrent_Frequency, strToolTip_ModeCurrent_Frequency)
            .SetToolTip(numModeCurrent_Amplitude, strToolTip_ModeCurrent_Amplitude)
            .SetToolTip(numModeCurrent_AmplitudeRMS, strToolTip_ModeCurrent_AmplitudeRMS)
            .SetToolTip(cboxModeCurrent_SignalShape, strToolTip_ModeCurrent_SignalShape)
            .SetToolTip(numModeCurrent_DCOffset, strToolTip_ModeCurrent_DCOffset)
            .SetToolTip(numModeCurrent_KeyAngle, strToolTip_ModeCurrent_KeyAngle)
            .SetToolTip(numModeCurrent_KeyPulseLength, strToolTip_ModeCurrent_KeyPulseLength)
            .SetToolTip(numModeCurrent_Order, strToolTip_ModeCurrent_Order)
            .SetToolTip(numModeCurrent_KeyLevelHigh, strToolTip_ModeCurrent_KeyLevelHigh)
            .SetToolTip(numModeCurrent_KeyLevelLow, strToolTip_ModeCurrent_KeyLevelLow)

            ' Unit labels again have no shape entry; the shape picture below covers it.
            .SetToolTip(lblModeCurrentUnit_Frequency, strToolTip_ModeCurrent_Frequency)
            .SetToolTip(lblModeCurrentUnit_Amplitude, strToolTip_ModeCurrent_Amplitude)
            .SetToolTip(lblModeCurrentUnit_AmplitudeRMS, strToolTip_ModeCurrent_AmplitudeRMS)
            .SetToolTip(lblModeCurrentUnit_DCOffset, strToolTip_ModeCurrent_DCOffset)
            .SetToolTip(lblModeCurrentUnit_KeyAngle, strToolTip_ModeCurrent_KeyAngle)
            .SetToolTip(lblModeCurrentUnit_KeyPulseLength, strToolTip_ModeCurrent_KeyPulseLength)
            .SetToolTip(lblModeCurrentUnit_Order, strToolTip_ModeCurrent_Order)
            .SetToolTip(lblModeCurrentUnit_KeyLevelHigh, strToolTip_ModeCurrent_KeyLevelHigh)
            .SetToolTip(lblModeCurrentUnit_KeyLevelLow, strToolTip_ModeCurrent_KeyLevelLow)

            ' The Current mode shape picture shows the Current mode shape string, which has the
            ' same content as the Signal mode one.
            .SetToolTip(pboxModeCurrent_SignalShape, strToolTip_ModeCurrent_SignalShape)

            ' RampConfiguration
            .SetToolTip(rbtnRampConfiguration_Mode_Cycle, My.Resources.resLanguageResource.ToolTip_Rampconfiguration_Mode_Cycle)
            ' Both pictures beside the Cycle radio button show the button's own resource text, so
            ' the whole option area gives the same hint; the NormalReverse option below works the
            ' same way.
            .SetToolTip(pboxRampConfiguration_Mode_Cycle_A, My.Resources.resLanguageResource.ToolTip_Rampconfiguration_Mode_Cycle)
            .SetToolTip(pboxRampConfiguration_Mode_Cycle_B, My.Resources.resLanguageResource.ToolTip_Rampconfiguration_Mode_Cycle)

            .SetToolTip(rbtnRampConfiguration_Mode_NormalReverse, My.Resources.resLanguageResource.ToolTip_Rampconfiguration_Mode_NormalReverse)
            .SetToolTip(pboxRampConfiguration_Mode_NormalReverse_A, My.Resources.resLanguageResource.ToolTip_Rampconfiguration_Mode_NormalReverse)
            .SetToolTip(pboxRampConfiguration_Mode_NormalReverse_B, My.Resources.resLanguageResource.ToolTip_Rampconfiguration_Mode_NormalReverse)

            ' Basic and Advanced have no pictures, so only the radio buttons get text.
            .SetToolTip(rbtnRampConfiguration_Mode_Basic, My.Resources.resLanguageResource.ToolTip_Rampconfiguration_Mode_Basic)
            .SetToolTip(rbtnRampConfiguration_Mode_Advanced, My.Resources.resLanguageResource.ToolTip_Rampconfiguration_Mode_Advanced)

            ' The date/time caption and its value label share one resource string, as do the
            ' description caption and its text box.
            .SetToolTip(lblRampConfiguration_DateTime, My.Resources.resLanguageResource.ToolTip_RampConfiguration_DateTime)
            .SetToolTip(lblRampConfiguration_DateTime_Value, My.Resources.resLanguageResource.ToolTip_RampConfiguration_DateTime)
            .SetToolTip(lblRampConfiguration_Description, My.Resources.resLanguageResource.ToolTip_RampConfiguration_Description)
            .SetToolTip(txtRampConfiguration_Description, My.Resources.resLanguageResource.ToolTip_RampConfiguration_Description)


            ' Every ramp action button gets its own resource string; none of these depend on
            ' settings limits.
            .SetToolTip(btnRampConfiguration_Start, My.Resources.resLanguageResource.ToolTip_RampConfiguration_button_Start)
            .SetToolTip(btnRampConfiguration_Stop, My.Resources.resLanguageResource.ToolTip_RampConfiguration_button_Stop)
            .SetToolTip(btnRampConfiguration_StepUse, My.Resources.resLanguageResource.ToolTip_RampConfiguration_button_StepUse)
            .SetToolTip(btnRampConfiguration_StepInsert, My.Resources.resLanguageResource.ToolTip_RampConfiguration_button_StepInsert)
            .SetToolTip(btnRampConfiguration_StepDelete, My.Resources.resLanguageResource.ToolTip_RampConfiguration_button_StepDelete)
            .SetToolTip(btnRampConfiguration_RampClear, My.Resources.resLanguageResource.ToolTip_RampConfiguration_button_RampClear)
            .SetToolTip(btnRampConfiguration_RampOverview, My.Resources.resLanguageResource.ToolTip_RampConfiguration_button_RampOverview)
            .SetToolTip(btnRampConfiguration_Position_Up, My.Resources.resLanguageResource.ToolTip_RampConfiguration_button_Position_Up)
            .SetToolTip(btnRampConfiguration_Position_Down, My.Resources.resLanguageResource.ToolTip_RampConfiguration_button_Position_Down)

            ' The ramp numeric fields use the composed range strings, again split into caption,
            ' input and unit groups.
            .SetToolTip(lblRampConfiguration_StepTotal, strToolTip_RampConfiguration_StepTotal)
            .SetToolTip(lblRampConfiguration_TimeTotal, strToolTip_RampConfiguration_TimeTotal)
            .SetToolTip(lblRampConfiguration_TimeStep, strToolTip_RampConfiguration_TimeStep)

            ' These inputs show the same "<min ... max>" text as their captions.
            .SetToolTip(numRampConfiguration_StepTotal, strToolTip_RampConfiguration_StepTotal)
            .SetToolTip(numRampConfiguration_TimeTotal, strToolTip_RampConfiguration_TimeTotal)
            .SetToolTip(numRampConfiguration_TimeStep, strToolTip_RampConfiguration_TimeStep)

            ' The unit labels close the procedure with the same strings, so all three controls of
            ' each ramp field agree.
            .SetToolTip(lblRampConfigurationUnit_StepTotal, strToolTip_RampConfiguration_StepTotal)
            .SetToolTip(lblRampConfigurationUnit_TimeTotal, strToolTip_RampConfiguration_TimeTotal)
            .SetToolTip(lblRampConfigurationUnit_TimeStep, strToolTip_RampConfiguration_TimeStep)

        End With

    End Sub

End Module
