' Switches the ramp configuration panel between a basic layout with three visible step rows and an
' advanced layout with five. Each routine sets the mode flag and visible-row count, shows or hides
' the second-row step controls and the insert/delete buttons, resets the step position to 1 and
' relabels the step info labels. When blnRampShow is True, it then centres frmMain on the primary
' screen and places every ramp control. Sizes come from tables indexed by a layout row and by
' iFormSize. The prObjectResize calls must stay in their current order, because many calls compute
' their position from the Location of a control placed by an earlier call. Basic uses form and tab
' row 2, group boxes 6, 8 and 10, and chart 4; advanced uses form and tab row 3, group boxes 7, 9
' and 11, and chart 5.
Option Explicit On
Imports System.IO.Ports
Imports System.ComponentModel          'Add to enbale GetType - CanConvertFrom (TypeDescriptor.GetConverter(GetType(System.Drawing.Color)).CanConvertFrom("String"))
Imports System.Globalization.CultureInfo
Imports Ionic.Zip
Imports Microsoft.VisualBasic
Imports System.Security.Cryptography
Imports System.Net.NetworkInformation
Imports System.IO.Path
Imports GRBL_Communication

Partial Module modProcFunc
    ''' <summary>
    ''' Keep this routine line-for-line parallel with prRamp_Advanced. Apart from the visibility
    ''' flags and step count, the two differ only in the size-table rows they pass, so a position
    ''' change made in one usually has to be copied to the other.
    ''' </summary>
    Public Sub prRamp_Basic()                                                                               'Sets the form layout back from advanced to basic
        ' iSize is read once from iFormSize and used as the second index of every size table
        ' below, so all controls take their dimensions from the same size set.
        Dim iSize As UInt16
        iSize = iFormSize
        blnRampAdvanced = False
        ' The visible-row count also chooses which info label gets the "last" text further down.
        ' Here that is row 3, so rows 1 to 3 read actual, blank, last.
        iRampConfiguration_Step_MaxVisible = 3
        ' Only the element at (2, 1) of each of the four mode step arrays is hidden here; other
        ' elements keep whatever visibility they already had.
        btnModeSignal_RampStep(2, 1).Visible = False
        btnModeSpeed_RampStep(2, 1).Visible = False
        btnModeCurrentDC_RampStep(2, 1).Visible = False
        btnModeCurrent_RampStep(2, 1).Visible = False
        chkboxModeSignal_RampStep(2, 1).Visible = False
        chkboxModeSpeed_RampStep(2, 1).Visible = False
        chkboxModeCurrentDC_RampStep(2, 1).Visible = False
        chkboxModeCurrent_RampStep(2, 1).Visible = False
        ' Insert and delete are hidden in basic mode, but they are still positioned below, because
        ' RampClear's position is computed from StepDelete's location.
        btnRampConfiguration_StepInsert.Visible = False
        btnRampConfiguration_StepDelete.Visible = False
        ' The step position goes back to 1 so that it agrees with row 1 being labelled as the
        ' actual position.
        iRampConfiguration.sStepPosition = 1
        lblModeSignal_RampStepInfo(1, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_Actual
        ' Row 2 is cleared and the last visible row is labelled "last". Labels for rows above the
        ' visible count are not touched here, so they keep any text set earlier.
        lblModeSignal_RampStepInfo(2, 1).Text = ""
        lblModeSignal_RampStepInfo(iRampConfiguration_Step_MaxVisible, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_Last
        ' The geometry below is recomputed only when blnRampShow is True; otherwise only the
        ' flags, visibility and label texts above change, and sizes and positions stay as they
        ' were.
        If blnRampShow = True Then
            ' The form is centred in the working area. For example, a working width of 1920 and a
            ' form width of 1200 give (1920 - 1200) / 2 = 360. CInt rounds .5 to the nearest even
            ' number, so 360.5 becomes 360.
            iLocationDefault_X = CInt((Screen.PrimaryScreen.WorkingArea.Width - arrSizeForm(2, iSize).sWidth) / 2)
            iLocationDefault_Y = CInt((Screen.PrimaryScreen.WorkingArea.Height - arrSizeForm(2, iSize).sHeight) / 2)
            prObjectResize(frmMain, arrSizeForm(2, iSize).sWidth, arrSizeForm(2, iSize).sHeight, iLocationDefault_X, iLocationDefault_Y, arrSizeForm(2, iSize).sHeight)
            ' The tab control sits 5 pixels below the communication group box, using group box row
            ' 1's height rather than that box's current size.
            prObjectResize(frmMain.tabHardwareMode, arrSizeTabControl(2, iSize).sWidth, arrSizeTabControl(2, iSize).sHeight, 5, gboxCommunication.Location.Y + arrSizeGroupBox(1, iSize).sHeight + 5, arrSizeTabControl(2, iSize).sHeight)
            ' The signal ramp group box is placed 5 pixels to the right of the signal group box,
            ' using group box row 3's width, at a top offset of 5.
            prObjectResize(gboxHardwareMode_Signal_Ramp, arrSizeGroupBox(6, iSize).sWidth, arrSizeGroupBox(6, iSize).sHeight, gboxHardwareMode_Signal.Location.X + arrSizeGroupBox(3, iSize).sWidth + 5, 5, arrSizeGroupBox(6, iSize).sHeight)
            ' The Y position uses tab control row 1's height, not row 2, so the configuration box
            ' starts at the same height in both layouts even though the tab control is sized
            ' differently.
            prObjectResize(gboxRampConfiguration, arrSizeGroupBox(8, iSize).sWidth, arrSizeGroupBox(8, iSize).sHeight, 5, frmMain.tabHardwareMode.Location.Y + arrSizeTabControl(1, iSize).sHeight + 5, arrSizeGroupBox(8, iSize).sHeight)
            ' The caption labels are right-aligned inside the configuration box: X = box width -
            ' label width - 5. For example, 600 - 200 - 5 = 395. This depends on the box having
            ' been resized on the line above.
            prObjectResize(lblRampConfiguration_StepTotal, arrSizeLabel(1, iSize).sWidth, arrSizeLabel(1, iSize).sHeight, gboxRampConfiguration.Size.Width - arrSizeLabel(1, iSize).sWidth - 5, 15, arrSizeLabel(1, iSize).sFont)
            ' Each unit label is placed inside the right end of its caption label: X = label X +
            ' label width - unit width - 1, one pixel lower. With X 395, width 200 and unit width
            ' 40, that gives 554.
            prObjectResize(lblRampConfigurationUnit_StepTotal, arrSizeLabel(3, iSize).sWidth, arrSizeLabel(3, iSize).sHeight, lblRampConfiguration_StepTotal.Location.X + arrSizeLabel(1, iSize).sWidth - arrSizeLabel(3, iSize).sWidth - 1, lblRampConfiguration_StepTotal.Location.Y + 1, arrSizeLabel(3, iSize).sFont)
            ' The numeric box sits 5 pixels left of the unit label: X = unit X - 5 - box width.
            ' With 554 and width 80, that gives 469.
            prObjectResize(numRampConfiguration_StepTotal, arrSizeNumericUpDown(1, iSize).sWidth, arrSizeNumericUpDown(1, iSize).sHeight, lblRampConfigurationUnit_StepTotal.Location.X - 5 - arrSizeNumericUpDown(1, iSize).sWidth, lblRampConfiguration_StepTotal.Location.Y, arrSizeNumericUpDown(1, iSize).sFont)
            ' Each further caption row is stacked one label height plus 5 pixels below the
            ' previous caption label.
            prObjectResize(lblRampConfiguration_TimeTotal, arrSizeLabel(1, iSize).sWidth, arrSizeLabel(1, iSize).sHeight, gboxRampConfiguration.Size.Width - arrSizeLabel(1, iSize).sWidth - 5, lblRampConfiguration_StepTotal.Location.Y + arrSizeLabel(1, iSize).sHeight + 5, arrSizeLabel(1, iSize).sFont)
            prObjectResize(lblRampConfigurationUnit_TimeTotal, arrSizeLabel(3, iSize).sWidth, arrSizeLabel(3, iSize).sHeight, lblRampConfiguration_TimeTotal.Location.X + arrSizeLabel(1, iSize).sWidth - arrSizeLabel(3, iSize).sWidth - 1, lblRampConfiguration_TimeTotal.Location.Y + 1, arrSizeLabel(3, iSize).sFont)
            prObjectResize(numRampConfiguration_TimeTotal, arrSizeNumericUpDown(1, iSize).sWidth, arrSizeNumericUpDown(1, iSize).sHeight, lblRampConfigurationUnit_TimeTotal.Location.X - 5 - arrSizeNumericUpDown(1, iSize).sWidth, lblRampConfiguration_TimeTotal.Location.Y, arrSizeNumericUpDown(1, iSize).sFont)
            prObjectResize(lblRampConfiguration_TimeStep, arrSizeLabel(1, iSize).sWidth, arrSizeLabel(1, iSize).sHeight, gboxRampConfiguration.Size.Width - arrSizeLabel(1, iSize).sWidth - 5, lblRampConfiguration_TimeTotal.Location.Y + arrSizeLabel(1, iSize).sHeight + 5, arrSizeLabel(1, iSize).sFont)
            prObjectResize(lblRampConfigurationUnit_TimeStep, arrSizeLabel(3, iSize).sWidth, arrSizeLabel(3, iSize).sHeight, lblRampConfiguration_TimeStep.Location.X + arrSizeLabel(1, iSize).sWidth - arrSizeLabel(3, iSize).sWidth - 1, lblRampConfiguration_TimeStep.Location.Y + 1, arrSizeLabel(3, iSize).sFont)
            prObjectResize(numRampConfiguration_TimeStep, arrSizeNumericUpDown(1, iSize).sWidth, arrSizeNumericUpDown(1, iSize).sHeight, lblRampConfigurationUnit_TimeStep.Location.X - 5 - arrSizeNumericUpDown(1, iSize).sWidth, lblRampConfiguration_TimeStep.Location.Y, arrSizeNumericUpDown(1, iSize).sFont)
            prObjectResize(lblRampConfiguration_Position, arrSizeLabel(1, iSize).sWidth, arrSizeLabel(1, iSize).sHeight, gboxRampConfiguration.Size.Width - arrSizeLabel(1, iSize).sWidth - 5, lblRampConfiguration_TimeStep.Location.Y + arrSizeLabel(1, iSize).sHeight + 5, arrSizeLabel(1, iSize).sFont)
            ' The position value label is aligned to the right end of its caption label in the
            ' same way as the unit labels, using label row 4.
            prObjectResize(lblRampConfiguration_Position_Value, arrSizeLabel(4, iSize).sWidth, arrSizeLabel(4, iSize).sHeight, lblRampConfiguration_Position.Location.X + arrSizeLabel(1, iSize).sWidth - arrSizeLabel(4, iSize).sWidth - 1, lblRampConfiguration_Position.Location.Y + 1, arrSizeLabel(4, iSize).sFont)
            ' The trackbar shares the left edge of the TimeStep caption label and sits one label
            ' height plus 5 below the Position label.
            prObjectResize(trackbarRampConfiguration_Position, arrSizeScrollBarHorizontal(1, iSize).sWidth, arrSizeScrollBarHorizontal(1, iSize).sHeight, lblRampConfiguration_TimeStep.Location.X, lblRampConfiguration_Position.Location.Y + arrSizeLabel(1, iSize).sHeight + 5, arrSizeScrollBarHorizontal(1, iSize).sFont)
            ' The Up button is placed 5 pixels left of the trackbar, and Down is placed 5 pixels
            ' left of Up, so Up must be positioned first.
            prObjectResize(btnRampConfiguration_Position_Up, arrSizeButton(3, iSize).sWidth, arrSizeButton(3, iSize).sHeight, trackbarRampConfiguration_Position.Location.X - arrSizeButton(3, iSize).sWidth - 5, trackbarRampConfiguration_Position.Location.Y, arrSizeButton(3, iSize).sFont)
            prObjectResize(btnRampConfiguration_Position_Down, arrSizeButton(3, iSize).sWidth, arrSizeButton(3, iSize).sHeight, btnRampConfiguration_Position_Up.Location.X - arrSizeButton(3, iSize).sWidth - 5, trackbarRampConfiguration_Position.Location.Y, arrSizeButton(3, iSize).sFont)
            ' The Start button forms a column left of the caption labels at a fixed Y of 15. Stop
            ' and RampOverview stack below it, each one button height plus 5 lower.
            prObjectResize(btnRampConfiguration_Start, arrSizeButton(1, iSize).sWidth, arrSizeButton(1, iSize).sHeight, lblRampConfiguration_StepTotal.Location.X - arrSizeButton(1, iSize).sWidth - 5, 15, arrSizeButton(1, iSize).sFont)
            prObjectResize(btnRampConfiguration_Stop, arrSizeButton(1, iSize).sWidth, arrSizeButton(1, iSize).sHeight, lblRampConfiguration_StepTotal.Location.X - arrSizeButton(1, iSize).sWidth - 5, btnRampConfiguration_Start.Location.Y + arrSizeButton(1, iSize).sHeight + 5, arrSizeButton(1, iSize).sFont)
            prObjectResize(btnRampConfiguration_RampOverview, arrSizeButton(1, iSize).sWidth, arrSizeButton(1, iSize).sHeight, lblRampConfiguration_StepTotal.Location.X - arrSizeButton(1, iSize).sWidth - 5, btnRampConfiguration_Stop.Location.Y + arrSizeButton(1, iSize).sHeight + 5, arrSizeButton(1, iSize).sFont)
            ' The StepUse column lies left of the Start column, and the insert and delete buttons
            ' stack beneath StepUse with the same 5-pixel spacing.
            prObjectResize(btnRampConfiguration_StepUse, arrSizeButton(1, iSize).sWidth, arrSizeButton(1, iSize).sHeight, btnRampConfiguration_Start.Location.X - arrSizeButton(1, iSize).sWidth - 5, 15, arrSizeButton(1, iSize).sFont)
            prObjectResize(btnRampConfiguration_StepInsert, arrSizeButton(1, iSize).sWidth, arrSizeButton(1, iSize).sHeight, btnRampConfiguration_StepUse.Location.X, btnRampConfiguration_StepUse.Location.Y + arrSizeButton(1, iSize).sHeight + 5, arrSizeButton(1, iSize).sFont)
            prObjectResize(btnRampConfiguration_StepDelete, arrSizeButton(1, iSize).sWidth, arrSizeButton(1, iSize).sHeight, btnRampConfiguration_StepUse.Location.X, btnRampConfiguration_StepInsert.Location.Y + arrSizeButton(1, iSize).sHeight + 5, arrSizeButton(1, iSize).sFont)
            ' RampClear skips one button slot below StepDelete: Y = delete Y + 2 × height + 10.
            ' For example, a height of 30 gives delete Y + 70.
            prObjectResize(btnRampConfiguration_RampClear, arrSizeButton(1, iSize).sWidth, arrSizeButton(1, iSize).sHeight, btnRampConfiguration_StepUse.Location.X, btnRampConfiguration_StepDelete.Location.Y + 2 * arrSizeButton(1, iSize).sHeight + 10, arrSizeButton(1, iSize).sFont)
            ' The overview group box and its chart use fixed offsets; the chart sits at (5, 15)
            ' and takes chart row 4 here.
            prObjectResize(gboxRampOverview, arrSizeGroupBox(10, iSize).sWidth, arrSizeGroupBox(10, iSize).sHeight, 5, 5, arrSizeGroupBox(10, iSize).sHeight)
            prObjectResize(chrtRampOverview, arrSizeChart(4, iSize).sWidth, arrSizeChart(4, iSize).sHeight, 5, 15, arrSizeChart(4, iSize).sFont)
        End If
    End Sub
    ''' <summary>
    ''' This mirrors prRamp_Basic with the flag set, five visible rows, the second-row controls and
    ''' insert/delete shown, and the advanced size-table rows.
    ''' </summary>
    Public Sub prRamp_Advanced()                                                                            'Sets the form layout from basic to advanced
        Dim iSize As UInt16
        iSize = iFormSize
        blnRampAdvanced = True
        ' With five visible rows, the "last" text goes to info label row 5, row 2 is cleared, and
        ' the texts of rows 3 and 4 are left unchanged.
        iRampConfiguration_Step_MaxVisible = 5
        btnModeSignal_RampStep(2, 1).Visible = True
        btnModeSpeed_RampStep(2, 1).Visible = True
        btnModeCurrentDC_RampStep(2, 1).Visible = True
        btnModeCurrent_RampStep(2, 1).Visible = True
        chkboxModeSignal_RampStep(2, 1).Visible = True
        chkboxModeSpeed_RampStep(2, 1).Visible = True
        chkboxModeCurrentDC_RampStep(2, 1).Visible = True
        chkboxModeCurrent_RampStep(2, 1).Visible = True
        btnRampConfiguration_StepInsert.Visible = True
        btnRampConfiguration_StepDelete.Visible = True
        ' The step position is reset exactly as in basic mode, so switching layouts always starts
        ' editing at step 1.
        iRampConfiguration.sStepPosition = 1
        lblModeSignal_RampStepInfo(1, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_Actual
        lblModeSignal_RampStepInfo(2, 1).Text = ""
        lblModeSignal_RampStepInfo(iRampConfiguration_Step_MaxVisible, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_Last
        If blnRampShow = True Then
            ' The form is centred using the advanced form size (row 3), with the same rounding as
            ' in basic mode.
            iLocationDefault_X = CInt((Screen.PrimaryScreen.WorkingArea.Width - arrSizeForm(3, iSize).sWidth) / 2)
            iLocationDefault_Y = CInt((Screen.PrimaryScreen.WorkingArea.Height - arrSizeForm(3, iSize).sHeight) / 2)
            prObjectResize(frmMain, arrSizeForm(3, iSize).sWidth, arrSizeForm(3, iSize).sHeight, iLocationDefault_X, iLocationDefault_Y, arrSizeForm(3, iSize).sHeight)
            ' The tab control takes row 3 sizes but the same Y rule as basic: 5 pixels below the
            ' communication box.
            prObjectResize(frmMain.tabHardwareMode, arrSizeTabControl(3, iSize).sWidth, arrSizeTabControl(3, iSize).sHeight, 5, gboxCommunication.Location.Y + arrSizeGroupBox(1, iSize).sHeight + 5, arrSizeTabControl(3, iSize).sHeight)
            ' Only the ramp group box's size row changes (7 instead of 6); its position rule is
            ' the same as in basic.
            prObjectResize(gboxHardwareMode_Signal_Ramp, arrSizeGroupBox(7, iSize).sWidth, arrSizeGroupBox(7, iSize).sHeight, gboxHardwareMode_Signal.Location.X + arrSizeGroupBox(3, iSize).sWidth + 5, 5, arrSizeGroupBox(7, iSize).sHeight)
            ' The Y position again uses tab control row 1's height, so it matches the basic
            ' layout; only the box size (row 9) differs.
            prObjectResize(gboxRampConfiguration, arrSizeGroupBox(9, iSize).sWidth, arrSizeGroupBox(9, iSize).sHeight, 5, frmMain.tabHardwareMode.Location.Y + arrSizeTabControl(1, iSize).sHeight + 5, arrSizeGroupBox(9, iSize).sHeight)
            ' The label, unit and numeric placement below is identical to basic and depends on the
            ' box width set just above.
            prObjectResize(lblRampConfiguration_StepTotal, arrSizeLabel(1, iSize).sWidth, arrSizeLabel(1, iSize).sHeight, gboxRampConfiguration.Size.Width - arrSizeLabel(1, iSize).sWidth - 5, 15, arrSizeLabel(1, iSize).sFont)
            prObjectResize(lblRampConfigurationUnit_StepTotal, arrSizeLabel(3, iSize).sWidth, arrSizeLabel(3, iSize).sHeight, lblRampConfiguration_StepTotal.Location.X + arrSizeLabel(1, iSize).sWidth - arrSizeLabel(3, iSize).sWidth - 1, lblRampConfiguration_StepTotal.Location.Y + 1, arrSizeLabel(3, iSize).sFont)
            prObjectResize(numRampConfiguration_StepTotal, arrSizeNumericUpDown(1, iSize).sWidth, arrSizeNumericUpDown(1, iSize).sHeight, lblRampConfigurationUnit_StepTotal.Location.X - 5 - arrSizeNumericUpDown(1, iSize).sWidth, lblRampConfiguration_StepTotal.Location.Y, arrSizeNumericUpDown(1, iSize).sFont)
            prObjectResize(lblRampConfiguration_TimeTotal, arrSizeLabel(1, iSize).sWidth, arrSizeLabel(1, iSize).sHeight, gboxRampConfiguration.Size.Width - arrSizeLabel(1, iSize).sWidth - 5, lblRampConfiguration_StepTotal.Location.Y + arrSizeLabel(1, iSize).sHeight + 5, arrSizeLabel(1, iSize).sFont)
            prObjectResize(lblRampConfigurationUnit_TimeTotal, arrSizeLabel(3, iSize).sWidth, arrSizeLabel(3, iSize).sHeight, lblRampConfiguration_TimeTotal.Location.X + arrSizeLabel(1, iSize).sWidth - arrSizeLabel(3, iSize).sWidth - 1, lblRampConfiguration_TimeTotal.Location.Y + 1, arrSizeLabel(3, iSize).sFont)
            prObjectResize(numRampConfiguration_TimeTotal, arrSizeNumericUpDown(1, iSize).sWidth, arrSizeNumericUpDown(1, iSize).sHeight, lblRampConfigurationUnit_TimeTotal.Location.X - 5 - arrSizeNumericUpDown(1, iSize).sWidth, lblRampConfiguration_TimeTotal.Location.Y, arrSizeNumericUpDown(1, iSize).sFont)
            prObjectResize(lblRampConfiguration_TimeStep, arrSizeLabel(1, iSize).sWidth, arrSizeLabel(1, iSize).sHeight, gboxRampConfiguration.Size.Width - arrSizeLabel(1, iSize).sWidth - 5, lblRampConfiguration_TimeTotal.Location.Y + arrSizeLabel(1, iSize).sHeight + 5, arrSizeLabel(1, iSize).sFont)
            prObjectResize(lblRampConfigurationUnit_TimeStep, arrSizeLabel(3, iSize).sWidth, arrSizeLabel(3, iSize).sHeight, lblRampConfiguration_TimeStep.Location.X + arrSizeLabel(1, iSize).sWidth - arrSizeLabel(3, iSize).sWidth - 1, lblRampConfiguration_TimeStep.Location.Y + 1, arrSizeLabel(3, iSize).sFont)
            prObjectResize(numRampConfiguration_TimeStep, arrSizeNumericUpDown(1, iSize).sWidth, arrSizeNumericUpDown(1, iSize).sHeight, lblRampConfigurationUnit_TimeStep.Location.X - 5 - arrSizeNumericUpDown(1, iSize).sWidth, lblRampConfiguration_TimeStep.Location.Y, arrSizeNumericUpDown(1, iSize).sFont)
            prObjectResize(lblRampConfiguration_Position, arrSizeLabel(1, iSize).sWidth, arrSizeLabel(1, iSize).sHeight, gboxRampConfiguration.Size.Width - arrSizeLabel(1, iSize).sWidth - 5, lblRampConfiguration_TimeStep.Location.Y + arrSizeLabel(1, iSize).sHeight + 5, arrSizeLabel(1, iSize).sFont)
            prObjectResize(lblRampConfiguration_Position_Value, arrSizeLabel(4, iSize).sWidth, arrSizeLabel(4, iSize).sHeight, lblRampConfiguration_Position.Location.X + arrSizeLabel(1, iSize).sWidth - arrSizeLabel(4, iSize).sWidth - 1, lblRampConfiguration_Position.Location.Y + 1, arrSizeLabel(4, iSize).sFont)
            prObjectResize(trackbarRampConfiguration_Position, arrSizeScrollBarHorizontal(1, iSize).sWidth, arrSizeScrollBarHorizontal(1, iSize).sHeight, lblRampConfiguration_TimeStep.Location.X, lblRampConfiguration_Position.Location.Y + arrSizeLabel(1, iSize).sHeight + 5, arrSizeScrollBarHorizontal(1, iSize).sFont)
            prObjectResize(btnRampConfiguration_Position_Up, arrSizeButton(3, iSize).sWidth, arrSizeButton(3, iSize).sHeight, trackbarRampConfiguration_Position.Location.X - arrSizeButton(3, iSize).sWidth - 5, trackbarRampConfiguration_Position.Location.Y, arrSizeButton(3, iSize).sFont)
            prObjectResize(btnRampConfiguration_Position_Down, arrSizeButton(3, iSize).sWidth, arrSizeButton(3, iSize).sHeight, btnRampConfiguration_Position_Up.Location.X - arrSizeButton(3, iSize).sWidth - 5, trackbarRampConfiguration_Position.Location.Y, arrSizeButton(3, iSize).sFont)
            prObjectResize(btnRampConfiguration_Start, arrSizeButton(1, iSize).sWidth, arrSizeButton(1, iSize).sHeight, lblRampConfiguration_StepTotal.Location.X - arrSizeButton(1, iSize).sWidth - 5, 15, arrSizeButton(1, iSize).sFont)
            prObjectResize(btnRampConfiguration_Stop, arrSizeButton(1, iSize).sWidth, arrSizeButton(1, iSize).sHeight, lblRampConfiguration_StepTotal.Location.X - arrSizeButton(1, iSize).sWidth - 5, btnRampConfiguration_Start.Location.Y + arrSizeButton(1, iSize).sHeight + 5, arrSizeButton(1, iSize).sFont)
            prObjectResize(btnRampConfiguration_RampOverview, arrSizeButton(1, iSize).sWidth, arrSizeButton(1, iSize).sHeight, lblRampConfiguration_StepTotal.Location.X - arrSizeButton(1, iSize).sWidth - 5, btnRampConfiguration_Stop.Location.Y + arrSizeButton(1, iSize).sHeight + 5, arrSizeButton(1, iSize).sFont)
            prObjectResize(btnRampConfiguration_StepUse, arrSizeButton(1, iSize).sWidth, arrSizeButton(1, iSize).sHeight, btnRampConfiguration_Start.Location.X - arrSizeButton(1, iSize).sWidth - 5, 15, arrSizeButton(1, iSize).sFont)
            ' Insert and delete are now visible, with the same stacking under StepUse as in basic.
            prObjectResize(btnRampConfiguration_StepInsert, arrSizeButton(1, iSize).sWidth, arrSizeButton(1, iSize).sHeight, btnRampConfiguration_StepUse.Location.X, btnRampConfiguration_StepUse.Location.Y + arrSizeButton(1, iSize).sHeight + 5, arrSizeButton(1, iSize).sFont)
            prObjectResize(btnRampConfiguration_StepDelete, arrSizeButton(1, iSize).sWidth, arrSizeButton(1, iSize).sHeight, btnRampConfiguration_StepUse.Location.X, btnRampConfiguration_StepInsert.Location.Y + arrSizeButton(1, iSize).sHeight + 5, arrSizeButton(1, iSize).sFont)
            ' RampClear keeps the same one-slot gap below StepDelete, so its vertical position is
            ' identical in both layouts for a given button size.
            prObjectResize(btnRampConfiguration_RampClear, arrSizeButton(1, iSize).sWidth, arrSizeButton(1, iSize).sHeight, btnRampConfiguration_StepUse.Location.X, btnRampConfiguration_StepDelete.Location.Y + 2 * arrSizeButton(1, iSize).sHeight + 10, arrSizeButton(1, iSize).sFont)
            ' The overview group box and chart use the advanced rows 11 and 5, at the same offsets
            ' as in basic.
            prObjectResize(gboxRampOverview, arrSizeGroupBox(11, iSize).sWidth, arrSizeGroupBox(11, iSize).sHeight, 5, 5, arrSizeGroupBox(11, iSize).sHeight)
            prObjectResize(chrtRampOverview, arrSizeChart(5, iSize).sWidth, arrSizeChart(5, iSize).sHeight, 5, 15, arrSizeChart(5, iSize).sFont)
        End If
    End Sub
End Module
