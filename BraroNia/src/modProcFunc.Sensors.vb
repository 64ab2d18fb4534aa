' Keeps the sensor table in step with its views: the global array arrCalculatorSensor, slots 1 to
' cnstCalculatorSensor_Max, holds the data, lstviewSensor shows its named entries, and two sensor
' combo boxes list its active ones. Edit lays a panel of editors over the selected row, and Change
' validates those editors, writes them back into the array and rebuilds the views. Delete, Clear,
' Default and Load change the array and then call prSensor_ListView_Show and
' prSensor_ComboBox_Show to resync, while Insert adds a placeholder row and opens the editor on
' it. Units follow strUnit, "Metric" or "Imperial", through the _EU or _US fields. The list row
' position plus one is used as the array slot, so named sensors must stay packed from slot 1.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Data.SqlClient
Imports WinSCP
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles
Imports System.Data.SqlTypes
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Tab
Imports System.Windows.Forms.DataVisualization.Charting
Partial Module modProcFunc
    ''' <summary>
    ''' Refills the output-unit combo from row iInput of arrCalculator, where column 0 is the input
    ''' entry and the output entries start at column 1.
    ''' </summary>
    Public Sub prSensorCreate_Output(iInput As UShort, iOutput As UShort)
        Try
            With cboxSensor_Edit_OUTUnit
                .BeginUpdate()
                .Items.Clear()
                Dim Index As Integer
                ' Index 0 to cnstCalculatorOutput_Max - 1 maps to columns 1 to
                ' cnstCalculatorOutput_Max through Index + 1.
                For Index = 0 To cnstCalculatorOutput_Max - 1 Step 1
                    ' Empty unit names are skipped, so combo positions count only the filled
                    ' columns; prSensor_Change stores the position as sTypeOutput and the list
                    ' reads it back as column sTypeOutput + 1. The two only line up while filled
                    ' columns start at 1 with no gaps.
                    Select Case strUnit
                        Case "Metric"
                            If arrCalculator(iInput, (Index + 1)).sUnit_EU <> "" Then
                                .Items.Add(arrCalculator(iInput, (Index + 1)).sUnit_EU)
                            End If
                        Case "Imperial"
                            If arrCalculator(iInput, (Index + 1)).sUnit_US <> "" Then
                                .Items.Add(arrCalculator(iInput, (Index + 1)).sUnit_US)
                            End If
                    End Select
                Next
                .EndUpdate()
                ' If no unit was added, for example because strUnit is neither value, index 0 does
                ' not exist and the exception goes to the Catch below.
                .SelectedIndex = 0

            End With
        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prSensorCreate_Output", ex.Message & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds lstviewSensor from every array slot that has a non-empty name. Columns are, in
    ''' order: slot number, active text, name, input type, sensitivity, input unit and output unit,
    ''' and prSensor_Edit positions its editors by these subitem numbers 1 to 6.
    ''' </summary>
    Public Sub prSensor_ListView_Show()
        Dim blnTrue = True
        lstviewSensor.Items.Clear()
        For Index = 1 To cnstCalculatorSensor_Max Step 1
            If arrCalculatorSensor(Index).sName <> "" Then
                Dim lstItem As New ListViewItem
                ' The first column shows the array slot rather than the row position, so the two
                ' agree only while named slots are contiguous from 1.
                lstItem.Text = Index.ToString()
                Select Case arrCalculatorSensor(Index).sActive
                    Case False
                        lstItem.SubItems.Add(strText_False)
                    Case True
                        lstItem.SubItems.Add(strText_True)
                End Select
                lstItem.SubItems.Add(arrCalculatorSensor(Index).sName)
                ' Column 0 of the sensor's arrCalculator row supplies the input type text and the
                ' input unit.
                lstItem.SubItems.Add(arrCalculator(arrCalculatorSensor(Index).sTypeInput, 0).sText)
                Select Case strUnit
                    Case "Metric"
                        lstItem.SubItems.Add(arrCalculatorSensor(Index).sSensitivity_EU.ToString())
                    Case "Imperial"
                        lstItem.SubItems.Add(arrCalculatorSensor(Index).sSensitivity_US.ToString())
                End Select
                Select Case strUnit
                    Case "Metric"
                        lstItem.SubItems.Add(arrCalculator(arrCalculatorSensor(Index).sTypeInput, 0).sUnit_EU)
                        ' The output unit comes from column sTypeOutput + 1, because sTypeOutput
                        ' is a zero-based position in the output combo.
                        lstItem.SubItems.Add(arrCalculator(arrCalculatorSensor(Index).sTypeInput, (arrCalculatorSensor(Index).sTypeOutput + 1)).sUnit_EU)
                    Case "Imperial"
                        lstItem.SubItems.Add(arrCalculator(arrCalculatorSensor(Index).sTypeInput, 0).sUnit_US)
                        lstItem.SubItems.Add(arrCalculator(arrCalculatorSensor(Index).sTypeInput, (arrCalculatorSensor(Index).sTypeOutput + 1)).sUnit_US)
                End Select
                lstviewSensor.Items.Add(lstItem)
            End If
        Next
        ' iSensorCount counts the rows shown, which means only the named slots.
        iSensorCount = lstviewSensor.Items.Count
    End Sub
    ''' <summary>
    ''' Shared change handler for the input type and input unit combos. It does nothing while
    ''' blnInicialization is set, so populating the combos during start-up does not trigger
    ''' rebuilds.
    ''' </summary>
    Public Sub prSensor_Edit_SelectedIndexChange(sender As System.Object, e As System.EventArgs)
        If blnInicialization = False Then
            Dim strSenderName As String = sender.Name.ToString
            ' The type and unit combos list the same arrCalculator rows, so whichever one changed
            ' pushes its index to the other to keep them on the same row.
            If strSenderName.EndsWith("INType") Then cboxSensor_Edit_INUnit.SelectedIndex = cboxSensor_Edit_INType.SelectedIndex
            If strSenderName.EndsWith("INUnit") Then cboxSensor_Edit_INType.SelectedIndex = cboxSensor_Edit_INUnit.SelectedIndex
            '---------------------------------------------------------------------------
            Select Case strUnit
                Case "Metric"
                    ' The input list is rebuilt only when the shown unit text no longer matches
                    ' column 0 of the selected row.
                    If cboxSensor_Edit_INUnit.Text <> arrCalculator(cboxSensor_Edit_INUnit.SelectedIndex, 0).sUnit_EU Then
                        Call prSensorCreate_Input(cboxSensor_Edit_INUnit.SelectedIndex)
                    End If
                    ' The output list is rebuilt on every change, so any earlier output selection
                    ' is replaced by its first entry.
                    Call prSensorCreate_Output(cboxSensor_Edit_INUnit.SelectedIndex, 1)
                Case "Imperial"
                    If cboxSensor_Edit_INUnit.Text <> arrCalculator(cboxSensor_Edit_INUnit.SelectedIndex, 0).sUnit_US Then
                        Call prSensorCreate_Input(cboxSensor_Edit_INUnit.SelectedIndex)
                    End If
                    Call prSensorCreate_Output(cboxSensor_Edit_INUnit.SelectedIndex, 1)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Edit and Delete both act on SelectedItems(0), so they are enabled only while a row is
    ''' selected.
    ''' </summary>
    Public Sub prSensor_ListView()
        If lstviewSensor.SelectedItems.Count <> 0 Then
            btnSensor_Edit.Enabled = True
            btnSensor_Delete.Enabled = True
        Else
            btnSensor_Edit.Enabled = False
            btnSensor_Delete.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Asks for a file in the Configuration folder under the application path and writes the sensor
    ''' array to it as XML.
    ''' </summary>
    Public Sub prSensor_Save()
        Dim strFileName = ""
        '-------------------------------------------------------------------------------------
        'Show saving file dialog
        '-------------------------------------------------------------------------------------
        Try
            With frmMain
                .dlgSaveFile.InitialDirectory = cnstApplicationPath & "\" & "Configuration"
                .dlgSaveFile.Filter = My.Settings.cnstApplication_FileNameFilter_Setting
                ' The file name is cleared before the dialog opens and the dialog result is not
                ' checked, so an empty name afterwards is what marks a cancel.
                .dlgSaveFile.FileName = ""
                .dlgSaveFile.ShowDialog()
                strFileName = .dlgSaveFile.FileName
                '---------------------------------------------------------------------------------
                'save file
                '---------------------------------------------------------------------------------
                If strFileName <> "" Then
                    Call prSaveXMLfile_Sensor(strFileName)
                    ' Remembers the path in My.Settings as the current sensor file.
                    My.Settings.cnstApplication_FileName_Sensor = strFileName
                    ' Only "EN" and "CZ" produce a log line; any other language saves without
                    ' logging.
                    If strLanguage = "EN" Then Call prLogging(fnDT() & " - sensor save manual ... " & strFileName)
                    If strLanguage = "CZ" Then Call prLogging(fnDT() & " - senzor manualni ulozeni ... " & strFileName)
                End If
                '---------------------------------------------------------------------------------
            End With
        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - btnSensorSave_Click", ex.Message & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Same dialog flow as prSensor_Save, but it reads the XML into the array and then refreshes
    ''' the list and both combos.
    ''' </summary>
    Public Sub prSensor_Load()
        Dim strFileName = ""
        '-------------------------------------------------------------------------------------
        'Show opening file dialog
        '-------------------------------------------------------------------------------------
        Try
            With frmMain
                .dlgOpenFile.InitialDirectory = cnstApplicationPath & "\" & "Configuration"
                .dlgOpenFile.Filter = My.Settings.cnstApplication_FileNameFilter_Setting
                .dlgOpenFile.FileName = ""
                .dlgOpenFile.ShowDialog()
                strFileName = .dlgOpenFile.FileName
                If strFileName <> "" Then
                    Call prLoadXMLfile_Sensor(strFileName)
                    My.Settings.cnstApplication_FileName_Sensor = strFileName
                    If strLanguage = "EN" Then Call prLogging(fnDT() & " - sensor load manual ... " & strFileName)
                    If strLanguage = "CZ" Then Call prLogging(fnDT() & " - senzor manualni nahrani ... " & strFileName)
                    Call prSensor_ListView_Show()
                    ' Selection 0 is the "..." placeholder, because the loaded sensors may differ
                    ' from whatever was selected before.
                    Call prSensor_ComboBox_Show(0)
                End If
            End With
        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - btnSensorLoad_Click", ex.Message & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Enters edit mode for the selected row and needs a selection, because SelectedItems(0) throws
    ''' when nothing is selected.
    ''' </summary>
    Public Sub prSensor_Edit()
        '-------------------------------------------------------------------------------------
        Dim lstItem As New ListViewItem
        Dim iActualIndex As Integer
        '-------------------------------------------------------------------------------------
        lstviewSensor.Enabled = False
        btnSensor_Save.Enabled = False
        btnSensor_Load.Enabled = False
        btnSensor_Edit.Enabled = False
        btnSensor_Change.Enabled = True
        btnSensor_Insert.Enabled = False
        btnSensor_Delete.Enabled = False
        btnSensor_Clear.Enabled = False
        btnSensor_Default.Enabled = False
        '-------------------------------------------------------------------------------------
        iActualIndex = (lstviewSensor.SelectedItems(0).Index + 1)
        lstItem = lstviewSensor.SelectedItems(0)
        With panSensorEdit
            ' Item bounds are relative to the list view, so the list's Left and Top are added to
            ' place the panel over the row in the list's parent. The panel is 1 pixel wider and 4
            ' pixels taller than the row.
            .Left = (lstviewSensor.Left + lstItem.Bounds.Left + 1)
            .Top = (lstviewSensor.Top + lstItem.Bounds.Top - 2)
            .Width = (lstItem.Bounds.Width) + 1
            .Height = lstItem.Bounds.Height + 4
            .Visible = True
        End With
        With txtSensor_Edit_Name
            ' Each editor sits inside the panel (Top = 1) over the column it edits. Subitem 2 is
            ' the name, 4 the sensitivity, 1 the active flag, 3 the input type, 5 the input unit
            ' and 6 the output unit, matching the order built in prSensor_ListView_Show.
            .Left = lstItem.SubItems(2).Bounds.Left + 1
            .Top = 1
            .Width = lstItem.SubItems(2).Bounds.Width
            .Height = lstItem.SubItems(2).Bounds.Height
            .Text = lstItem.SubItems(2).Text
            .Enabled = True
            .Visible = True
        End With
        With txtSensor_Edit_Sensitivity
            .Left = lstItem.SubItems(4).Bounds.Left + 1
            .Top = 1
            .Width = lstItem.SubItems(4).Bounds.Width
            .Height = lstItem.SubItems(4).Bounds.Height
            .Text = lstItem.SubItems(4).Text
            .Enabled = True
            .Visible = True
        End With
        With cboxSensor_Edit_Active
            .Left = lstItem.SubItems(1).Bounds.Left + 1
            .Top = 1
            .Width = lstItem.SubItems(1).Bounds.Width
            .Height = lstItem.SubItems(1).Bounds.Height
            .Text = lstItem.SubItems(1).Text
            .Enabled = True
            .Visible = True
        End With
        With cboxSensor_Edit_INType
            .Left = lstItem.SubItems(3).Bounds.Left + 1
            .Top = 1
            .Width = lstItem.SubItems(3).Bounds.Width
            .Height = lstItem.SubItems(3).Bounds.Height
            ' Setting the combo Text selects the matching item. The input type and unit are
            ' applied before the output unit because prSensor_Edit_SelectedIndexChange rebuilds
            ' the output list from the input row.
            .Text = lstItem.SubItems(3).Text
            .Enabled = True
            .Visible = True
        End With
        With cboxSensor_Edit_INUnit
            .Left = lstItem.SubItems(5).Bounds.Left + 1
            .Top = 1
            .Width = lstItem.SubItems(5).Bounds.Width
            .Height = lstItem.SubItems(5).Bounds.Height
            .Text = lstItem.SubItems(5).Text
            .Enabled = True
            .Visible = True
        End With
        With cboxSensor_Edit_OUTUnit
            .Left = lstItem.SubItems(6).Bounds.Left + 1
            .Top = 1
            .Width = lstItem.SubItems(6).Bounds.Width
            .Height = lstItem.SubItems(6).Bounds.Height
            .Text = lstItem.SubItems(6).Text
            .Enabled = True
            .Visible = True
        End With
        'Set focus
        txtSensor_Edit_Name.Focus()
        txtSensor_Edit_Name.SelectAll()
    End Sub
    ''' <summary>
    ''' Commits the editors to the array slot of the selected row. fnSensorEdit_Check returns an
    ''' empty string when the values are accepted and otherwise a message, which is shown while edit
    ''' mode stays open.
    ''' </summary>
    Public Sub prSensor_Change()
        Dim strResult As String
        Dim iIndex As Integer
        '-------------------------------------------------------------------------------------
        strResult = fnSensorEdit_Check(txtSensor_Edit_Name.Text, cboxSensor_Edit_INType.Text, txtSensor_Edit_Sensitivity.Text, cboxSensor_Edit_INUnit.Text, cboxSensor_Edit_OUTUnit.Text)
        If strResult = "" Then
            iIndex = (lstviewSensor.SelectedItems(0).Index + 1)
            '---------------------------------------------------------------------------------
            Select Case cboxSensor_Edit_Active.Text
                Case strText_True
                    arrCalculatorSensor(iIndex).sActive = True
                Case Else
                    arrCalculatorSensor(iIndex).sActive = False
            End Select
            ' The input unit index is used as the type because the handler keeps the type and unit
            ' combos on the same index.
            arrCalculatorSensor(iIndex).sTypeInput = cboxSensor_Edit_INUnit.SelectedIndex
            arrCalculatorSensor(iIndex).sTypeOutput = cboxSensor_Edit_OUTUnit.SelectedIndex
            arrCalculatorSensor(iIndex).sName = txtSensor_Edit_Name.Text
            ' The entered sensitivity is in the current unit system, and the other system is
            ' derived from it. For input types 0 and 1, Metric gives US = EU × 25.4, so 2 stores
            ' EU 2 and US 50.8, and Imperial gives EU = US / 25.4, so 50.8 stores EU 2. Both are
            ' rounded to cnstCalculatorInput_DecimalPlaces. Type 2 stores the same value in both
            ' fields.
            Select Case strUnit
                Case "Metric"
                    ' Any input type other than 0, 1 or 2 leaves both sensitivity fields as they
                    ' were.
                    Select Case arrCalculatorSensor(iIndex).sTypeInput
                        Case 0
                            arrCalculatorSensor(iIndex).sSensitivity_EU = CType(txtSensor_Edit_Sensitivity.Text, Single)
                            arrCalculatorSensor(iIndex).sSensitivity_US = Math.Round(CType(txtSensor_Edit_Sensitivity.Text, Single) * 25.4F, My.Settings.cnstCalculatorInput_DecimalPlaces)
                        Case 1
                            arrCalculatorSensor(iIndex).sSensitivity_EU = CType(txtSensor_Edit_Sensitivity.Text, Single)
                            arrCalculatorSensor(iIndex).sSensitivity_US = Math.Round(CType(txtSensor_Edit_Sensitivity.Text, Single) * 25.4F, My.Settings.cnstCalculatorInput_DecimalPlaces)
                        Case 2
                            arrCalculatorSensor(iIndex).sSensitivity_EU = CType(txtSensor_Edit_Sensitivity.Text, Single)
                            arrCalculatorSensor(iIndex).sSensitivity_US = CType(txtSensor_Edit_Sensitivity.Text, Single)
                    End Select
                Case "Imperial"
                    Select Case arrCalculatorSensor(iIndex).sTypeInput
                        Case 0
                            arrCalculatorSensor(iIndex).sSensitivity_EU = Math.Round(CType(txtSensor_Edit_Sensitivity.Text, Single) / 25.4F, My.Settings.cnstCalculatorInput_DecimalPlaces)
                            arrCalculatorSensor(iIndex).sSensitivity_US = CType(txtSensor_Edit_Sensitivity.Text, Single)
                        Case 1
                            arrCalculatorSensor(iIndex).sSensitivity_EU = Math.Round(CType(txtSensor_Edit_Sensitivity.Text, Single) / 25.4F, My.Settings.cnstCalculatorInput_DecimalPlaces)
                            arrCalculatorSensor(iIndex).sSensitivity_US = CType(txtSensor_Edit_Sensitivity.Text, Single)
                        Case 2
                            arrCalculatorSensor(iIndex).sSensitivity_EU = CType(txtSensor_Edit_Sensitivity.Text, Single)
                            arrCalculatorSensor(iIndex).sSensitivity_US = CType(txtSensor_Edit_Sensitivity.Text, Single)
                    End Select
            End Select
            '---------------------------------------------------------------------------------
            lstviewSensor.Enabled = True
            btnSensor_Save.Enabled = True
            btnSensor_Load.Enabled = True
            btnSensor_Edit.Enabled = True
            btnSensor_Change.Enabled = False
            btnSensor_Insert.Enabled = True
            btnSensor_Delete.Enabled = False
            btnSensor_Clear.Enabled = True
            btnSensor_Default.Enabled = True
            txtSensor_Edit_Name.Text = ""
            txtSensor_Edit_Sensitivity.Text = ""
            panSensorEdit.Visible = False
            Call prSensor_ListView_Show()
            ' The sensor combos go back to the selection stored in My.Settings.
            Call prSensor_ComboBox_Show(My.Settings.cnstCalculatorInputSensor_Setting)
        Else
            MessageBox.Show(strResult)
        End If
    End Sub
    ''' <summary>
    ''' Adds a placeholder row (name "???", sensitivity "1", the first entry of each combo and the
    ''' third output unit) and opens it in the editor; the array slot is filled only when Change is
    ''' confirmed.
    ''' </summary>
    Public Sub prSensor_Insert()
        '-------------------------------------------------------------------------------------
        Dim lstItem As New ListViewItem
        Dim iActualIndex As Integer = 0
        '-------------------------------------------------------------------------------------
        If lstviewSensor.SelectedItems.Count <> 0 Then
            iActualIndex = (lstviewSensor.SelectedItems(0).Index + 1)
        End If
        lstItem.Text = ""
        lstItem.SubItems.Add(cboxSensor_Edit_Active.Items.Item(0))
        lstItem.SubItems.Add("???")
        lstItem.SubItems.Add(cboxSensor_Edit_INType.Items.Item(0))
        lstItem.SubItems.Add("1")
        lstItem.SubItems.Add(cboxSensor_Edit_INUnit.Items.Item(0))
        ' Item index 2 requires the output combo to hold at least three units at this point.
        lstItem.SubItems.Add(cboxSensor_Edit_OUTUnit.Items.Item(2))
        ' With no selection the row is appended as the last position, which maps to the first slot
        ' past the shown sensors, so nothing in the array moves.
        If iActualIndex = 0 Then
            lstItem.Text = lstviewSensor.Items.Count + 1
            lstviewSensor.Items.Add(lstItem)
            lstviewSensor.Items(lstviewSensor.Items.Count - 1).Selected = True
            lstviewSensor.Items(lstviewSensor.Items.Count - 1).EnsureVisible()
        Else
            lstItem.Text = iActualIndex + 1
            ' Otherwise the row goes just after the selected one. Example: with 3 sensors and row
            ' 0 selected, iActualIndex is 1, the new row takes position 1 and will be written to
            ' slot 2.
            lstviewSensor.Items.Insert(iActualIndex, lstItem)
            lstviewSensor.Items.Item(iActualIndex).Selected = True
            lstviewSensor.Items(iActualIndex).EnsureVisible()
            ' Opens a gap at slot iActualIndex + 1 by moving slots up from the top down. In the
            ' example the row count is now 4, so the assignments are slot 4 from 3, 3 from 2 and 2
            ' from 1.
            For Index = lstviewSensor.Items.Count To (iActualIndex + 1) Step -1
                arrCalculatorSensor(Index) = arrCalculatorSensor(Index - 1)
            Next
        End If
        Call prSensor_Edit()
    End Sub
    ''' <summary>
    ''' Removes the selected sensor by moving every later slot down by one. Slot
    ''' cnstCalculatorSensor_Max itself is not reassigned, so afterwards it keeps the same content
    ''' as slot cnstCalculatorSensor_Max - 1.
    ''' </summary>
    Public Sub prSensor_Delete()
        '-------------------------------------------------------------------------------------
        Dim lstItem As New ListViewItem
        Dim iActualIndex As Integer
        '-------------------------------------------------------------------------------------
        iActualIndex = (lstviewSensor.SelectedItems(0).Index + 1)
        For Index = iActualIndex To cnstCalculatorSensor_Max - 1 Step 1
            arrCalculatorSensor(Index) = arrCalculatorSensor(Index + 1)
        Next
        btnSensor_Delete.Enabled = False
        ' The count is taken before the list is rebuilt, so a count of 1 or less means the deleted
        ' row was the last one.
        If lstviewSensor.Items.Count <= 1 Then
            btnSensor_Clear.Enabled = False
        End If
        Call prSensor_ListView_Show()
        Call prSensor_ComboBox_Show(0)
    End Sub
    ''' <summary>
    ''' Empties the array through prCalculatorSensor_Clear and then shows the empty list, with only
    ''' the placeholder left in the combos.
    ''' </summary>
    Public Sub prSensor_Clear()
        '-------------------------------------------------------------------------------------
        Call prCalculatorSensor_Clear()
        btnSensor_Delete.Enabled = False
        btnSensor_Clear.Enabled = False
        Call prSensor_ListView_Show()
        Call prSensor_ComboBox_Show(0)
    End Sub
    ''' <summary>
    ''' Replaces the table with the default list, clearing it first so that no older slots stay
    ''' mixed in.
    ''' </summary>
    Public Sub prSensor_Default()
        '-------------------------------------------------------------------------------------
        Call prCalculatorSensor_Clear()
        Call prSensor_ImportDefaultList()
        btnSensor_Clear.Enabled = True
        Call prSensor_ListView_Show()
        Call prSensor_ComboBox_Show(My.Settings.cnstCalculatorInputSensor_Setting)
    End Sub
    ''' <summary>
    ''' Fills both sensor combos with "..." at position 0 followed by one entry per active sensor,
    ''' shown as "name - sensitivity input-unit". Only sActive is tested, not the name.
    ''' </summary>
    Public Sub prSensor_ComboBox_Show(sSensorIndex As UShort)
        'cboxCalculatorInput_Sensor
        '------------------------------------------------------------------------------------------------------------------------------------------------------------
        Dim strSesitivity As String
        Dim strUnitText As String
        Dim strRampSetup_Sensor As String
        Dim Index As Integer
        With cboxCalculatorInput_Sensor
            .Items.Clear()
            ' Because inactive slots are skipped, combo position k (k ≥ 1) is the k-th active
            ' sensor and not array slot k.
            .Items.Add("...")
            .BeginUpdate()
            '--------------------------------------------------------------------------------------------------------------------------------------------------------
            For Index = 1 To cnstCalculatorSensor_Max Step 1
                If arrCalculatorSensor(Index).sActive = True Then
                    Select Case strUnit
                        Case "Metric"
                            strSesitivity = arrCalculatorSensor(Index).sSensitivity_EU.ToString()
                            strUnitText = arrCalculator(arrCalculatorSensor(Index).sTypeInput, 0).sUnit_EU
                            strRampSetup_Sensor = arrCalculatorSensor(Index).sName & " - " & strSesitivity & " " & strUnitText
                            .Items.Add(strRampSetup_Sensor)
                        Case "Imperial"
                            strSesitivity = arrCalculatorSensor(Index).sSensitivity_US.ToString()
                            strUnitText = arrCalculator(arrCalculatorSensor(Index).sTypeInput, 0).sUnit_US
                            strRampSetup_Sensor = arrCalculatorSensor(Index).sName & " - " & strSesitivity & " " & strUnitText
                            .Items.Add(strRampSetup_Sensor)
                    End Select
                End If
            Next
            .EndUpdate()
            ' sSensorIndex must be below the item count; a larger value raises an exception, and
            ' this method has no handler for it.
            .SelectedIndex = sSensorIndex

        End With
        '-----------------------------------------------------------------------------------------------------------------------------------------------------------
        With cboxRampSetup_Sensor
            .Items.Clear()
            .Items.Add("...")
            .BeginUpdate()
            For Index = 1 To cnstCalculatorSensor_Max Step 1
                If arrCalculatorSensor(Index).sActive = True Then
                    Select Case strUnit
                        Case "Metric"
                            strSesitivity = arrCalculatorSensor(Index).sSensitivity_EU.ToString()
                            strUnitText = arrCalculator(arrCalculatorSensor(Index).sTypeInput, 0).sUnit_EU
                            strRampSetup_Sensor = arrCalculatorSensor(Index).sName & " - " & strSesitivity & " " & strUnitText
                            .Items.Add(strRampSetup_Sensor)
                        Case "Imperial"
                            strSesitivity = arrCalculatorSensor(Index).sSensitivity_US.ToString()
                            strUnitText = arrCalculator(arrCalculatorSensor(Index).sTypeInput, 0).sUnit_US
                            strRampSetup_Sensor = arrCalculatorSensor(Index).sName & " - " & strSesitivity & " " & strUnitText
                            .Items.Add(strRampSetup_Sensor)
                    End Select
                End If
            Next
            .EndUpdate()
            .SelectedIndex = sSensorIndex

        End With

    End Sub
End Module
