' Draws a strip of ramp steps for whichever hardware mode is selected. The current step is painted
' in the active colour, and the first, last and current steps get short info texts. The single
' procedure reads txtHardwareMode and the step total and position held in iRampConfiguration, and
' writes only to the control arrays of the matching mode. Each mode runs the same order of work:
' clear the slots, pick a window of step numbers, colour the slot that holds the current position,
' then derive the info texts by reading the slot numbers back. A mode string that matches no Case
' leaves every control unchanged.
Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.Runtime.InteropServices.Marshal
Imports Ionic.Zip
Imports System.Data.OleDb
Imports WinSCP
Imports BraroNia.My.Resources

Partial Module modProcFunc

    ''' <summary>
    ''' Rebuilds the whole strip from iRampConfiguration on every call, so it can be called after
    ''' any change of sStepPosition or sStepTotal and always gives the same picture for the same
    ''' values. The window offsets (start at 1, centre on sStepPosition - 2, end at sStepTotal - 4)
    ''' fit a window of five slots. With sStepTotal 10, position 2 shows 1..5, position 6 shows 4..8
    ''' and position 9 shows 6..10. sStepTotal must be at least 1, because slot 1 is converted to
    ''' UInt16 with no empty check.
    ''' </summary>
    Public Sub prRampConfiguration_Advanced_PrepareIndex()

        'AKTUALIZACE CELKE: 1

        Select Case txtHardwareMode

            'SIGNAL =======================================================
            Case "SIGNAL"

                ' Blanks and de-colours all five slots first. The short-ramp branch writes only
                ' slots 1..sStepTotal, so without this a slot left over from a longer ramp would
                ' keep its old number and colour. The info pass below would then read that stale
                ' number back and could mark the wrong slot.
                For j As Integer = 1 To 5

                    lblModeSignal_RampStep(j, 1).Text = ""
                    lblModeSignal_RampStepInfo(j, 1).Text = ""
                    lblModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                    lblModeSignal_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                    chkboxModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                    panModeSignal_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                Next

                ' Presets slot 1 to the active colour. Every branch below starts its loop at j = 1
                ' and repaints slot 1, so this preset survives only when the short-ramp loop runs
                ' no iterations at all, which happens with sStepTotal 0.
                lblModeSignal_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                lblModeSignal_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                chkboxModeSignal_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                panModeSignal_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                ' Short ramp: when all steps fit, slot j simply shows step j and slots past
                ' sStepTotal stay blank from the clearing loop. Example: sStepTotal 3 and position
                ' 2 give the slot texts "1", "2", "3", "", "", with slot 2 active. A position of 0
                ' or above sStepTotal leaves no slot active.
                If iRampConfiguration.sStepTotal <= iRampConfiguration_Step_MaxVisible Then

                    For j As Integer = 1 To iRampConfiguration.sStepTotal

                        lblModeSignal_RampStep(j, 1).Text = j.ToString

                        ' A slot counts as active only when its step number equals sStepPosition.
                        ' All four controls of the slot (number label, info label, checkbox,
                        ' panel) get the same colour, so the slot reads as one block. The Else
                        ' branch repaints slot 1 non-active after the preset.
                        If j = iRampConfiguration.sStepPosition Then

                            lblModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                            lblModeSignal_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                            chkboxModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                            panModeSignal_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                        Else

                            lblModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                            lblModeSignal_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                            chkboxModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                            panModeSignal_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                        End If

                    Next

                Else
                    ' Long ramp, start window. For positions 1 to 3 the window is pinned to steps
                    ' 1..MaxVisible. Centring on position 3 already starts at step 1, and a
                    ' smaller position would need step numbers below 1. Example: sStepTotal 10,
                    ' position 2 shows 1..5 with slot 2 active; position 0 shows 1..5 with none
                    ' active.
                    If iRampConfiguration.sStepPosition <= 3 Then

                        For j As Integer = 1 To iRampConfiguration_Step_MaxVisible

                            lblModeSignal_RampStep(j, 1).Text = j.ToString

                            If j = iRampConfiguration.sStepPosition Then

                                lblModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                lblModeSignal_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                chkboxModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                panModeSignal_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                            Else

                                lblModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                lblModeSignal_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                chkboxModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                panModeSignal_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                            End If

                        Next

                    ElseIf iRampConfiguration.sStepPosition >= (iRampConfiguration.sStepTotal - 2) Then

                        ' End window, reached when the position is within two steps of the end.
                        ' Slot j shows sStepTotal - 4 + (j - 1), so the last slot always shows
                        ' sStepTotal. Example: sStepTotal 10, position 9: since 9 >= 8, the slots
                        ' show 6..10 and slot 4 is active. The start test runs first, so
                        ' sStepTotal 6 with position 3 still gets the start window.
                        For j As Integer = 1 To iRampConfiguration_Step_MaxVisible

                            ' The label number and the comparison on the next test use the same
                            ' expression. They must stay identical, or the highlighted slot no
                            ' longer matches the number it shows.
                            lblModeSignal_RampStep(j, 1).Text = (iRampConfiguration.sStepTotal - 4 + (j - 1)).ToString

                            If iRampConfiguration.sStepPosition = iRampConfiguration.sStepTotal - 4 + (j - 1) Then

                                lblModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                lblModeSignal_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                chkboxModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                panModeSignal_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                            Else

                                lblModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                lblModeSignal_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                chkboxModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                panModeSignal_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                            End If

                        Next

                    Else

                        ' Middle window: the position is centred and slot j shows sStepPosition -
                        ' 2 + (j - 1), so the comparison below reduces to j = 3 and the middle
                        ' slot is the active one. Reaching here means the position is at least 4
                        ' and below sStepTotal - 2, so the shown numbers stay between 2 and
                        ' sStepTotal - 1. Example: sStepTotal 10, position 6 shows 4..8.
                        For j As Integer = 1 To iRampConfiguration_Step_MaxVisible

                            lblModeSignal_RampStep(j, 1).Text = (iRampConfiguration.sStepPosition - 2 + (j - 1)).ToString

                            If iRampConfiguration.sStepPosition = iRampConfiguration.sStepPosition - 2 + (j - 1) Then

                                lblModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                lblModeSignal_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                chkboxModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                panModeSignal_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                            Else

                                lblModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                lblModeSignal_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                chkboxModeSignal_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                panModeSignal_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                            End If

                        Next

                    End If


                End If

                ' The info texts are set only after all slot numbers are written, because they are
                ' derived by reading the slot text back as UInt16. Every slot converted here must
                ' therefore hold digits, so empty slots are skipped. Slot 1 shows step 1 only in the
                ' short and start windows.
                If CType(lblModeSignal_RampStep(1, 1).Text, UInt16) = 1 Then lblModeSignal_RampStepInfo(1, 1).Text = resLanguageResource.RampSetup_Position_First
                ' The last slot gets the last-step text only when it shows sStepTotal. That
                ' happens in the end window, and in a short ramp whose sStepTotal equals
                ' MaxVisible. The start window shows MaxVisible there, and the middle window shows
                ' at most sStepTotal - 1, so neither qualifies. The empty check matters because a
                ' short ramp leaves that slot blank.
                If lblModeSignal_RampStep(iRampConfiguration_Step_MaxVisible, 1).Text <> "" AndAlso CType(lblModeSignal_RampStep(iRampConfiguration_Step_MaxVisible, 1).Text, UInt16) = iRampConfiguration.sStepTotal Then lblModeSignal_RampStepInfo(iRampConfiguration_Step_MaxVisible, 1).Text = resLanguageResource.RampSetup_Position_Last

                ' The current-step text is written after the first and last texts. When the
                ' current step is also the first or last step, its slot therefore ends up with the
                ' current-step text. Reading the shown numbers back makes this rule work the same
                ' way for all three windows.
                For j As Integer = 1 To iRampConfiguration_Step_MaxVisible
                    ' Only a slot whose shown number equals sStepPosition is marked. A position
                    ' outside the shown numbers, such as 0 or one above sStepTotal, leaves every
                    ' info text other than first and last empty. A step number above 65535 would
                    ' fail the UInt16 conversion.
                    If lblModeSignal_RampStep(j, 1).Text <> "" AndAlso CType(lblModeSignal_RampStep(j, 1).Text, UInt16) = iRampConfiguration.sStepPosition Then lblModeSignal_RampStepInfo(j, 1).Text = resLanguageResource.RampSetup_Position_Actual
                Next

            'SIGNAL_DC =======================================================
            Case "SIGNAL_DC"

                ' Clears the SIGNAL_DC slots for the same reason as in SIGNAL. The branches below
                ' fill only as many slots as the chosen window needs, and the read-back pass must
                ' not see numbers from an earlier call.
                For j As Integer = 1 To 5

                    lblModeSignalDC_RampStep(j, 1).Text = ""
                    lblModeSignalDC_RampStepInfo(j, 1).Text = ""
                    lblModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                    lblModeSignalDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                    chkboxModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                    panModeSignalDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                Next

                ' The slot-1 preset for this mode gives the checkbox the non-active colour while
                ' both labels and the panel get the active one. Whenever a branch loop runs, it
                ' repaints all four controls of slot 1 at j = 1, so the mixed preset shows only
                ' when sStepTotal is 0.
                lblModeSignalDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                lblModeSignalDC_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                lblModeSignalDC_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                chkboxModeSignalDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                panModeSignalDC_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                ' SIGNAL_DC picks its window with the same three rules and offsets as SIGNAL, from
                ' the same shared iRampConfiguration. A change to the window logic of one mode
                ' needs the same change in every Case, or the strips of different modes disagree
                ' for the same position.
                If iRampConfiguration.sStepTotal <= iRampConfiguration_Step_MaxVisible Then

                    For j As Integer = 1 To iRampConfiguration.sStepTotal

                        ' Step numbers are written as plain digits from the loop index. The info
                        ' pass converts them back to UInt16, so no other text may be placed in
                        ' these labels.
                        lblModeSignalDC_RampStep(j, 1).Text = j.ToString

                        If j = iRampConfiguration.sStepPosition Then

                            lblModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                            lblModeSignalDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                            chkboxModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                            panModeSignalDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                        Else

                            lblModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                            lblModeSignalDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                            chkboxModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                            panModeSignalDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                        End If

                    Next

                Else
                    ' Start window for positions 1 to 3. Example: sStepTotal 8 and position 3 show
                    ' 1..5 with slot 3 active, the same slot the middle window would pick. Here
                    ' the numbers come straight from j instead of from the position.
                    If iRampConfiguration.sStepPosition <= 3 Then

                        For j As Integer = 1 To iRampConfiguration_Step_MaxVisible

                            lblModeSignalDC_RampStep(j, 1).Text = j.ToString

                            If j = iRampConfiguration.sStepPosition Then

                                lblModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                lblModeSignalDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                chkboxModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                panModeSignalDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                            Else

                                lblModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                lblModeSignalDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                chkboxModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                panModeSignalDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                            End If

                        Next

                    ElseIf iRampConfiguration.sStepPosition >= (iRampConfiguration.sStepTotal - 2) Then

                        ' End window. Example: sStepTotal 8 and position 7: since 7 >= 6, slot j
                        ' shows 4 + (j - 1), giving 4..8 with slot 4 active. A position beyond
                        ' sStepTotal also lands here, and then no slot is active.
                        For j As Integer = 1 To iRampConfiguration_Step_MaxVisible

                            lblModeSignalDC_RampStep(j, 1).Text = (iRampConfiguration.sStepTotal - 4 + (j - 1)).ToString

                            If iRampConfiguration.sStepPosition = iRampConfiguration.sStepTotal - 4 + (j - 1) Then

                                lblModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                lblModeSignalDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                chkboxModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                panModeSignalDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                            Else

                                lblModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                lblModeSignalDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                chkboxModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                panModeSignalDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                            End If

                        Next

                    Else

                        ' Middle window. Example: sStepTotal 8 and position 5: 5 is above 3 and
                        ' below 6, so the slots show 3..7 and slot 3 is active. Moving to position
                        ' 6 switches to the end window, which shows 4..8 with slot 3 still active.
                        For j As Integer = 1 To iRampConfiguration_Step_MaxVisible

                            lblModeSignalDC_RampStep(j, 1).Text = (iRampConfiguration.sStepPosition - 2 + (j - 1)).ToString

                            If iRampConfiguration.sStepPosition = iRampConfiguration.sStepPosition - 2 + (j - 1) Then

                                lblModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                lblModeSignalDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                chkboxModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                panModeSignalDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                            Else

                                lblModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                lblModeSignalDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                chkboxModeSignalDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                panModeSignalDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                            End If

                        Next

                    End If


                End If

                ' Slot 1 holds a number whenever sStepTotal is at least 1. It shows 1 only in the
                ' short and start windows, so the first-step text appears only while step 1 is
                ' visible.
                If CType(lblModeSignalDC_RampStep(1, 1).Text, UInt16) = 1 Then lblModeSignalDC_RampStepInfo(1, 1).Text = resLanguageResource.RampSetup_Position_First
                ' Example: sStepTotal 8 and position 7 put 8 in the last slot, so it gets the
                ' last-step text, while slot 4 gets the current-step text in the loop below.
                If lblModeSignalDC_RampStep(iRampConfiguration_Step_MaxVisible, 1).Text <> "" AndAlso CType(lblModeSignalDC_RampStep(iRampConfiguration_Step_MaxVisible, 1).Text, UInt16) = iRampConfiguration.sStepTotal Then lblModeSignalDC_RampStepInfo(iRampConfiguration_Step_MaxVisible, 1).Text = resLanguageResource.RampSetup_Position_Last

                For j As Integer = 1 To iRampConfiguration_Step_MaxVisible
                    If lblModeSignalDC_RampStep(j, 1).Text <> "" AndAlso CType(lblModeSignalDC_RampStep(j, 1).Text, UInt16) = iRampConfiguration.sStepPosition Then lblModeSignalDC_RampStepInfo(j, 1).Text = resLanguageResource.RampSetup_Position_Actual
                Next

            'SPEED ====================================================
            Case "SPEED"

                ' Clears all five SPEED slots before the window is chosen. A short ramp after a
                ' longer one would otherwise keep trailing numbers, and the read-back pass would
                ' mark them.
                For j As Integer = 1 To 5

                    lblModeSpeed_RampStep(j, 1).Text = ""
                    lblModeSpeed_RampStepInfo(j, 1).Text = ""
                    lblModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                    lblModeSpeed_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                    chkboxModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                    panModeSpeed_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                Next

                ' Presets slot 1 of SPEED in the active colour for all four controls. The branch
                ' loops overwrite it at j = 1.
                lblModeSpeed_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                lblModeSpeed_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                chkboxModeSpeed_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                panModeSpeed_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                ' With sStepTotal one above MaxVisible (6 for five slots), the middle window can
                ' never be reached. Positions 1 to 3 take the start window, and positions from 4
                ' upward satisfy sStepPosition >= sStepTotal - 2.
                If iRampConfiguration.sStepTotal <= iRampConfiguration_Step_MaxVisible Then

                    For j As Integer = 1 To iRampConfiguration.sStepTotal

                        lblModeSpeed_RampStep(j, 1).Text = j.ToString

                        If j = iRampConfiguration.sStepPosition Then

                            lblModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                            lblModeSpeed_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                            chkboxModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                            panModeSpeed_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                        Else

                            lblModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                            lblModeSpeed_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                            chkboxModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                            panModeSpeed_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                        End If

                    Next

                Else
                    ' Start window for SPEED. Example: sStepTotal 6 and position 3 show 1..5 with
                    ' slot 3 active; position 1 gives the same numbers with slot 1 active.
                    If iRampConfiguration.sStepPosition <= 3 Then

                        For j As Integer = 1 To iRampConfiguration_Step_MaxVisible

                            lblModeSpeed_RampStep(j, 1).Text = j.ToString

                            If j = iRampConfiguration.sStepPosition Then

                                lblModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                lblModeSpeed_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                chkboxModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                panModeSpeed_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                            Else

                                lblModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                lblModeSpeed_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                chkboxModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                panModeSpeed_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                            End If

                        Next

                    ElseIf iRampConfiguration.sStepPosition >= (iRampConfiguration.sStepTotal - 2) Then

                        ' End window for SPEED. Example: sStepTotal 6 and position 4: since 4 >=
                        ' 4, the slots show 2..6 and slot 3 is active, so the final step 6 is
                        ' visible in the last slot.
                        For j As Integer = 1 To iRampConfiguration_Step_MaxVisible

                            lblModeSpeed_RampStep(j, 1).Text = (iRampConfiguration.sStepTotal - 4 + (j - 1)).ToString

                            If iRampConfiguration.sStepPosition = iRampConfiguration.sStepTotal - 4 + (j - 1) Then

                                lblModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                lblModeSpeed_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                chkboxModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                panModeSpeed_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                            Else

                                lblModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                lblModeSpeed_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                chkboxModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                panModeSpeed_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                            End If

                        Next

                    Else

                        ' Middle window for SPEED. Example: sStepTotal 20 and position 12 show
                        ' 10..14. Only slot 3 can match the position, so the other four slots
                        ' always take the non-active colours.
                        For j As Integer = 1 To iRampConfiguration_Step_MaxVisible

                            lblModeSpeed_RampStep(j, 1).Text = (iRampConfiguration.sStepPosition - 2 + (j - 1)).ToString

                            If iRampConfiguration.sStepPosition = iRampConfiguration.sStepPosition - 2 + (j - 1) Then

                                lblModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                lblModeSpeed_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                chkboxModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                panModeSpeed_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                            Else

                                lblModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                lblModeSpeed_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                chkboxModeSpeed_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                panModeSpeed_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                            End If

                        Next

                    End If


                End If

                ' Reads slot 1 back, which needs a number there (sStepTotal of at least 1). In the
                ' end or middle window slot 1 shows a number above 1, so no first-step text
                ' appears.
                If CType(lblModeSpeed_RampStep(1, 1).Text, UInt16) = 1 Then lblModeSpeed_RampStepInfo(1, 1).Text = resLanguageResource.RampSetup_Position_First
                ' The last-step text needs the last slot to show exactly sStepTotal. A short SPEED
                ' ramp with fewer steps than MaxVisible leaves that slot blank, which the empty
                ' check guards.
                If lblModeSpeed_RampStep(iRampConfiguration_Step_MaxVisible, 1).Text <> "" AndAlso CType(lblModeSpeed_RampStep(iRampConfiguration_Step_MaxVisible, 1).Text, UInt16) = iRampConfiguration.sStepTotal Then lblModeSpeed_RampStepInfo(iRampConfiguration_Step_MaxVisible, 1).Text = resLanguageResource.RampSetup_Position_Last

                ' This loop runs last, so the current-step text replaces a first or last text in
                ' the same slot. Example: sStepTotal 6 and position 6 mark slot 5 as current, not
                ' last.
                For j As Integer = 1 To iRampConfiguration_Step_MaxVisible
                    If lblModeSpeed_RampStep(j, 1).Text <> "" AndAlso CType(lblModeSpeed_RampStep(j, 1).Text, UInt16) = iRampConfiguration.sStepPosition Then lblModeSpeed_RampStepInfo(j, 1).Text = resLanguageResource.RampSetup_Position_Actual
                Next

            'CURRENT_DC =======================================================
            Case "CURRENT_DC"

                ' Clears the CURRENT_DC slots. The branch loops then write numbers into either
                ' sStepTotal slots or MaxVisible slots, and every slot they skip must already be
                ' blank for the read-back pass.
                For j As Integer = 1 To 5

                    lblModeCurrentDC_RampStep(j, 1).Text = ""
                    lblModeCurrentDC_RampStepInfo(j, 1).Text = ""
                    lblModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                    lblModeCurrentDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                    chkboxModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                    panModeCurrentDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                Next

                ' The CURRENT_DC preset sets the info label twice and gives the checkbox the
                ' non-active colour while both labels and the panel get the active one. Each
                ' branch loop recolours all four controls of slot 1 when it runs j = 1.
                lblModeCurrentDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                lblModeCurrentDC_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                lblModeCurrentDC_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                chkboxModeCurrentDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                panModeCurrentDC_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                ' A short CURRENT_DC ramp numbers slots 1..sStepTotal directly. Example:
                ' sStepTotal 4 and position 4 give "1".."4" and a blank fifth slot, with slot 4
                ' active; the info pass then marks slot 1 first and slot 4 current.
                If iRampConfiguration.sStepTotal <= iRampConfiguration_Step_MaxVisible Then

                    For j As Integer = 1 To iRampConfiguration.sStepTotal

                        lblModeCurrentDC_RampStep(j, 1).Text = j.ToString

                        If j = iRampConfiguration.sStepPosition Then

                            lblModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                            lblModeCurrentDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                            chkboxModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                            panModeCurrentDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                        Else

                            lblModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                            lblModeCurrentDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                            chkboxModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                            panModeCurrentDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                        End If

                    Next

                Else

                    ' Start window for CURRENT_DC. Example: sStepTotal 12 and position 1 show 1..5
                    ' with slot 1 active; the info pass later gives slot 1 the current-step text
                    ' instead of the first-step text.
                    If iRampConfiguration.sStepPosition <= 3 Then

                        For j As Integer = 1 To iRampConfiguration_Step_MaxVisible

                            lblModeCurrentDC_RampStep(j, 1).Text = j.ToString

                            If j = iRampConfiguration.sStepPosition Then

                                lblModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                lblModeCurrentDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                chkboxModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                panModeCurrentDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                            Else

                                lblModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                lblModeCurrentDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                chkboxModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                panModeCurrentDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                            End If

                        Next

                    ElseIf iRampConfiguration.sStepPosition >= (iRampConfiguration.sStepTotal - 2) Then

                        ' End window for CURRENT_DC. Example: sStepTotal 12 and position 12: since
                        ' 12 >= 10, the slots show 8..12 and slot 5 is active, so slot 5 ends with
                        ' the current-step text.
                        For j As Integer = 1 To iRampConfiguration_Step_MaxVisible

                            lblModeCurrentDC_RampStep(j, 1).Text = (iRampConfiguration.sStepTotal - 4 + (j - 1)).ToString

                            If iRampConfiguration.sStepPosition = iRampConfiguration.sStepTotal - 4 + (j - 1) Then

                                lblModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                lblModeCurrentDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                chkboxModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                panModeCurrentDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                            Else

                                lblModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                lblModeCurrentDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                chkboxModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                panModeCurrentDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                            End If

                        Next

                    Else

                        ' Middle window for CURRENT_DC. Example: sStepTotal 12 and position 7 show
                        ' 5..9 with slot 3 active. Neither the first nor the last step is visible,
                        ' so only the current-step text is written.
                        For j As Integer = 1 To iRampConfiguration_Step_MaxVisible

                            lblModeCurrentDC_RampStep(j, 1).Text = (iRampConfiguration.sStepPosition - 2 + (j - 1)).ToString

                            If iRampConfiguration.sStepPosition = iRampConfiguration.sStepPosition - 2 + (j - 1) Then

                                lblModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                lblModeCurrentDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                chkboxModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                panModeCurrentDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                            Else

                                lblModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                lblModeCurrentDC_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                chkboxModeCurrentDC_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                panModeCurrentDC_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                            End If

                        Next

                    End If

                End If


                ' Converts slot 1 back to UInt16 to decide the first-step text. A short ramp with
                ' at least one step, or the start window, puts "1" here.
                If CType(lblModeCurrentDC_RampStep(1, 1).Text, UInt16) = 1 Then lblModeCurrentDC_RampStepInfo(1, 1).Text = resLanguageResource.RampSetup_Position_First
                ' The last slot equals sStepTotal only when the final step is on screen. The
                ' AndAlso stops the conversion from running on a blank slot.
                If lblModeCurrentDC_RampStep(iRampConfiguration_Step_MaxVisible, 1).Text <> "" AndAlso CType(lblModeCurrentDC_RampStep(iRampConfiguration_Step_MaxVisible, 1).Text, UInt16) = iRampConfiguration.sStepTotal Then lblModeCurrentDC_RampStepInfo(iRampConfiguration_Step_MaxVisible, 1).Text = resLanguageResource.RampSetup_Position_Last

                ' Marks whichever shown slot holds sStepPosition. In every window that shows the
                ' position, exactly one slot matches, because the shown numbers are consecutive
                ' and distinct.
                For j As Integer = 1 To iRampConfiguration_Step_MaxVisible
                    If lblModeCurrentDC_RampStep(j, 1).Text <> "" AndAlso CType(lblModeCurrentDC_RampStep(j, 1).Text, UInt16) = iRampConfiguration.sStepPosition Then lblModeCurrentDC_RampStepInfo(j, 1).Text = resLanguageResource.RampSetup_Position_Actual
                Next

            'CURRENT ====================================================
            Case "CURRENT"

                ' Clears the CURRENT slots so that numbers and colours from a previous call cannot
                ' leak into a shorter window or into the read-back pass below.
                For j As Integer = 1 To 5

                    lblModeCurrent_RampStep(j, 1).Text = ""
                    lblModeCurrent_RampStepInfo(j, 1).Text = ""
                    lblModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                    lblModeCurrent_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                    chkboxModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                    panModeCurrent_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                Next

                ' Presets slot 1 of CURRENT in the active colour on all four controls. As in the
                ' other modes, the first loop iteration of each branch repaints it.
                lblModeCurrent_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                lblModeCurrent_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                chkboxModeCurrent_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                panModeCurrent_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                ' Short ramp for CURRENT. Example: sStepTotal 1 and position 1 give slot 1 the
                ' number 1 in the active colour. The info pass then writes first, and current
                ' overwrites it; slot 5 stays blank, so no last-step text appears.
                If iRampConfiguration.sStepTotal <= iRampConfiguration_Step_MaxVisible Then

                    For j As Integer = 1 To iRampConfiguration.sStepTotal

                        lblModeCurrent_RampStep(j, 1).Text = j.ToString

                        If j = iRampConfiguration.sStepPosition Then

                            lblModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                            lblModeCurrent_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                            chkboxModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                            panModeCurrent_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                        Else

                            lblModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                            lblModeCurrent_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                            chkboxModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                            panModeCurrent_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                        End If

                    Next

                Else

                    ' Start window for CURRENT, used for every position up to 3, including 0.
                    ' Position 0 matches no slot, so all five slots end non-active.
                    If iRampConfiguration.sStepPosition <= 3 Then

                        For j As Integer = 1 To iRampConfiguration_Step_MaxVisible

                            lblModeCurrent_RampStep(j, 1).Text = j.ToString

                            If j = iRampConfiguration.sStepPosition Then

                                lblModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                lblModeCurrent_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                chkboxModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                panModeCurrent_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                            Else

                                lblModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                lblModeCurrent_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                chkboxModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                panModeCurrent_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                            End If

                        Next

                    ElseIf iRampConfiguration.sStepPosition >= (iRampConfiguration.sStepTotal - 2) Then

                        ' End window for CURRENT. Slot j shows sStepTotal - 4 + (j - 1); the
                        ' active slot index is sStepPosition - sStepTotal + 5, so position
                        ' sStepTotal - 2 lands in slot 3, sStepTotal - 1 in slot 4 and sStepTotal
                        ' in slot 5.
                        For j As Integer = 1 To iRampConfiguration_Step_MaxVisible

                            lblModeCurrent_RampStep(j, 1).Text = (iRampConfiguration.sStepTotal - 4 + (j - 1)).ToString

                            If iRampConfiguration.sStepPosition = iRampConfiguration.sStepTotal - 4 + (j - 1) Then

                                lblModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                lblModeCurrent_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                chkboxModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                panModeCurrent_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                            Else

                                lblModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                lblModeCurrent_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                chkboxModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                panModeCurrent_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                            End If

                        Next

                    Else

                        ' Middle window for CURRENT. The shown numbers run from sStepPosition - 2
                        ' to sStepPosition + 2, so stepping the position by one shifts every slot
                        ' number by one while slot 3 stays active.
                        For j As Integer = 1 To iRampConfiguration_Step_MaxVisible

                            lblModeCurrent_RampStep(j, 1).Text = (iRampConfiguration.sStepPosition - 2 + (j - 1)).ToString

                            If iRampConfiguration.sStepPosition = iRampConfiguration.sStepPosition - 2 + (j - 1) Then

                                lblModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                lblModeCurrent_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                chkboxModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active
                                panModeCurrent_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_Active

                            Else

                                lblModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                lblModeCurrent_RampStepInfo(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                chkboxModeCurrent_RampStep(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
                                panModeCurrent_Ramp(j, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive

                            End If

                        Next

                    End If


                End If

                ' Slot 1 is read without an empty check, so this mode also requires sStepTotal of
                ' at least 1. It shows "1" only when step 1 is inside the window.
                If CType(lblModeCurrent_RampStep(1, 1).Text, UInt16) = 1 Then lblModeCurrent_RampStepInfo(1, 1).Text = resLanguageResource.RampSetup_Position_First
                ' Example: sStepTotal 9 and position 8 put 9 in the last slot, so it gets the
                ' last-step text, while slot 4, showing 8, becomes the current step in the loop
                ' below.
                If lblModeCurrent_RampStep(iRampConfiguration_Step_MaxVisible, 1).Text <> "" AndAlso CType(lblModeCurrent_RampStep(iRampConfiguration_Step_MaxVisible, 1).Text, UInt16) = iRampConfiguration.sStepTotal Then lblModeCurrent_RampStepInfo(iRampConfiguration_Step_MaxVisible, 1).Text = resLanguageResource.RampSetup_Position_Last

                ' Runs after the first and last texts so that the current step wins a shared slot.
                ' Info texts are derived from the shown numbers rather than the window branch, so
                ' they stay correct whichever window was chosen above.
                For j As Integer = 1 To iRampConfiguration_Step_MaxVisible

                    If lblModeCurrent_RampStep(j, 1).Text <> "" AndAlso CType(lblModeCurrent_RampStep(j, 1).Text, UInt16) = iRampConfiguration.sStepPosition Then lblModeCurrent_RampStepInfo(j, 1).Text = resLanguageResource.RampSetup_Position_Actual

                Next

        End Select

    End Sub


End Module
