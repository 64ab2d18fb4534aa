Option Explicit On
Imports System
Partial Module modProcFunc
''' <summary>
''' Fills the three-slot ramp step index of the active hardware mode. Slot 1 always shows step 1,
''' slot 3 always shows the last step, and slot 2 shows the current step or its neighbour, or stays
''' empty when there are fewer steps than visible slots. Each slot is four controls (step label,
''' info label, checkbox, panel) coloured together, and the slot holding the current step gets the
''' active colour. All five mode blocks run the same steps on their own control arrays, so a change
''' in one block has to be made in the others.
''' </summary>
Public Sub prRampConfiguration_Basic_PrepareIndex()
	' loop1 is the slot number in every loop of all five mode blocks. The clearing loops run it
	' from 1 to 3 and the Actual loops from 1 to iRampConfiguration_Step_MaxVisible, so both
	' bounds have to cover the same slots for a slot to be both cleared and checked.
	Dim loop1 As Integer
	
	' There is no Case Else. Any other txtHardwareMode value returns without touching a control,
	' so the index keeps what it showed before.
	Select Case txtHardwareMode
		' Only the controls of the matching mode are written, so the four other control sets keep
		' the texts and colours they showed before. No block in this Select Case reads or writes
		' another mode's controls.
		Case "SIGNAL"
			' Texts are cleared first so that a slot not filled below shows nothing left from an
			' earlier call. The empty-text check in the Actual loop further down depends on this.
			' The first array index is the slot; the second is always 1 here.
			For loop1 = 1 To 3
				lblModeSignal_RampStep(loop1, 1).Text = ""
				lblModeSignal_RampStepInfo(loop1, 1).Text = ""
				' When there are fewer steps than visible slots, this non-active colour is the
				' final colour of slot 2. The colour Select Case in that branch assigns only slots
				' 1 and 3.
				lblModeSignal_RampStep(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				lblModeSignal_RampStepInfo(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				chkboxModeSignal_RampStep(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				panModeSignal_Ramp(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
			Next loop1
			
			' Slot 1 is marked active before any branch runs. Each position Select Case below then
			' assigns slot 1's colour again, so its final colour is decided there and not by these
			' four lines.
			lblModeSignal_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			lblModeSignal_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			chkboxModeSignal_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			panModeSignal_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			
			'Place sequenced ramp steps
			If iRampConfiguration.sStepTotal < iRampConfiguration_Step_MaxVisible Then
				' With fewer steps than visible slots, only the first and last slots get a number
				' and slot 2 stays empty. With 2 steps the slots read 1, empty, 2; with 1 step,
				' slots 1 and 3 both read 1.
				lblModeSignal_RampStep(1, 1).Text = 1
				' The last step is written to slot 3 here but read back below through
				' iRampConfiguration_Step_MaxVisible, so both have to name the same slot.
				lblModeSignal_RampStep(3, 1).Text = iRampConfiguration.sStepTotal
				
				' This branch has only a first and a last slot, so every position other than 1 is
				' coloured as slot 3.
				Select Case iRampConfiguration.sStepPosition
					' With 1 step at position 1, slot 1 is lit while slot 3, which also reads 1,
					' stays non-active. The Actual loop later still writes Actual into both of
					' their info labels.
					Case 1
						lblModeSignal_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSignal_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeSignal_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeSignal_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSignal_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignal_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSignal_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSignal_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
					' With 2 steps at position 2, slot 3 is lit and slot 1 goes back to
					' non-active. The colour follows sStepPosition alone and never looks at which
					' slot's text matches it.
					Case Else
						lblModeSignal_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignal_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSignal_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSignal_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignal_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSignal_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeSignal_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeSignal_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
				End Select
			Else
				' With at least as many steps as visible slots, all three slots get a number.
				lblModeSignal_RampStep(1, 1).Text = 1
				
				' Slot 2 never repeats the number in slot 1 or slot 3. With 10 steps, position 1
				' gives 1, 2, 10; position 10 gives 1, 9, 10; position 5 gives 1, 5, 10.
				If iRampConfiguration.sStepPosition = 1 Then
					' At position 1, slot 2 shows 2 but stays non-active, because Case 1 in the
					' colour Select Case below lights slot 1, which holds the current step.
					lblModeSignal_RampStep(2, 1).Text = 2
				ElseIf iRampConfiguration.sStepPosition = iRampConfiguration.sStepTotal Then
					' When iRampConfiguration_Step_MaxVisible is 3, this branch has an sStepTotal
					' of at least 3. Total minus 1 is then at least 2 and cannot clash with slot
					' 1; with 3 steps at position 3 the slots read 1, 2, 3.
					lblModeSignal_RampStep(2, 1).Text = iRampConfiguration.sStepTotal - 1
				Else
					' The position is shown as it stands, with no range check against sStepTotal.
					' With 10 steps and a position of 12 the slots read 1, 12, 10, and Case Else
					' below lights slot 2.
					lblModeSignal_RampStep(2, 1).Text = iRampConfiguration.sStepPosition
				End If
				' Slot 3 takes the total in this branch as in the other, and the Last check after
				' the branches reads it back through iRampConfiguration_Step_MaxVisible.
				lblModeSignal_RampStep(3, 1).Text = iRampConfiguration.sStepTotal
				
				' Case 1 is tested before Case sStepTotal, so slot 1 takes the active colour if
				' both match. Any other position colours slot 2, which then holds that position.
				Select Case iRampConfiguration.sStepPosition
					Case 1
						lblModeSignal_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSignal_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeSignal_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeSignal_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSignal_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignal_RampStepInfo(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSignal_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSignal_Ramp(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignal_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignal_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSignal_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSignal_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
					' A Case with a variable expression is compared against the current sStepTotal
					' when the Select Case runs. At the last step, slot 3 is lit while slot 2
					' shows the step before it: with 10 steps the slots read 1, 9, 10, with 10
					' highlighted.
					Case iRampConfiguration.sStepTotal
						lblModeSignal_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignal_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSignal_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSignal_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignal_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignal_RampStepInfo(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSignal_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSignal_Ramp(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignal_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSignal_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeSignal_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeSignal_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
					' Case Else takes every position other than 1 and sStepTotal, both those
					' strictly between them and any outside that range. It always lights slot 2,
					' whose text the If above set to that same position.
					Case Else
						lblModeSignal_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignal_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSignal_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSignal_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignal_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSignal_RampStepInfo(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeSignal_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeSignal_Ramp(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSignal_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignal_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSignal_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSignal_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				End Select
			End If
			
			' Slots 1 and 3 get a number in both branches, so CUShort never sees an empty text
			' here. CUShort throws for text that is not a number from 0 to 65535, so step numbers
			' must stay in that range.
			If CUShort(lblModeSignal_RampStep(1, 1).Text) = 1 Then lblModeSignal_RampStepInfo(1, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_First
			' Only the slot at iRampConfiguration_Step_MaxVisible is checked for the last step;
			' both branches put sStepTotal there through slot 3.
			If CUShort(lblModeSignal_RampStep(iRampConfiguration_Step_MaxVisible, 1).Text) = iRampConfiguration.sStepTotal Then lblModeSignal_RampStepInfo(iRampConfiguration_Step_MaxVisible, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_Last
			
			' Actual is written after First and Last, so it replaces them when the current step is
			' at either end. With 10 steps at position 1 the info labels read Actual, empty, Last;
			' at position 5 they read First, Actual, Last. With a single step, slots 1 and 3 both
			' hold 1, so both read Actual.
			For loop1 = 1 To iRampConfiguration_Step_MaxVisible
				' Empty slots are skipped because CUShort on an empty text throws
				' InvalidCastException. Slot 2 is empty whenever there are fewer steps than
				' visible slots.
				If lblModeSignal_RampStep(loop1, 1).Text <> "" Then
					' Each slot's text is converted back to a number and compared with
					' sStepPosition, and a slot with no match keeps First, Last or the empty text
					' from the clearing loop. The three info strings are read from
					' resLanguageResource through My.Resources, so their wording comes from that
					' resource and not from this code.
					If CUShort(lblModeSignal_RampStep(loop1, 1).Text) = iRampConfiguration.sStepPosition Then lblModeSignal_RampStepInfo(loop1, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_Actual
				End If
			Next loop1
			
		' SIGNAL_DC follows the same slot layout and rules as SIGNAL, on its own controls.
		Case "SIGNAL_DC"
			' This loop is the only place where slot 2's text is reset for SIGNAL_DC. Without it,
			' a step count that drops below the visible slots would leave the previous middle
			' number on screen and in the Actual check.
			For loop1 = 1 To 3
				lblModeSignalDC_RampStep(loop1, 1).Text = ""
				lblModeSignalDC_RampStepInfo(loop1, 1).Text = ""
				lblModeSignalDC_RampStep(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				lblModeSignalDC_RampStepInfo(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				chkboxModeSignalDC_RampStep(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				panModeSignalDC_Ramp(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
			Next loop1
			
			' As in every block, this active preset on slot 1 is replaced by the position Select
			' Case in whichever branch runs next.
			lblModeSignalDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			lblModeSignalDC_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			chkboxModeSignalDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			panModeSignalDC_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			
			'Place sequenced ramp steps
			If iRampConfiguration.sStepTotal < iRampConfiguration_Step_MaxVisible Then
				' When there are fewer steps than slots, only the first and last are shown; slot 2
				' keeps the empty text from the clearing loop.
				lblModeSignalDC_RampStep(1, 1).Text = 1
				' With an sStepTotal of 0, the slots read 1, empty, 0. CUShort of 0 equals the
				' total, so slot 3 still gets Last, and slot 1 gets First.
				lblModeSignalDC_RampStep(3, 1).Text = iRampConfiguration.sStepTotal
				
				' Only position 1 lights slot 1; every other value, 0 included, goes to Case Else
				' and lights slot 3.
				Select Case iRampConfiguration.sStepPosition
					Case 1
						lblModeSignalDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSignalDC_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeSignalDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeSignalDC_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSignalDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignalDC_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSignalDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSignalDC_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
					Case Else
						lblModeSignalDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignalDC_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSignalDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSignalDC_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignalDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSignalDC_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeSignalDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeSignalDC_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
				End Select
			Else
				' From here on every slot gets a number, so the empty-text check in the Actual
				' loop skips no slot in this branch.
				lblModeSignalDC_RampStep(1, 1).Text = 1
				
				' Slot 2 shows 2 at the first step, sStepTotal - 1 at the last step and the
				' position otherwise, so it never duplicates slot 1 or slot 3.
				If iRampConfiguration.sStepPosition = 1 Then
					' With 4 steps, position 1 gives 1, 2, 4 with slot 1 lit, and position 2 gives
					' 1, 2, 4 with slot 2 lit. Position 3 gives 1, 3, 4, and position 4 gives 1,
					' 3, 4 with slot 3 lit.
					lblModeSignalDC_RampStep(2, 1).Text = 2
				ElseIf iRampConfiguration.sStepPosition = iRampConfiguration.sStepTotal Then
					lblModeSignalDC_RampStep(2, 1).Text = iRampConfiguration.sStepTotal - 1
				Else
					lblModeSignalDC_RampStep(2, 1).Text = iRampConfiguration.sStepPosition
				End If
				' Slot 3 shows the total whatever the position, so it reads Actual only when the
				' position equals sStepTotal.
				lblModeSignalDC_RampStep(3, 1).Text = iRampConfiguration.sStepTotal
				
				' The colour cases mirror the text rule above: position 1 lights slot 1, position
				' sStepTotal lights slot 3, and anything else lights slot 2. Every case writes all
				' twelve colours, so none of them keeps a stale value.
				Select Case iRampConfiguration.sStepPosition
					Case 1
						lblModeSignalDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSignalDC_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeSignalDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeSignalDC_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSignalDC_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignalDC_RampStepInfo(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSignalDC_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSignalDC_Ramp(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignalDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignalDC_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSignalDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSignalDC_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
					' This Case could only meet Case 1 first if sStepTotal were 1. This branch
					' runs only when sStepTotal is at least iRampConfiguration_Step_MaxVisible, so
					' with three visible slots the two never coincide.
					Case iRampConfiguration.sStepTotal
						lblModeSignalDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignalDC_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSignalDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSignalDC_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignalDC_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignalDC_RampStepInfo(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSignalDC_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSignalDC_Ramp(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignalDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSignalDC_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeSignalDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeSignalDC_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
					' A position from 2 to sStepTotal minus 1 lands here; with 4 steps at position
					' 3, slot 2 reads 3 and is lit.
					Case Else
						lblModeSignalDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignalDC_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSignalDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSignalDC_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignalDC_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSignalDC_RampStepInfo(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeSignalDC_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeSignalDC_Ramp(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSignalDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSignalDC_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSignalDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSignalDC_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				End Select
			End If
			
			' First and Last are set before the Actual loop so that Actual replaces them at either
			' end.
			If CUShort(lblModeSignalDC_RampStep(1, 1).Text) = 1 Then lblModeSignalDC_RampStepInfo(1, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_First
			' With 4 steps, slot 3 reads 4 and CUShort turns it back into 4, which equals
			' sStepTotal, so Last is written. This holds in both branches, because slot 3 always
			' takes the total.
			If CUShort(lblModeSignalDC_RampStep(iRampConfiguration_Step_MaxVisible, 1).Text) = iRampConfiguration.sStepTotal Then lblModeSignalDC_RampStepInfo(iRampConfiguration_Step_MaxVisible, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_Last
			
			' The Actual loop walks the visible slots in order. When a number appears in two
			' slots, as 1 does with a single step, every matching slot gets Actual.
			For loop1 = 1 To iRampConfiguration_Step_MaxVisible
				' The empty check keeps CUShort from throwing on an unfilled slot 2.
				If lblModeSignalDC_RampStep(loop1, 1).Text <> "" Then
					' With 4 steps at position 4, slot 3 changes from Last to Actual, and slot 2,
					' which reads 3, keeps an empty info label.
					If CUShort(lblModeSignalDC_RampStep(loop1, 1).Text) = iRampConfiguration.sStepPosition Then lblModeSignalDC_RampStepInfo(loop1, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_Actual
				End If
			Next loop1
			
		' SPEED repeats the SIGNAL steps on the SPEED controls; keep it in line with the other
		' mode blocks.
		Case "SPEED"
			' Both the step texts and the info texts are emptied. The info labels must be cleared
			' too, because First, Last and Actual are only ever written further down, never
			' removed.
			For loop1 = 1 To 3
				lblModeSpeed_RampStep(loop1, 1).Text = ""
				lblModeSpeed_RampStepInfo(loop1, 1).Text = ""
				lblModeSpeed_RampStep(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				lblModeSpeed_RampStepInfo(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				chkboxModeSpeed_RampStep(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				panModeSpeed_Ramp(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
			Next loop1
			
			' This preset lights slot 1 only until the position Select Case in the branch below
			' sets the final colours.
			lblModeSpeed_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			lblModeSpeed_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			chkboxModeSpeed_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			panModeSpeed_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			
			'Place sequenced ramp steps
			If iRampConfiguration.sStepTotal < iRampConfiguration_Step_MaxVisible Then
				' Only the first and last step are placed here; slot 2 stays empty.
				lblModeSpeed_RampStep(1, 1).Text = 1
				' With 2 steps at position 1, the slots read 1, empty, 2. Slot 1 is lit, and the
				' info labels end up Actual, empty, Last.
				lblModeSpeed_RampStep(3, 1).Text = iRampConfiguration.sStepTotal
				
				' The Select Case tests sStepPosition, not the slot texts. With 2 steps, position
				' 2 lights slot 3, which is also the slot whose text is 2.
				Select Case iRampConfiguration.sStepPosition
					Case 1
						lblModeSpeed_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSpeed_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeSpeed_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeSpeed_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSpeed_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSpeed_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSpeed_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSpeed_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
					Case Else
						lblModeSpeed_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSpeed_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSpeed_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSpeed_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSpeed_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSpeed_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeSpeed_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeSpeed_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
				End Select
			Else
				' Slot 1 is fixed at 1 in both branches, so the First check after the branches
				' always finds 1 there. It writes First before the Actual loop can replace it.
				lblModeSpeed_RampStep(1, 1).Text = 1
				
				' Middle slot rule: 2 at the first step, one below the total at the last step,
				' else the current position.
				If iRampConfiguration.sStepPosition = 1 Then
					' With 5 steps, position 1 gives 1, 2, 5, position 3 gives 1, 3, 5 and
					' position 5 gives 1, 4, 5.
					lblModeSpeed_RampStep(2, 1).Text = 2
				ElseIf iRampConfiguration.sStepPosition = iRampConfiguration.sStepTotal Then
					lblModeSpeed_RampStep(2, 1).Text = iRampConfiguration.sStepTotal - 1
				Else
					lblModeSpeed_RampStep(2, 1).Text = iRampConfiguration.sStepPosition
				End If
				lblModeSpeed_RampStep(3, 1).Text = iRampConfiguration.sStepTotal
				
				' Each case sets all four controls of all three slots, so the colours written here
				' do not depend on the presets made before the branch.
				Select Case iRampConfiguration.sStepPosition
					Case 1
						lblModeSpeed_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSpeed_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeSpeed_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeSpeed_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSpeed_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSpeed_RampStepInfo(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSpeed_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSpeed_Ramp(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSpeed_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSpeed_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSpeed_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSpeed_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
					' With 5 steps at position 5, slot 3 is lit, and slot 2, which reads 4, stays
					' non-active.
					Case iRampConfiguration.sStepTotal
						lblModeSpeed_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSpeed_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSpeed_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSpeed_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSpeed_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSpeed_RampStepInfo(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSpeed_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSpeed_Ramp(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSpeed_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSpeed_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeSpeed_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeSpeed_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
					' With 5 steps at position 3, slot 2 reads 3 and is lit, and the info labels
					' end up First, Actual, Last.
					Case Else
						lblModeSpeed_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSpeed_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSpeed_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSpeed_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSpeed_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSpeed_RampStepInfo(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeSpeed_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeSpeed_Ramp(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeSpeed_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeSpeed_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeSpeed_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeSpeed_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				End Select
			End If
			
			' This runs before the Actual loop, which overwrites First or Last when the current
			' step sits in slot 1 or slot 3.
			If CUShort(lblModeSpeed_RampStep(1, 1).Text) = 1 Then lblModeSpeed_RampStepInfo(1, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_First
			' With 2 steps, slot 3 reads 2, which equals sStepTotal, so Last is written even
			' though slot 2 between them is empty.
			If CUShort(lblModeSpeed_RampStep(iRampConfiguration_Step_MaxVisible, 1).Text) = iRampConfiguration.sStepTotal Then lblModeSpeed_RampStepInfo(iRampConfiguration_Step_MaxVisible, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_Last
			
			For loop1 = 1 To iRampConfiguration_Step_MaxVisible
				' CUShort throws on empty text, so the unfilled slot is skipped.
				If lblModeSpeed_RampStep(loop1, 1).Text <> "" Then
					' With 5 steps at position 1, the loop matches only slot 1, so the info labels
					' read Actual, empty, Last. Slot 2 holds 2 but gets no info text of its own.
					If CUShort(lblModeSpeed_RampStep(loop1, 1).Text) = iRampConfiguration.sStepPosition Then lblModeSpeed_RampStepInfo(loop1, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_Actual
				End If
			Next loop1
			
		' CURRENT_DC uses the same three-slot index as the other modes, on the CURRENT_DC
		' controls.
		Case "CURRENT_DC"
			' Clearing at the start of each call lets the index shrink correctly: going from 10
			' steps to 2 leaves slot 2 empty instead of showing an old middle number such as 5.
			For loop1 = 1 To 3
				lblModeCurrentDC_RampStep(loop1, 1).Text = ""
				lblModeCurrentDC_RampStepInfo(loop1, 1).Text = ""
				lblModeCurrentDC_RampStep(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				lblModeCurrentDC_RampStepInfo(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				chkboxModeCurrentDC_RampStep(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				panModeCurrentDC_Ramp(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
			Next loop1
			
			' Slot 1 starts active here, but both branches below assign its colour again from
			' sStepPosition.
			lblModeCurrentDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			lblModeCurrentDC_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			chkboxModeCurrentDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			panModeCurrentDC_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			
			'Place sequenced ramp steps
			If iRampConfiguration.sStepTotal < iRampConfiguration_Step_MaxVisible Then
				' With fewer steps than slots, slot 2 is left empty and only the first and last
				' numbers appear.
				lblModeCurrentDC_RampStep(1, 1).Text = 1
				' With 2 steps at position 2, the slots read 1, empty, 2 with slot 3 lit, and the
				' info labels end up First, empty, Actual.
				lblModeCurrentDC_RampStep(3, 1).Text = iRampConfiguration.sStepTotal
				
				' Case 1 is the only explicit case, and sStepTotal is not tested here. Case Else
				' already lights slot 3, the slot that holds the total.
				Select Case iRampConfiguration.sStepPosition
					Case 1
						lblModeCurrentDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeCurrentDC_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeCurrentDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeCurrentDC_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeCurrentDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrentDC_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeCurrentDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeCurrentDC_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
					Case Else
						lblModeCurrentDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrentDC_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeCurrentDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeCurrentDC_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrentDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeCurrentDC_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeCurrentDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeCurrentDC_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
				End Select
			Else
				lblModeCurrentDC_RampStep(1, 1).Text = 1
				
				' With 10 steps, position 10 puts 9 in slot 2 so the three slots still show
				' distinct numbers.
				If iRampConfiguration.sStepPosition = 1 Then
					' With 3 steps and iRampConfiguration_Step_MaxVisible at 3, this branch runs
					' and every position shows 1, 2, 3. Position 1 puts 2 in slot 2, position 3
					' puts 3 minus 1, also 2, there, and position 2 puts 2 there directly.
					lblModeCurrentDC_RampStep(2, 1).Text = 2
				ElseIf iRampConfiguration.sStepPosition = iRampConfiguration.sStepTotal Then
					lblModeCurrentDC_RampStep(2, 1).Text = iRampConfiguration.sStepTotal - 1
				Else
					lblModeCurrentDC_RampStep(2, 1).Text = iRampConfiguration.sStepPosition
				End If
				lblModeCurrentDC_RampStep(3, 1).Text = iRampConfiguration.sStepTotal
				
				' With 3 steps the lit slot follows the position exactly, since the slots then
				' read 1, 2, 3: position 1 lights slot 1, position 2 slot 2 and position 3 slot 3.
				Select Case iRampConfiguration.sStepPosition
					Case 1
						lblModeCurrentDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeCurrentDC_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeCurrentDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeCurrentDC_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeCurrentDC_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrentDC_RampStepInfo(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeCurrentDC_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeCurrentDC_Ramp(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrentDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrentDC_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeCurrentDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeCurrentDC_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
					Case iRampConfiguration.sStepTotal
						lblModeCurrentDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrentDC_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeCurrentDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeCurrentDC_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrentDC_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrentDC_RampStepInfo(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeCurrentDC_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeCurrentDC_Ramp(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrentDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeCurrentDC_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeCurrentDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeCurrentDC_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
					Case Else
						lblModeCurrentDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrentDC_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeCurrentDC_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeCurrentDC_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrentDC_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeCurrentDC_RampStepInfo(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeCurrentDC_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeCurrentDC_Ramp(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeCurrentDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrentDC_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeCurrentDC_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeCurrentDC_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				End Select
			End If
			
			' Slots 1 and 3 always hold a number at this point, so these conversions do not meet
			' empty text.
			If CUShort(lblModeCurrentDC_RampStep(1, 1).Text) = 1 Then lblModeCurrentDC_RampStepInfo(1, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_First
			' Both branches put the total in slot 3, so this comparison matches and Last is
			' written on each pass through this block. The Actual loop may then replace it.
			If CUShort(lblModeCurrentDC_RampStep(iRampConfiguration_Step_MaxVisible, 1).Text) = iRampConfiguration.sStepTotal Then lblModeCurrentDC_RampStepInfo(iRampConfiguration_Step_MaxVisible, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_Last
			
			For loop1 = 1 To iRampConfiguration_Step_MaxVisible
				' Slot 2 can be empty here, which is why the text is tested before CUShort.
				If lblModeCurrentDC_RampStep(loop1, 1).Text <> "" Then
					' With 3 steps at position 2, the info labels end up First, Actual, Last. At
					' position 3 they end up First, empty, Actual, because slot 2 reads 2 and
					' matches nothing.
					If CUShort(lblModeCurrentDC_RampStep(loop1, 1).Text) = iRampConfiguration.sStepPosition Then lblModeCurrentDC_RampStepInfo(loop1, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_Actual
				End If
			Next loop1
			
		' CURRENT mirrors the other mode blocks on the CURRENT controls.
		Case "CURRENT"
			' Colours are reset as well as texts, so a slot lit in the previous call does not stay
			' lit when the position moves. The cases below then set the final colours.
			For loop1 = 1 To 3
				lblModeCurrent_RampStep(loop1, 1).Text = ""
				lblModeCurrent_RampStepInfo(loop1, 1).Text = ""
				lblModeCurrent_RampStep(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				lblModeCurrent_RampStepInfo(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				chkboxModeCurrent_RampStep(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				panModeCurrent_Ramp(loop1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
			Next loop1
			
			' This active preset on slot 1 is replaced by whichever position case runs below.
			lblModeCurrent_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			lblModeCurrent_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			chkboxModeCurrent_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			panModeCurrent_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
			
			'Place sequenced ramp steps
			If iRampConfiguration.sStepTotal < iRampConfiguration_Step_MaxVisible Then
				' Only slots 1 and 3 are numbered in this branch; slot 2 stays cleared.
				lblModeCurrent_RampStep(1, 1).Text = 1
				' In this branch only slots 1 and 3 can get an info text. Slot 2's info label
				' keeps the empty text from the clearing loop.
				lblModeCurrent_RampStep(3, 1).Text = iRampConfiguration.sStepTotal
				
				' With 2 steps and a position of 0, Case Else lights slot 3, while the Actual loop
				' finds no slot reading 0. The info labels then read First, empty, Last.
				Select Case iRampConfiguration.sStepPosition
					Case 1
						lblModeCurrent_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeCurrent_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeCurrent_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeCurrent_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeCurrent_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrent_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeCurrent_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeCurrent_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
					Case Else
						lblModeCurrent_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrent_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeCurrent_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeCurrent_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrent_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeCurrent_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeCurrent_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeCurrent_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
				End Select
			Else
				lblModeCurrent_RampStep(1, 1).Text = 1
				
				' With 10 steps, position 1 puts 2 in slot 2 so it does not repeat slot 1.
				If iRampConfiguration.sStepPosition = 1 Then
					' With 6 steps, the middle slot reads 2 at position 1, 5 at position 6, and
					' the position itself at positions 2 to 5.
					lblModeCurrent_RampStep(2, 1).Text = 2
				ElseIf iRampConfiguration.sStepPosition = iRampConfiguration.sStepTotal Then
					lblModeCurrent_RampStep(2, 1).Text = iRampConfiguration.sStepTotal - 1
				Else
					lblModeCurrent_RampStep(2, 1).Text = iRampConfiguration.sStepPosition
				End If
				lblModeCurrent_RampStep(3, 1).Text = iRampConfiguration.sStepTotal
				
				' Each of the three cases lights exactly one slot. When the position is from 1 to
				' sStepTotal, the lit slot is the one whose text equals sStepPosition.
				Select Case iRampConfiguration.sStepPosition
					Case 1
						lblModeCurrent_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeCurrent_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeCurrent_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeCurrent_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeCurrent_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrent_RampStepInfo(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeCurrent_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeCurrent_Ramp(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrent_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrent_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeCurrent_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeCurrent_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
					' At position 6 of 6, slot 3 is lit and its info label later reads Actual,
					' while slot 2, which reads 5, gets no info text.
					Case iRampConfiguration.sStepTotal
						lblModeCurrent_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrent_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeCurrent_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeCurrent_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrent_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrent_RampStepInfo(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeCurrent_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeCurrent_Ramp(2, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrent_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeCurrent_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeCurrent_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeCurrent_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_Active
					' With 6 steps at positions 2 to 5, slot 2 holds the position and is the only
					' slot lit.
					Case Else
						lblModeCurrent_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrent_RampStepInfo(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeCurrent_RampStep(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeCurrent_Ramp(1, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrent_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeCurrent_RampStepInfo(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						chkboxModeCurrent_RampStep(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						panModeCurrent_Ramp(2, 1).BackColor = cnstRampConfiguration_Step_Color_Active
						lblModeCurrent_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						lblModeCurrent_RampStepInfo(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						chkboxModeCurrent_RampStep(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
						panModeCurrent_Ramp(3, 1).BackColor = cnstRampConfiguration_Step_Color_NonActive
				End Select
			End If
			
			' First and Last come before the Actual loop, so the current step's label wins at
			' either end.
			If CUShort(lblModeCurrent_RampStep(1, 1).Text) = 1 Then lblModeCurrent_RampStepInfo(1, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_First
			' With 6 steps, slot 3 reads 6, which equals sStepTotal, so Last is written here. It
			' stays unless the position is 6.
			If CUShort(lblModeCurrent_RampStep(iRampConfiguration_Step_MaxVisible, 1).Text) = iRampConfiguration.sStepTotal Then lblModeCurrent_RampStepInfo(iRampConfiguration_Step_MaxVisible, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_Last
			
			For loop1 = 1 To iRampConfiguration_Step_MaxVisible
				' The empty text of an unfilled slot is skipped before CUShort, which would throw
				' on it.
				If lblModeCurrent_RampStep(loop1, 1).Text <> "" Then
					' With 6 steps at position 4, the loop matches only slot 2, giving First,
					' Actual, Last. At position 1 it matches slot 1, giving Actual, empty, Last.
					If CUShort(lblModeCurrent_RampStep(loop1, 1).Text) = iRampConfiguration.sStepPosition Then lblModeCurrent_RampStepInfo(loop1, 1).Text = My.Resources.resLanguageResource.RampSetup_Position_Actual
				End If
			Next loop1
	End Select
End Sub
End Module
