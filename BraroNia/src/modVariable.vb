''' <summary>
''' Members of a Module are shared and reachable unqualified from anywhere in the project, so every
''' field here is process-wide state with a single copy. The type initializer builds every control
''' declared with New below and references the charting assembly. If that initialization throws,
''' every later access to any member of this module fails with TypeInitializationException.
''' </summary>
Module modVariable
    'Language
    Structure strucSizeObject
        ''' <summary>
        ''' sFont holds 0 to 255, and sWidth and sHeight hold 0 to 65535, so a negative size cannot
        ''' be stored in this structure.
        ''' </summary>
        Dim sFont As Byte
        ''' <summary>
        ''' With VB's default overflow checking, storing a computed width above 65535 or below 0
        ''' here throws OverflowException instead of wrapping. Scaled sizes therefore have to be
        ''' clamped before they are stored, just as a font size above 255 must be clamped before it
        ''' goes into sFont.
        ''' </summary>
        Dim sWidth As UInt16
        ''' <summary>
        ''' A structure that was never filled has sFont, sWidth and sHeight all 0, so reading an
        ''' untouched table entry gives a zero size and a zero font rather than an error.
        ''' </summary>
        Dim sHeight As UInt16
    End Structure
    ''' <summary>
    ''' Members take the values 0 to 5 in declaration order. Inserting or reordering a member
    ''' renumbers every later one and changes the meaning of any value already stored or compared as
    ''' a number.
    ''' </summary>
    Enum enumHardware As UShort
        ''' <summary>
        ''' Reset is 0, the default of any unsigned field. iHardwareStatus therefore already reads
        ''' as Reset before any code assigns it.
        ''' </summary>
        Reset
        OpenPort
        HardwareConnect
        ''' <summary>
        ''' HardwareInicialization is 3. The name is used as it stands, so any reference must spell
        ''' it exactly this way.
        ''' </summary>
        HardwareInicialization
        HardwareCheckFW
        ''' <summary>
        ''' HardwareReady is 5, the largest value. A numeric test against this member compares with
        ''' 5, and adding a member before it would raise that number.
        ''' </summary>
        HardwareReady
    End Enum
    'Hardware
    Enum enumHardwareRampTime As UShort
        ''' <summary>
        ''' Output_Linear is 0 and Output_Exponential is 1.
        ''' </summary>
        Output_Linear
        Output_Exponential
    End Enum
    'Mode
    Enum enumModeCurrent As UShort
        ''' <summary>
        ''' Values run 0 to 3 in declaration order, so inserting a member shifts every later value.
        ''' </summary>
        Current_DC
        ''' <summary>
        ''' Current_DC_AC is 1, Current_DC_AC_KPPassive is 2 and Current_DC_AC_KP is 3. The last two
        ''' names differ only by the Passive suffix, so a Select Case that lists them must be read
        ''' carefully to see which of the two values each branch matches.
        ''' </summary>
        Current_DC_AC
        Current_DC_AC_KPPassive
        Current_DC_AC_KP
    End Enum
    ''' <summary>
    ''' The enum's underlying type is UShort, the same as iModeSpeed_Type (UInt16). Either member
    ''' converts to that field without loss.
    ''' </summary>
    Enum enumModeSpeed As UShort
        ''' <summary>
        ''' Speed_Frequency is 0 and Speed_SpeedTeeth is 1.
        ''' </summary>
        Speed_Frequency
        Speed_SpeedTeeth
    End Enum
    'Calculator
    Enum enumCalculatorInput As UShort
        ''' <summary>
        ''' Displacement is 0, Velocity is 1 and Acceleration is 2.
        ''' </summary>
        Displacement
        Velocity
        Acceleration
    End Enum
    ''' <summary>
    ''' D_SMAX is 0, D_0P is 1 and D_PP is 2 in this enum.
    ''' </summary>
    Enum enumCalculatorOutputDisplacement As UShort
        D_SMAX
        D_0P
        D_PP
    End Enum
    ''' <summary>
    ''' V_RMS is 0, V_0P is 1 and V_PP is 2. D_0P and D_PP follow as 3 and 4.
    ''' </summary>
    Enum enumCalculatorOutputVelocity As UShort
        V_RMS
        V_0P
        V_PP
        ''' <summary>
        ''' This D_0P is 3, while enumCalculatorOutputDisplacement.D_0P is 1. The same member name
        ''' exists in both enums, so it must be qualified with the enum name. Comparing the raw
        ''' numbers of the two enums would confuse different members.
        ''' </summary>
        D_0P
        D_PP
    End Enum
    ''' <summary>
    ''' 1-based: position i of the unit combo box is member i+1.
    ''' </summary>
    Enum enumCalculatorCurrentDCUnitOutput As UShort
        ''' <summary>
        ''' DCD is set to 1, so the rest continue from it: DCV 2, DCA 3, DCN 4, DCGap 5 and DCCal 6.
        ''' For example, combo position 2 maps to 2 + 1 = 3, which is DCA.
        ''' </summary>
        DCD = 1
        DCV
        DCA
        DCN
        DCGap
        ''' <summary>
        ''' DCCal is 6, the highest member. A structure field that still holds 0 matches no member
        ''' of this enum.
        ''' </summary>
        DCCal
    End Enum
    ''' <summary>
    ''' 1-based: row 0 of the sensor arrays is left free.
    ''' </summary>
    Enum enumCalculatorSensor As UShort
        ''' <summary>
        ''' Numbering starts at 1 and runs to 16 for the last member. Every member has its own row
        ''' in arrSensor and arrCalculatorSensor only if cnstCalculatorSensor_Max is at least 16;
        ''' with a bound of 16 both arrays have 17 slots, 0 to 16.
        ''' </summary>
        PR6422 = 1
        PR6423
        PR6424
        PR6425
        PR6426
        EZ1050
        EZ1080
        W793
        W786A
        W793V
        W793V_5
        W793V_35
        PR9268_020
        PR9268_030
        PR9268_060
        ''' <summary>
        ''' This last member is 16. Adding a member after it gives 17, which then needs an array
        ''' bound of at least 17.
        ''' </summary>
        PR9266
    End Enum
    ''' <summary>
    ''' All three strings start as Nothing in every array entry. Calling a String method such as
    ''' Length or Trim on an entry that was never filled throws NullReferenceException.
    ''' </summary>
    Structure strucCalculator
        Dim sText As String
        Dim sUnit_EU As String
        Dim sUnit_US As String
    End Structure
    ''' <summary>
    ''' Five string fields, all Nothing until assigned. Copying this structure copies the string
    ''' references, but strings cannot be changed in place, so the copies behave as independent
    ''' values.
    ''' </summary>
    Structure strucCalculatorCurrentDC_Output
        Dim sText As String
        Dim sText_EN As String
        Dim sText_CZ As String
        Dim sUnit_EU As String
        Dim sUnit_US As String
    End Structure
    ''' <summary>
    ''' One ramp step holds a full snapshot of every mode's values, steps, ranges and radio choices,
    ''' so consecutive steps can differ in any field. As a Structure it is copied on assignment.
    ''' Editing a local copy of arrRampConfiguration(i) leaves the array entry unchanged until the
    ''' copy is written back.
    ''' </summary>
    Structure strucRampConfiguration
        ''' <summary>
        ''' A Single keeps about seven significant digits. An input such as 1234.5678 is stored as
        ''' about 1234.568.
        ''' </summary>
        Dim sCalculatorSignalInput As Single
        ''' <summary>
        ''' Type, step and sensor selections are unsigned 16-bit, so they hold 0 to 65535 and never
        ''' a negative value.
        ''' </summary>
        Dim sCalculatorSignalInputType As UShort
        ''' <summary>
        ''' The step and type selections are stored as UShort. Storing a selection index of -1 here,
        ''' the value a ComboBox reports when nothing is selected, throws OverflowException under
        ''' VB's default checking.
        ''' </summary>
        Dim sCalculatorSignalInputStep As UShort
        Dim sCalculatorSignalOutput As Single
        Dim sCalculatorSignalOutputType As UShort
        Dim sCalculatorSignalOutputStep As UShort
        Dim sCalculatorSignalSensor As UShort
        ''' <summary>
        ''' A new array entry has every Active flag False, so a step that was never edited reads as
        ''' having each mode switched off.
        ''' </summary>
        Dim sSignalActive As Boolean
        Dim sSignalFrequency As Single
        Dim sSignalAmplitude As Single
        ''' <summary>
        ''' The shape is stored as a String and starts as Nothing in a fresh step. Calling a String
        ''' method on it before assignment throws NullReferenceException.
        ''' </summary>
        Dim sSignalShape As String
        Dim sSignalDCOffset As Single
        ''' <summary>
        ''' UShort here and UInt16 in genSignalKeyAngle are the same .NET type, so copying the key
        ''' angle either way keeps its full range.
        ''' </summary>
        Dim sSignalKeyAngle As UShort
        Dim sSignalKeyPulseLength As UShort
        Dim sSignalOrder As UShort
        Dim sSignalKeyLevelHigh As Single
        Dim sSignalKeyLevelLow As Single
        ''' <summary>
        ''' The nine signal Step fields, like the Range fields below, are UShort. They can hold 0 to
        ''' 65535 but never a negative number.
        ''' </summary>
        Dim sSignalFrequencyStep As UShort
        Dim sSignalAmplitudeStep As UShort
        Dim sSignalDCOffsetStep As UShort
        Dim sSignalKeyAngleStep As UShort
        Dim sSignalKeyPulseLengthStep As UShort
        Dim sSignalOrderStep As UShort
        Dim sSignalKeyLevelHighStep As UShort
        Dim sSignalKeyLevelLowStep As UShort
        Dim sSignalFrequencyRange As UShort
        Dim sSignalAmplitudeRange As UShort
        Dim sSignalDCOffsetRange As UShort
        Dim sSignalKeyAngleRange As UShort
        Dim sSignalKeyPulseLengthRange As UShort
        Dim sSignalOrderRange As UShort
        Dim sSignalKeyLevelHighRange As UShort
        Dim sSignalKeyLevelLowRange As UShort
        ''' <summary>
        ''' The DC input selection is a UShort, while its limits below are Single. Min and Max can
        ''' carry fractions and negative values that the selection field cannot.
        ''' </summary>
        Dim sCalculatorSignalDCInput As UShort
        Dim sCalculatorSignalDCInputMin As Single
        Dim sCalculatorSignalDCInputMax As Single
        Dim sCalculatorSignalDCOutput As Single
        Dim sCalculatorSignalDCOutputMin As Single
        Dim sCalculatorSignalDCOutputMax As Single
        Dim sCalculatorSignalDCOutputStep As UShort
        ''' <summary>
        ''' The inversion flag starts False in every new step.
        ''' </summary>
        Dim sCalculatorSignalDCInversion As Boolean
        Dim sSignalDCActive As Boolean
        Dim sSignalDCDCOffset As Single
        Dim sSignalDCDCOffsetStep As UShort
        Dim sSignalDCDCOffsetRange As UShort
        Dim sSpeedActive As Boolean
        ''' <summary>
        ''' The frequency is a Single, but sSpeedSpeed is UInt32. A speed above 16,777,216 is stored
        ''' exactly here but could not be held exactly in a Single.
        ''' </summary>
        Dim sSpeedFrequency As Single
        ''' <summary>
        ''' The same UInt32 type as genSpeedSpeed and bckSpeedSpeed, so copying between them loses
        ''' nothing.
        ''' </summary>
        Dim sSpeedSpeed As UInt32
        ''' <summary>
        ''' Holds at most 65535, while genSpeedTeeth and bckSpeedTeeth are UInt32. A larger tooth
        ''' count fits in those fields but cannot be stored in a ramp step.
        ''' </summary>
        Dim sSpeedTeeth As UShort
        ''' <summary>
        ''' The three speed Step fields and the three Range fields are UShort, so each holds 0 to
        ''' 65535.
        ''' </summary>
        Dim sSpeedFrequencyStep As UShort
        Dim sSpeedSpeedStep As UShort
        Dim sSpeedTeethStep As UShort
        Dim sSpeedFrequencyRange As UShort
        Dim sSpeedSpeedRange As UShort
        Dim sSpeedTeethRange As UShort
        ''' <summary>
        ''' Ramp total time, acceleration and start and stop speeds are UInt32, like their gen and
        ''' bck counterparts, so copying between them keeps the full 0 to 4294967295 range.
        ''' </summary>
        Dim sSpeedRampTimeTotal As UInt32
        ''' <summary>
        ''' The total time is UInt32, but its step is UShort. Both are unsigned, so neither can hold
        ''' a negative number.
        ''' </summary>
        Dim sSpeedRampTimeTotalStep As UShort
        Dim sSpeedRampAcceleration As UInt32
        Dim sSpeedRampAccelerationStep As UShort
        Dim sSpeedRampSpeedStart As UInt32
        Dim sSpeedRampSpeedStartStep As UShort
        Dim sSpeedRampSpeedStop As UInt32
        Dim sSpeedRampSpeedStopStep As UShort
        ''' <summary>
        ''' These two flags are independent Booleans. Nothing in the structure makes exactly one of
        ''' them True, and a new step has both False.
        ''' </summary>
        Dim sSpeedRbtnFrequency As Boolean
        Dim sSpeedRbtnSpeedTeeth As Boolean
        ''' <summary>
        ''' UInt16 is the same type as UShort, which the neighbouring selection fields use.
        ''' </summary>
        Dim sCalculatorCurrentDCInput As UInt16
        Dim sCalculatorCurrentDCOutput As Single
        ''' <summary>
        ''' The unit selection is a UInt16 that starts at 0. enumCalculatorCurrentDCUnitOutput
        ''' starts at 1, so a step that was never set holds a value that matches no unit member.
        ''' </summary>
        Dim sCalculatorCurrentDCOutputUnit As UInt16
        Dim sCalculatorCurrentDCOutputMin As Single
        Dim sCalculatorCurrentDCOutputMax As Single
        ''' <summary>
        ''' The current DC flag starts False, like every other Active flag in a fresh step.
        ''' </summary>
        Dim sCurrentDCActive As Boolean
        Dim sCurrentDCCurrent As Single
        Dim sCurrentDCCurrentStep As UInt16
        Dim sCurrentDCCurrentRange As UInt16
        Dim sCurrentActive As Boolean
        Dim sCurrentFrequency As Single
        Dim sCurrentAmplitude As Single
        ''' <summary>
        ''' The current shape is a String and starts as Nothing, like sSignalShape, until it is
        ''' assigned.
        ''' </summary>
        Dim sCurrentShape As String
        Dim sCurrentDCOffset As Single
        Dim sCurrentKeyAngle As UShort
        Dim sCurrentKeyPulseLength As UShort
        Dim sCurrentOrder As UShort
        Dim sCurrentKeyLevelHigh As Single
        Dim sCurrentKeyLevelLow As Single
        Dim sCurrentFrequencyStep As UShort
        Dim sCurrentAmplitudeStep As UShort
        Dim sCurrentDCOffsetStep As UShort
        Dim sCurrentKeyAngleStep As UShort
        Dim sCurrentKeyPulseLengthStep As UShort
        Dim sCurrentOrderStep As UShort
        Dim sCurrentKeyLevelHighStep As UShort
        Dim sCurrentKeyLevelLowStep As UShort
        ''' <summary>
        ''' The nine current Range fields are UShort, the same type as the nine matching signal
        ''' Range fields, so values copy between the two modes without conversion.
        ''' </summary>
        Dim sCurrentFrequencyRange As UShort
        Dim sCurrentAmplitudeRange As UShort
        Dim sCurrentDCOffsetRange As UShort
        Dim sCurrentKeyAngleRange As UShort
        Dim sCurrentKeyPulseLengthRange As UShort
        Dim sCurrentOrderRange As UShort
        Dim sCurrentKeyLevelHighRange As UShort
        Dim sCurrentKeyLevelLowRange As UShort
        ''' <summary>
        ''' The four output-type Booleans have names that parallel the four rbtnModeCurrent buttons.
        ''' The structure does not keep them exclusive, and all four are False in a new step.
        ''' </summary>
        Dim sCurrentRbtnDC As Boolean
        Dim sCurrentRbtnDCAC As Boolean
        Dim sCurrentRbtnDCACKPPassive As Boolean
        Dim sCurrentRbtnDCACKP As Boolean
    End Structure
    ''' <summary>
    ''' sStepTotal, sStepPosition and sTimeTotal are UInt16, so each is limited to 0 to 65535.
    ''' sTimeStep is a Single and can hold fractions. Module fields of this type are variables, so
    ''' their members can be assigned in place, for example iRampConfiguration.sStepPosition = 0.
    ''' </summary>
    Structure strucModeRampConfiguration
        ''' <summary>
        ''' Assigning a negative result, such as sStepTotal - 1 when it is 0, throws
        ''' OverflowException under VB's default checking.
        ''' </summary>
        Dim sStepTotal As UInt16
        ''' <summary>
        ''' The position is unsigned. Moving it below 0 has the same overflow risk as sStepTotal.
        ''' </summary>
        Dim sStepPosition As UInt16
        ''' <summary>
        ''' The total time is UInt16. A fractional value assigned to it is rounded to a whole
        ''' number, with halves rounded to even, so 2.5 becomes 2.
        ''' </summary>
        Dim sTimeTotal As UInt16
        ''' <summary>
        ''' The step time is a Single, so a step of 0.5 is stored as given, unlike sTimeTotal.
        ''' </summary>
        Dim sTimeStep As Single
    End Structure
    ''' <summary>
    ''' Five Single fields per point. arrHardware_Speed_Exponential holds 513 of these.
    ''' </summary>
    Structure strucModeSpeedExponential
        ''' <summary>
        ''' All five fields are Single and start at 0. The 513 entries of
        ''' arrHardware_Speed_Exponential start as 513 zeroed points.
        ''' </summary>
        Dim sAxisX As Single
        Dim sAxisY As Single
        Dim sSigma As Single
        Dim sAxisX_Time As Single
        Dim sAxisY_Value As Single
    End Structure
    'Sensor
    Structure strucSensor
        ''' <summary>
        ''' A value type: copies of a sensor are independent. Both sensitivities are Single, and the
        ''' type codes are UInt16, so they cannot be negative.
        ''' </summary>
        Dim sActive As Boolean
        ''' <summary>
        ''' The sensor name starts as Nothing in every arrSensor and arrCalculatorSensor slot that
        ''' was never filled.
        ''' </summary>
        Dim sName As String
        ''' <summary>
        ''' The two sensitivities are stored separately, and writing one never updates the other.
        ''' </summary>
        Dim sSensitivity_EU As Single
        Dim sSensitivity_US As Single
        ''' <summary>
        ''' The input and output type codes start at 0 in an empty slot.
        ''' </summary>
        Dim sTypeInput As UInt16
        Dim sTypeOutput As UInt16
    End Structure
    'Public variable
    Public genCalculatorInput As Single
    ''' <summary>
    ''' All gen fields are module-wide, with one copy shared by every caller. Singles start at 0 and
    ''' Strings start as Nothing.
    ''' </summary>
    Public genCalculatorOutput As Single
    Public genCalculatorSignalDCMin_Input As Single
    Public genCalculatorSignalDCMax_Input As Single
    Public genCalculatorSignalDCMin_Output As Single
    Public genCalculatorSignalDCMax_Output As Single
    Public genCalculatorSignalDCValue_Output As Single
    Public genCalculatorCurrentDCMin_Output As Single
    Public genCalculatorCurrentDCMax_Output As Single
    Public genCalculatorCurrentDCValue_Output As Single

    ''' <summary>
    ''' The shape starts as Nothing, so a String method called on it before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Public genSignalSignalShape As String
    Public genSignalFrequency As Single
    Public genSignalAmplitude As Single
    Public genSignalDCoffset As Single
    ''' <summary>
    ''' The key angle, pulse length and order are UInt16. A computed value below 0 or above 65535
    ''' throws OverflowException when stored.
    ''' </summary>
    Public genSignalKeyAngle As UInt16
    Public genSignalKeyPulseLength As UInt16
    Public genSignalOrder As UInt16
    Public genSignalKeyLevelHigh As Single
    Public genSignalKeyLevelLow As Single
    ''' <summary>
    ''' Single, so negative offsets can be stored, unlike the UInt16 fields above.
    ''' </summary>
    Public genSignalDCDCoffset As Single

    ''' <summary>
    ''' The frequency is a Single, while speed and teeth are UInt32. Converting a Single frequency
    ''' result into the UInt32 fields rounds to a whole number, with halves rounded to even.
    ''' </summary>
    Public genSpeedFrequency As Single
    Public genSpeedSpeed As UInt32
    Public genSpeedTeeth As UInt32
    ''' <summary>
    ''' The ramp total time is UInt32, far wider than iSpeed_RampTime_Exponential (UInt16). A value
    ''' above 65535 copied into that field throws OverflowException.
    ''' </summary>
    Public genSpeedRampTimeTotal As UInt32
    Public genSpeedRampAcceleration As UInt32
    Public genSpeedRampSpeedStart As UInt32
    Public genSpeedRampSpeedStop As UInt32

    ''' <summary>
    ''' The current DC value is a Single and can be negative.
    ''' </summary>
    Public genCurrentDCCurrent As Single
    Public genCurrentSignalShape As String
    Public genCurrentFrequency As Single
    Public genCurrentAmplitude As Single
    Public genCurrentDCoffset As Single
    ''' <summary>
    ''' The current key angle, pulse length and order are UInt16, like their signal counterparts.
    ''' </summary>
    Public genCurrentKeyAngle As UInt16
    Public genCurrentKeyPulseLength As UInt16
    Public genCurrentOrder As UInt16
    Public genCurrentKeyLevelHigh As Single
    Public genCurrentKeyLevelLow As Single

    ''' <summary>
    ''' The three hardware values are UInt32. Copying a negative Decimal from a NumericUpDown into
    ''' one of them throws OverflowException.
    ''' </summary>
    Public genHardwareRampTime As UInt32
    Public genHardwarePeriodLimit As UInt32
    Public genHardwareWatchDog As UInt32

    ''' <summary>
    ''' Each bck field has the same type as the gen field of the same name, so copying a value
    ''' either way between a pair loses nothing. Keep the two sides in step when changing the type
    ''' of either one.
    ''' </summary>
    Public bckCalculatorInput As Single
    ''' <summary>
    ''' Until a value is copied into them, the bck fields keep their defaults of 0 or Nothing.
    ''' Reading one before that returns those defaults, not a stored value.
    ''' </summary>
    Public bckCalculatorOutput As Single
    Public bckCalculatorSignalDCMin_Input As Single
    Public bckCalculatorSignalDCMax_Input As Single
    Public bckCalculatorSignalDCMin_Output As Single
    Public bckCalculatorSignalDCMax_Output As Single
    Public bckCalculatorSignalDCValue_Output As Single
    Public bckCalculatorCurrentDCMin_Output As Single
    Public bckCalculatorCurrentDCMax_Output As Single
    Public bckCalculatorCurrentDCValue_Output As Single

    ''' <summary>
    ''' The shape String starts as Nothing, like genSignalSignalShape.
    ''' </summary>
    Public bckSignalSignalShape As String
    Public bckSignalFrequency As Single
    Public bckSignalAmplitude As Single
    Public bckSignalDCoffset As Single
    Public bckSignalKeyAngle As UInt16
    Public bckSignalKeyPulseLength As UInt16
    Public bckSignalOrder As UInt16
    Public bckSignalKeyLevelHigh As Single
    Public bckSignalKeyLevelLow As Single
    Public bckSignalDCDCoffset As Single

    Public bckSpeedFrequency As Single
    Public bckSpeedSpeed As UInt32
    Public bckSpeedTeeth As UInt32
    ''' <summary>
    ''' The spelling differs in case from genSpeedRampTimeTotal. VB identifiers are
    ''' case-insensitive, so either casing refers to this same field.
    ''' </summary>
    Public bckSpeedRampTimetotal As UInt32
    Public bckSpeedRampAcceleration As UInt32
    Public bckSpeedRampSpeedStart As UInt32
    Public bckSpeedRampSpeedStop As UInt32

    Public bckCurrentDCCurrent As Single
    Public bckCurrentSignalShape As String
    Public bckCurrentFrequency As Single
    Public bckCurrentAmplitude As Single
    Public bckCurrentDCoffset As Single
    ''' <summary>
    ''' UInt16, like genSignalKeyAngle and the other key and order fields of the current set.
    ''' </summary>
    Public bckCurrentKeyAngle As UInt16
    Public bckCurrentKeyPulseLength As UInt16
    Public bckCurrentOrder As UInt16
    Public bckCurrentKeyLevelHigh As Single
    Public bckCurrentKeyLevelLow As Single

    ''' <summary>
    ''' UInt32, matching genHardwareRampTime, genHardwarePeriodLimit and genHardwareWatchDog.
    ''' </summary>
    Public bckHardwareRampTime As UInt32
    Public bckHardwarePeriodLimit As UInt32
    Public bckHardwareWatchDog As UInt32

    ''' <summary>
    ''' Ten separate values, one per mode for basic and for advanced ramps, plus iRampConfiguration.
    ''' Assigning one to another copies all four fields, and later changes to either side do not
    ''' affect the other.
    ''' </summary>
    Public iRampAdvanced_ModeSignal As strucModeRampConfiguration
    ''' <summary>
    ''' As module fields, each one can be changed in place, for example
    ''' iRampAdvanced_ModeSignal.sStepTotal = 3.
    ''' </summary>
    Public iRampAdvanced_ModeSignalDC As strucModeRampConfiguration
    Public iRampAdvanced_ModeSpeed As strucModeRampConfiguration
    Public iRampAdvanced_ModeCurrentDC As strucModeRampConfiguration
    Public iRampAdvanced_ModeCurrent As strucModeRampConfiguration
    ''' <summary>
    ''' All basic and advanced configurations start with every member at 0.
    ''' </summary>
    Public iRampBasic_ModeSignal As strucModeRampConfiguration
    Public iRampBasic_ModeSignalDC As strucModeRampConfiguration
    Public iRampBasic_ModeSpeed As strucModeRampConfiguration
    Public iRampBasic_ModeCurrentDC As strucModeRampConfiguration
    Public iRampBasic_ModeCurrent As strucModeRampConfiguration
    ''' <summary>
    ''' There is one iRampConfiguration for the whole process. Values copied in from a per-mode
    ''' field stay separate from that field afterwards.
    ''' </summary>
    Public iRampConfiguration As strucModeRampConfiguration

    ''' <summary>
    ''' Both are UInt16, so they stay between 0 and 65535 and cannot represent a negative remaining
    ''' time.
    ''' </summary>
    Public iRampDelay As UInt16
    ''' <summary>
    ''' Subtracting from iRampTimeRemain when it is 0 and storing the result back, such as 0 - 1,
    ''' throws OverflowException instead of wrapping to 65535.
    ''' </summary>
    Public iRampTimeRemain As UInt16

    ''' <summary>
    ''' The exponential ramp time is held as UInt16, 0 to 65535.
    ''' </summary>
    Public iSpeed_RampTime_Exponential As UInt16

    ''' <summary>
    ''' The basic step values are Single, while the matching structure step fields are UShort.
    ''' Converting a Single to UShort rounds with halves to even and throws OverflowException
    ''' outside 0 to 65535.
    ''' </summary>
    Public iRampBasic_ModeSignal_Step_Frequency As Single
    Public iRampBasic_ModeSignal_Step_Amplitude As Single
    Public iRampBasic_ModeSignal_Step_AmplitudeRMS As Single
    ''' <summary>
    ''' The step shape is a String, not a number like the neighbouring step fields, and starts as
    ''' Nothing.
    ''' </summary>
    Public iRampBasic_ModeSignal_Step_SignalShape As String
    Public iRampBasic_ModeSignal_Step_DCOffset As Single
    ''' <summary>
    ''' The key angle step is a Single, but genSignalKeyAngle is UInt16. Converting 12.5 gives 12
    ''' and 13.5 gives 14, because VB rounds halves to even.
    ''' </summary>
    Public iRampBasic_ModeSignal_Step_KeyAngle As Single
    Public iRampBasic_ModeSignal_Step_KeyPulseLength As Single
    Public iRampBasic_ModeSignal_Step_Order As Single
    Public iRampBasic_ModeSignal_Step_KeyLevelHigh As Single
    Public iRampBasic_ModeSignal_Step_KeyLevelLow As Single

    ''' <summary>
    ''' The DC offset step is a Single, so it can hold both fractions and negative values.
    ''' </summary>
    Public iRampBasic_ModeSignalDC_Step_DCOffset As Single

    Public iRampBasic_ModeSpeed_Step_Frequency As Single
    ''' <summary>
    ''' The speed step is a Single, while genSpeedSpeed is UInt32. A Single holds every integer
    ''' exactly only up to 16,777,216, so 16,777,217 stored here becomes 16,777,216.
    ''' </summary>
    Public iRampBasic_ModeSpeed_Step_Speed As Single
    ''' <summary>
    ''' The teeth step is also a Single, with the same exact-integer limit of 16,777,216.
    ''' </summary>
    Public iRampBasic_ModeSpeed_Step_Teeth As Single

    ''' <summary>
    ''' The current DC step is a Single and can be fractional.
    ''' </summary>
    Public iRampBasic_ModeCurrentDC_Step_Current As Single
    Public iRampBasic_ModeCurrent_Step_Frequency As Single
    Public iRampBasic_ModeCurrent_Step_Amplitude As Single
    Public iRampBasic_ModeCurrent_Step_AmplitudeRMS As Single
    ''' <summary>
    ''' The current step shape is a String and starts as Nothing, like
    ''' iRampBasic_ModeSignal_Step_SignalShape.
    ''' </summary>
    Public iRampBasic_ModeCurrent_Step_SignalShape As String
    Public iRampBasic_ModeCurrent_Step_DCOffset As Single
    Public iRampBasic_ModeCurrent_Step_KeyAngle As Single
    Public iRampBasic_ModeCurrent_Step_KeyPulseLength As Single
    Public iRampBasic_ModeCurrent_Step_Order As Single
    Public iRampBasic_ModeCurrent_Step_KeyLevelHigh As Single
    Public iRampBasic_ModeCurrent_Step_KeyLevelLow As Single

    ''' <summary>
    ''' The sensor position is a UShort that starts at 0. Stepping back from 0 and storing -1 throws
    ''' OverflowException.
    ''' </summary>
    Public iSensorPosition As UShort
    ''' <summary>
    ''' The sensor count is a UShort that starts at 0. A count of 0 with position 0 still points at
    ''' a valid slot of arrSensor.
    ''' </summary>
    Public iSensorCount As UShort
    ''' <summary>
    ''' The min and max both start at 0. Any division by (max - min) before they are set divides a
    ''' Single by zero, which yields Infinity or NaN rather than an exception.
    ''' </summary>
    Public iSignalDCMin As Single
    Public iSignalDCMax As Single
    ''' <summary>
    ''' The current DC limits start equal at 0, with the same divide-by-zero outcome as iSignalDCMin
    ''' and iSignalDCMax.
    ''' </summary>
    Public iCurrentDCMin As Single
    Public iCurrentDCMax As Single
    ''' <summary>
    ''' The acceleration limits start equal at 0, with the same divide-by-zero outcome as the DC
    ''' limits.
    ''' </summary>
    Public iSpeedAccMin As Single
    Public iSpeedAccMax As Single

    ''' <summary>
    ''' The default location is an Integer, so negative screen coordinates can be stored, unlike the
    ''' unsigned size tables.
    ''' </summary>
    Public iLocationDefault_X As Integer
    Public iLocationDefault_Y As Integer

    ''' <summary>
    ''' Declared without bounds, so it is Nothing until an array is assigned. Reading Length or an
    ''' element before that throws NullReferenceException.
    ''' </summary>
    Public strCommandLineArguments() As String
    ''' <summary>
    ''' Boolean fields start False until set.
    ''' </summary>
    Public blnAdministratorMode As Boolean
    ''' <summary>
    ''' Every flag below starts False. A check made before the flag is assigned sees False.
    ''' </summary>
    Public blnHardware_FirstConnection As Boolean
    Public blnUser_FirmwareUpdate As Boolean
    ''' <summary>
    ''' The port check and port open flags are separate Booleans, and nothing here keeps them in
    ''' step with each other.
    ''' </summary>
    Public blnCOMPortCheck As Boolean
    Public blnCOMPortOpen As Boolean
    ''' <summary>
    ''' The five ramp flags are independent Booleans. Any combination of them, including all True,
    ''' can be stored.
    ''' </summary>
    Public blnRampShow As Boolean
    Public blnRampActive As Boolean
    Public blnRampAdvanced As Boolean
    Public blnRampCycle As Boolean
    Public blnRampCycle_Forward As Boolean
    ''' <summary>
    ''' The initialization flag starts False until code sets it.
    ''' </summary>
    Public blnInicialization As Boolean
    Public blnManualChange As Boolean
    Public blnChangeCalculator As Boolean
    Public blnChangeCalculatorFrequency As Boolean
    Public blnChangeSignal As Boolean
    Public blnChangeSignalFrequency As Boolean
    Public blnManualChange_Signal_AmplitudeRMS As Boolean
    Public blnManualChange_Current_AmplitudeRMS As Boolean
    ''' <summary>
    ''' The two library flags start False, so they read as absent until a check sets them.
    ''' </summary>
    Public blnLibraryExist_ZIP As Boolean
    Public blnLibraryExist_NET As Boolean
    Public blnErrorReporting As Boolean
    Public blnUpdateAutomatic As Boolean
    Public blnApplicationUpdate_ResultDownload As Boolean
    Public blnApplicationUpdate_ResultUnZIP As Boolean
    Public blnFirmwareFileManualSelection As Boolean
    ''' <summary>
    ''' Unlike its Boolean neighbours, this is a String and starts as Nothing.
    ''' </summary>
    Public strUpdateVersion As String

    ''' <summary>
    ''' The special function flag and the speed ramp time flag start False.
    ''' </summary>
    Public blnHardware_SpecialFunction As Boolean
    Public blnHardware_Speed_RampTime As Boolean
    ''' <summary>
    ''' The sixteen blnFunctionEnable flags, from the IO_AC flag to the SR_Exp flag, all start False
    ''' until set.
    ''' </summary>
    Public blnFunctionEnable_IO_AC As Boolean
    Public blnFunctionEnable_EE As Boolean
    Public blnFunctionEnable_US As Boolean
    Public blnFunctionEnable_RE As Boolean
    Public blnFunctionEnable_SU As Boolean
    Public blnFunctionEnable_RA As Boolean
    Public blnFunctionEnable_RU As Boolean
    Public blnFunctionEnable_CA As Boolean
    Public blnFunctionEnable_RC As Boolean
    Public blnFunctionEnable_FR As Boolean
    Public blnFunctionEnable_SS As Boolean
    Public blnFunctionEnable_WD As Boolean
    Public blnFunctionEnable_FW As Boolean
    Public blnFunctionEnable_SP As Boolean
    Public blnFunctionEnable_SR As Boolean
    Public blnFunctionEnable_SR_Exp As Boolean

    ''' <summary>
    ''' The port name starts as Nothing until a port is chosen.
    ''' </summary>
    Public strCOMport As String
    ''' <summary>
    ''' The received text and blnDataReceive are separate fields. Setting one does not change the
    ''' other.
    ''' </summary>
    Public strDataReceive As String
    Public blnDataReceive As Boolean
    ''' <summary>
    ''' Despite its prefix, the firmware size is a String. Using it as a number requires parsing,
    ''' and it is Nothing until assigned.
    ''' </summary>
    Public sFirmwareSize As String

    ''' <summary>
    ''' The six txt fields here are Strings, not TextBox controls, and each starts as Nothing.
    ''' </summary>
    Public txtHardwareMode As String
    Public txtHardware_Firmware As String
    Public txtHardware_SerialNumber As String
    Public txtHardware_Calibration As String
    Public txtHardware_DefaultFunction As String
    Public txtHardware_UserFunction As String

    ''' <summary>
    ''' The hardware version and hardware type Strings start as Nothing.
    ''' </summary>
    Public strHardwareVersion As String
    Public strHardwareType As String
    ''' <summary>
    ''' Despite its int prefix, the version is an unsigned 16-bit field, so it holds 0 to 65535.
    ''' </summary>
    Public intHardwareVersion As UInt16
    ''' <summary>
    ''' Same unsigned 16-bit type as enumHardware, so any enumHardware value fits here without loss.
    ''' </summary>
    Public iHardwareStatus As UInt16

    ''' <summary>
    ''' The maximum visible ramp step count starts at 0 until assigned.
    ''' </summary>
    Public iRampConfiguration_Step_MaxVisible As UInt16

    ''' <summary>
    ''' Same unsigned 16-bit type as enumModeSpeed, enumModeCurrent and enumHardwareRampTime, so
    ''' their values fit without loss. Negative numbers cannot be stored.
    ''' </summary>
    Public iModeSpeed_Type As UInt16
    ''' <summary>
    ''' The current mode type holds 0 to 3, one value per enumModeCurrent member.
    ''' </summary>
    Public iModeCurrent_Type As UInt16
    ''' <summary>
    ''' The ramp time type is 0 for Output_Linear or 1 for Output_Exponential.
    ''' </summary>
    Public iHardware_RampTime_Type As UInt16

    ''' <summary>
    ''' The language and unit Strings start as Nothing.
    ''' </summary>
    Public strLanguage As String
    Public strUnit As String
    ''' <summary>
    ''' The form size is a UInt16 and starts at 0.
    ''' </summary>
    Public iFormSize As UInt16
    ''' <summary>
    ''' Starts as the null character until assigned, so parsing or formatting with it before
    ''' assignment will not match any real separator.
    ''' </summary>
    Public strNumberDecimalSeparator As Char

    ''' <summary>
    ''' The download folder and file name Strings start as Nothing. Joining them into a path before
    ''' both are set has no real folder to use.
    ''' </summary>
    Public strDownload_Folder As String
    Public strDownload_FileName As String

    ''' <summary>
    ''' The true and false text Strings start as Nothing until assigned.
    ''' </summary>
    Public strText_True As String
    Public strText_False As String

    ''' <summary>
    ''' Tooltip strings follow the mode controls: ten for signal, one for signal DC, three for
    ''' speed, one for current DC and ten for current, plus three ramp and two hardware ones. All
    ''' start as Nothing.
    ''' </summary>
    Public strToolTip_ModeSignal_Frequency As String
    Public strToolTip_ModeSignal_Amplitude As String
    Public strToolTip_ModeSignal_AmplitudeRMS As String
    Public strToolTip_ModeSignal_SignalShape As String
    Public strToolTip_ModeSignal_DCOffset As String
    Public strToolTip_ModeSignal_KeyAngle As String
    Public strToolTip_ModeSignal_KeyPulseLength As String
    Public strToolTip_ModeSignal_Order As String
    Public strToolTip_ModeSignal_KeyLevelHigh As String
    Public strToolTip_ModeSignal_KeyLevelLow As String

    Public strToolTip_ModeSignalDC_DCOffset As String

    Public strToolTip_ModeSpeed_Frequency As String
    Public strToolTip_ModeSpeed_Speed As String
    Public strToolTip_ModeSpeed_Teeth As String

    Public strToolTip_ModeCurrentDC_Current As String
    Public strToolTip_ModeCurrent_Frequency As String
    Public strToolTip_ModeCurrent_Amplitude As String
    Public strToolTip_ModeCurrent_AmplitudeRMS As String
    Public strToolTip_ModeCurrent_SignalShape As String
    Public strToolTip_ModeCurrent_DCOffset As String
    Public strToolTip_ModeCurrent_KeyAngle As String
    Public strToolTip_ModeCurrent_KeyPulseLength As String
    Public strToolTip_ModeCurrent_Order As String
    Public strToolTip_ModeCurrent_KeyLevelHigh As String
    Public strToolTip_ModeCurrent_KeyLevelLow As String

    ''' <summary>
    ''' The three ramp configuration tooltips pair with the step total, time total and time step
    ''' labels by name.
    ''' </summary>
    Public strToolTip_RampConfiguration_StepTotal As String
    Public strToolTip_RampConfiguration_TimeTotal As String
    Public strToolTip_RampConfiguration_TimeStep As String

    Public strToolTip_Hardware_Calibration As String
    Public strToolTip_Hardware_DefaultFunction As String

    ''' <summary>
    ''' Each size table has 21 by 4 entries (indices 0 to 20 and 0 to 3), because VB array bounds
    ''' are inclusive upper limits.
    ''' </summary>
    Public arrSizeForm(20, 3) As strucSizeObject
    ''' <summary>
    ''' Each table holds 84 structures (21 × 4), and every entry starts with width, height and font
    ''' all 0.
    ''' </summary>
    Public arrSizePictureBox(20, 3) As strucSizeObject
    Public arrSizeTabControl(20, 3) As strucSizeObject
    Public arrSizeGroupBox(20, 3) As strucSizeObject
    Public arrSizePanel(20, 3) As strucSizeObject
    Public arrSizeButton(20, 3) As strucSizeObject
    Public arrSizeTextBox(20, 3) As strucSizeObject
    Public arrSizeRichTextBox(20, 3) As strucSizeObject
    Public arrSizeLabel(20, 3) As strucSizeObject
    Public arrSizeComboBox(20, 3) As strucSizeObject
    Public arrSizeNumericUpDown(20, 3) As strucSizeObject
    Public arrSizeCheckBox(20, 3) As strucSizeObject
    Public arrSizeRadioButton(20, 3) As strucSizeObject
    Public arrSizeScrollBarHorizontal(20, 3) As strucSizeObject
    Public arrSizeListView(20, 3) As strucSizeObject
    ''' <summary>
    ''' Sixteen size tables are declared, one per control kind, from arrSizeForm down to
    ''' arrSizeChart.
    ''' </summary>
    Public arrSizeChart(20, 3) As strucSizeObject

    ''' <summary>
    ''' Both bounds are inclusive, so the table has (cnstCalculatorInput_Max + 1) by
    ''' (cnstCalculatorOutput_Max + 1) entries.
    ''' </summary>
    Public arrCalculator(cnstCalculatorInput_Max, cnstCalculatorOutput_Max) As strucCalculator
    ''' <summary>
    ''' The bound is inclusive, while enumCalculatorCurrentDCUnitOutput starts at 1. Index 0 exists
    ''' in the array but has no enum member. If the constant is 6, the indices run 0 to 6.
    ''' </summary>
    Public arrCalculatorCurrentDCUnit_Output(cnstCalculatorCurrentDCUnitOutput_Max) As strucCalculatorCurrentDC_Output
    ''' <summary>
    ''' Shares its bound with arrSensor but is a separate array; writing to one never changes the
    ''' other.
    ''' </summary>
    Public arrCalculatorSensor(cnstCalculatorSensor_Max) As strucSensor
    ''' <summary>
    ''' Sized from My.Settings once, when this module first initializes. The bound is inclusive, so
    ''' a setting of N gives N + 1 steps (0 to N). Changing the setting later does not resize the
    ''' array.
    ''' </summary>
    Public arrRampConfiguration(My.Settings.cnstRampConfiguration_StepTotal_Max) As strucRampConfiguration
    ''' <summary>
    ''' Eleven entries each (indices 0 to 10), and each Byte holds 0 to 255.
    ''' </summary>
    Public arrSignalHarmonic(10) As Byte
    ''' <summary>
    ''' The harmonic value array has eleven Byte entries. Storing a value above 255 throws
    ''' OverflowException.
    ''' </summary>
    Public arrSignalHarmonicValue(10) As Byte

    ''' <summary>
    ''' 1001 entries, indices 0 to 1000. The four user-function arrays share this size but differ in
    ''' element type: Integer, String, Long and String.
    ''' </summary>
    Public arrSignalUserFunction(1000) As Integer
    ''' <summary>
    ''' The hardware arrays hold Strings that start as Nothing, while arrSignalUserFunction holds
    ''' Integers that start at 0.
    ''' </summary>
    Public arrSignalUserFunctionHardware(1000) As String
    ''' <summary>
    ''' Long elements hold 64-bit values, wider than the Integer elements of arrSignalUserFunction.
    ''' Copying a value above 2,147,483,647 from here into that array throws OverflowException.
    ''' </summary>
    Public arrSignalUserFunction_File(1000) As Long
    Public arrSignalUserFunctionHardware_File(1000) As String
    ''' <summary>
    ''' 11 entries here and 9 in arrHardware_Calibration, indices starting at 0.
    ''' </summary>
    Public arrHardware_DefaultFunction(10) As String
    ''' <summary>
    ''' Calibration entries run 0 to 8, and each starts as Nothing.
    ''' </summary>
    Public arrHardware_Calibration(8) As String

    ''' <summary>
    ''' 513 entries, indices 0 to 512.
    ''' </summary>
    Public arrHardware_Speed_Exponential(512) As strucModeSpeedExponential

    ''' <summary>
    ''' Four flags, indices 0 to 3.
    ''' </summary>
    Public blnCOMPortNotConnect(3) As Boolean

    ''' <summary>
    ''' Fixed to a period and independent of strNumberDecimalSeparator, which starts as the null
    ''' character until assigned.
    ''' </summary>
    Public strNumberDecimalSeparatorHardware As Char = "."c
    ''' <summary>
    ''' Elements are structures, so reading arrSensor(i) into a local and editing it leaves the
    ''' array unchanged until written back. Indices run 0 to cnstCalculatorSensor_Max inclusive.
    ''' </summary>
    Public arrSensor(cnstCalculatorSensor_Max) As strucSensor


    'Communication
    Public gboxCommunication As New GroupBox
    ''' <summary>
    ''' Each control below is constructed once and lives for the whole process. A control has only
    ''' one parent at a time, so adding it to a second container removes it from the first. Once the
    ''' form holding it disposes its child controls, this field still refers to the disposed
    ''' control, which cannot be shown again.
    ''' </summary>
    Public btnCOMPort_Open As New Button
    ''' <summary>
    ''' Like every control declared with New here, the close and scan buttons exist from module
    ''' initialization onward, even before any form shows them.
    ''' </summary>
    Public btnCOMPort_Close As New Button
    Public btnCOMPort_Scan As New Button
    Public lblCOMPort As New Label
    Public lblCommunication As New Label
    ''' <summary>
    ''' A new ComboBox has no items and SelectedIndex -1. Setting SelectedIndex at or past the item
    ''' count throws ArgumentOutOfRangeException.
    ''' </summary>
    Public cboxCOMPort As New ComboBox

    'Calculator
    Public gboxCalculator As New GroupBox
    Public lblCalculatorInput As New Label
    Public lblCalculatorInput_Info As New Label
    ''' <summary>
    ''' A new NumericUpDown has Minimum 0, Maximum 100, DecimalPlaces 0 and Increment 1. Its Value
    ''' is a Decimal, and setting it outside Minimum to Maximum throws ArgumentOutOfRangeException.
    ''' </summary>
    Public numCalculatorInput As New NumericUpDown
    Public cboxCalculatorInput As New ComboBox
    Public lblCalculatorStep_Input As New Label
    Public cboxCalculatorStep_Input As New ComboBox
    Public cboxCalculatorInput_Sensor As New ComboBox
    Public btnCalculator_Sensor As New Button

    Public lblCalculatorOutput As New Label
    Public lblCalculatorOutput_Info As New Label
    Public numCalculatorOutput As New NumericUpDown
    Public cboxCalculatorOutput As New ComboBox
    Public lblCalculatorStep_Output As New Label
    Public cboxCalculatorStep_Output As New ComboBox

    ''' <summary>
    ''' The frequency control starts with the same 0 to 100 default range, so a higher frequency
    ''' fails until Maximum is raised.
    ''' </summary>
    Public numCalculatorOutput_Frequency As New NumericUpDown
    Public lblCalculatorOutput_Frequency As New Label
    Public lblCalculatorOutputUnit_Frequency As New Label
    Public lblCalculatorStep_Frequency As New Label
    Public cboxCalculatorStep_Frequency As New ComboBox

    Public gboxCalculatorSignalDC As New GroupBox
    ''' <summary>
    ''' A new Chart starts with empty ChartAreas and Series collections. A series must be added
    ''' before any points can be plotted.
    ''' </summary>
    Public chrtSignalDC As New DataVisualization.Charting.Chart
    Public lblCalculatorSignalDC_Input As New Label
    Public cboxCalculatorSignalDC_Input As New ComboBox
    Public lblCalculatorSignalDCUnit_Input As New Label

    Public lblCalculatorSignalDCMin_Input As New Label
    Public lblCalculatorSignalDCMinUnit_Input As New Label
    ''' <summary>
    ''' With the default Minimum of 0, a negative DC limit cannot be set until Minimum is lowered.
    ''' </summary>
    Public numCalculatorSignalDCMin_Input As New NumericUpDown
    Public lblCalculatorSignalDCMax_Input As New Label
    Public lblCalculatorSignalDCMaxUnit_Input As New Label
    Public numCalculatorSignalDCMax_Input As New NumericUpDown

    Public lblCalculatorSignalDCMin_Output As New Label
    Public lblCalculatorSignalDCMinUnit_Output As New Label
    Public numCalculatorSignalDCMin_Output As New NumericUpDown
    Public lblCalculatorSignalDCMax_Output As New Label
    Public lblCalculatorSignalDCMaxUnit_Output As New Label
    Public numCalculatorSignalDCMax_Output As New NumericUpDown

    Public lblCalculatorSignalDCValue_Output As New Label
    Public lblCalculatorSignalDCValueUnit_Output As New Label
    ''' <summary>
    ''' The value control's Value is a Decimal, while genCalculatorSignalDCValue_Output is a Single,
    ''' so moving between them needs a conversion.
    ''' </summary>
    Public numCalculatorSignalDCValue_Output As New NumericUpDown
    Public lblCalculatorSignalDCValuePercentage_Output As New Label
    Public lblCalculatorSignalDCValuePercentageUnit_Output As New Label
    Public lblCalculatorSignalDCValuePercentageInfo_Output As New Label

    Public lblCalculatorSignalDC_Inversion As New Label
    ''' <summary>
    ''' A new CheckBox starts unchecked, which matches the False default of
    ''' sCalculatorSignalDCInversion.
    ''' </summary>
    Public chkboxCalculatorSignalDC_Inversion As New CheckBox
    Public lblCalculatorSignalDCStep_Output As New Label
    Public cboxCalculatorSignalDCStep_Output As New ComboBox

    Public gboxCalculatorCurrentDC As New GroupBox
    ''' <summary>
    ''' The current DC chart starts empty, like chrtSignalDC.
    ''' </summary>
    Public chrtCurrentDC As New DataVisualization.Charting.Chart
    Public lblCalculatorCurrentDC_Input As New Label
    Public cboxCalculatorCurrentDC_Input As New ComboBox
    Public lblCalculatorCurrentDCUnit_Input As New Label
    Public lblCalculatorCurrentDCUnit_Output As New Label
    Public cboxCalculatorCurrentDCUnit_Output As New ComboBox

    Public lblCalculatorCurrentDCMin_Output As New Label
    Public lblCalculatorCurrentDCMinUnit_Output As New Label
    ''' <summary>
    ''' The current DC limit controls default to 0 to 100, so negative limits need Minimum lowered
    ''' first.
    ''' </summary>
    Public numCalculatorCurrentDCMin_Output As New NumericUpDown
    Public lblCalculatorCurrentDCMax_Output As New Label
    Public lblCalculatorCurrentDCMaxUnit_Output As New Label
    Public numCalculatorCurrentDCMax_Output As New NumericUpDown

    Public lblCalculatorCurrentDCValue_Output As New Label
    Public lblCalculatorCurrentDCValueUnit_Output As New Label
    Public numCalculatorCurrentDCValue_Output As New NumericUpDown
    Public lblCalculatorCurrentDCValuePercentage_Output As New Label
    Public lblCalculatorCurrentDCValuePercentageUnit_Output As New Label
    Public lblCalculatorCurrentDCValuePercentageInfo_Output As New Label

    Public lblCalculatorCurrentDCStep_Output As New Label
    Public cboxCalculatorCurrentDCStep_Output As New ComboBox

    'Mode
    Public gboxHardwareMode_Speed_RampTime As New GroupBox
    Public gboxHardwareMode_Speed_RampTime_Configuration As New GroupBox
    ''' <summary>
    ''' The acceleration chart starts with no chart area or series.
    ''' </summary>
    Public chrtSpeedAcc As New DataVisualization.Charting.Chart
    Public lblModeSpeed_Speed_RampTimeTotal As New Label
    Public lblModeSpeed_Speed_RampAcceleration As New Label
    Public lblModeSpeed_Speed_RampSpeed_Start As New Label
    Public lblModeSpeed_Speed_RampSpeed_Stop As New Label
    Public lblModeSpeedUnit_Speed_RampTimeTotal As New Label
    Public lblModeSpeedUnit_Speed_RampAcceleration As New Label
    Public lblModeSpeedUnit_Speed_RampSpeed_Start As New Label
    Public lblModeSpeedUnit_Speed_RampSpeed_Stop As New Label

    ''' <summary>
    ''' The total time control holds a Decimal, while genSpeedRampTimeTotal is UInt32. Converting a
    ''' negative Decimal throws OverflowException, and fractions are rounded.
    ''' </summary>
    Public numModeSpeed_Speed_RampTimeTotal As New NumericUpDown
    Public numModeSpeed_Speed_RampAcceleration As New NumericUpDown
    Public numModeSpeed_Speed_RampSpeed_Start As New NumericUpDown
    Public numModeSpeed_Speed_RampSpeed_Stop As New NumericUpDown

    Public lblModeSpeed_RampTimeTotal As New Label
    Public lblModeSpeed_RampTimeEvent As New Label
    Public lblModeSpeed_RampTimeActual As New Label
    Public lblModeSpeedUnit_RampTimeTotal As New Label
    Public lblModeSpeedUnit_RampTimeEvent As New Label
    Public lblModeSpeedUnit_RampTimeActual As New Label
    Public lblModeSpeedValue_RampTimeTotal As New Label
    Public lblModeSpeedValue_RampTimeEvent As New Label
    Public lblModeSpeedValue_RampTimeActual As New Label
    ''' <summary>
    ''' This button exists from startup but takes no action until a handler is attached.
    ''' </summary>
    Public btnModeSpeed_RampTime_Use As New Button
    Public gboxHardwareMode_Signal As New GroupBox
    Public gboxHardwareMode_Signal_Ramp As New GroupBox
    Public lblModeSignal_Frequency As New Label
    Public lblModeSignal_Amplitude As New Label
    Public lblModeSignal_AmplitudeRMS As New Label
    Public lblModeSignal_AmplitudeRMS_Value As New Label
    Public lblModeSignal_SignalShape As New Label
    Public lblModeSignal_DCOffset As New Label
    Public lblModeSignal_KeyAngle As New Label
    Public lblModeSignal_KeyPulseLength As New Label
    Public lblModeSignal_Order As New Label
    Public lblModeSignal_KeyLevelHigh As New Label
    Public lblModeSignal_KeyLevelLow As New Label

    ''' <summary>
    ''' A new ComboBox lets the user type any text, because its default style is DropDown, so Text
    ''' may not match any listed shape.
    ''' </summary>
    Public cboxModeSignal_SignalShape As New ComboBox
    ''' <summary>
    ''' A new PictureBox has no image and the Normal size mode, which draws any image unscaled from
    ''' the top-left corner.
    ''' </summary>
    Public pboxModeSignal_SignalShape As New PictureBox
    Public numModeSignal_Frequency As New NumericUpDown
    Public numModeSignal_Amplitude As New NumericUpDown
    Public numModeSignal_AmplitudeRMS As New NumericUpDown
    ''' <summary>
    ''' A DC offset control keeps the default Minimum of 0, so negative offsets are rejected until
    ''' Minimum is lowered.
    ''' </summary>
    Public numModeSignal_DCOffset As New NumericUpDown
    Public numModeSignal_KeyAngle As New NumericUpDown
    Public numModeSignal_KeyPulseLength As New NumericUpDown
    Public numModeSignal_Order As New NumericUpDown
    Public numModeSignal_KeyLevelHigh As New NumericUpDown
    Public numModeSignal_KeyLevelLow As New NumericUpDown

    Public lblModeSignalUnit_Frequency As New Label
    Public lblModeSignalUnit_Amplitude As New Label
    Public lblModeSignalUnit_AmplitudeRMS As New Label
    Public lblModeSignalUnit_DCOffset As New Label
    Public lblModeSignalUnit_KeyAngle As New Label
    Public lblModeSignalUnit_KeyPulseLength As New Label
    Public lblModeSignalUnit_Order As New Label
    Public lblModeSignalUnit_KeyLevelHigh As New Label
    Public lblModeSignalUnit_KeyLevelLow As New Label

    Public lblModeSignalStep_Frequency As New Label
    Public lblModeSignalStep_Amplitude As New Label
    Public lblModeSignalStep_AmplitudeRMS As New Label
    Public lblModeSignalStep_DCOffset As New Label
    Public lblModeSignalStep_KeyAngle As New Label
    Public lblModeSignalStep_KeyPulseLength As New Label
    Public lblModeSignalStep_Order As New Label
    Public lblModeSignalStep_KeyLevelHigh As New Label
    Public lblModeSignalStep_KeyLevelLow As New Label

    Public lblModeSignalRange_Frequency As New Label
    Public lblModeSignalRange_Amplitude As New Label
    Public lblModeSignalRange_AmplitudeRMS As New Label
    Public lblModeSignalRange_DCOffset As New Label
    Public lblModeSignalRange_KeyAngle As New Label
    Public lblModeSignalRange_KeyPulseLength As New Label
    Public lblModeSignalRange_Order As New Label
    Public lblModeSignalRange_KeyLevelHigh As New Label
    Public lblModeSignalRange_KeyLevelLow As New Label

    ''' <summary>
    ''' The nine step combo boxes and nine range combo boxes start empty, with SelectedIndex -1.
    ''' </summary>
    Public cboxModeSignalStep_Frequency As New ComboBox
    Public cboxModeSignalStep_Amplitude As New ComboBox
    Public cboxModeSignalStep_AmplitudeRMS As New ComboBox
    Public cboxModeSignalStep_DCOffset As New ComboBox
    Public cboxModeSignalStep_KeyAngle As New ComboBox
    Public cboxModeSignalStep_KeyPulseLength As New ComboBox
    Public cboxModeSignalStep_Order As New ComboBox
    Public cboxModeSignalStep_KeyLevelHigh As New ComboBox
    Public cboxModeSignalStep_KeyLevelLow As New ComboBox

    Public cboxModeSignalRange_Frequency As New ComboBox
    Public cboxModeSignalRange_Amplitude As New ComboBox
    Public cboxModeSignalRange_AmplitudeRMS As New ComboBox
    Public cboxModeSignalRange_DCOffset As New ComboBox
    Public cboxModeSignalRange_KeyAngle As New ComboBox
    Public cboxModeSignalRange_KeyPulseLength As New ComboBox
    Public cboxModeSignalRange_Order As New ComboBox
    Public cboxModeSignalRange_KeyLevelHigh As New ComboBox
    Public cboxModeSignalRange_KeyLevelLow As New ComboBox

    Public gboxHardwareMode_SignalDC As New GroupBox
    Public gboxHardwareMode_SignalDC_Ramp As New GroupBox
    Public lblModeSignalDC_DCOffset As New Label
    ''' <summary>
    ''' The same default 0 to 100 range applies to this DC offset control as to
    ''' numModeSignal_DCOffset.
    ''' </summary>
    Public numModeSignalDC_DCOffset As New NumericUpDown
    Public lblModeSignalDCUnit_DCOffset As New Label
    Public lblModeSignalDCStep_DCOffset As New Label
    Public lblModeSignalDCRange_DCOffset As New Label
    Public cboxModeSignalDCStep_DCOffset As New ComboBox
    Public cboxModeSignalDCRange_DCOffset As New ComboBox

    Public gboxHardwareMode_Speed As New GroupBox
    Public gboxHardwareMode_Speed_Ramp As New GroupBox
    Public lblModeSpeed_Frequency As New Label
    Public lblModeSpeed_Speed As New Label
    Public lblModeSpeed_Teeth As New Label
    ''' <summary>
    ''' The three speed controls default to a Maximum of 100, below most UInt32 speeds, until
    ''' Maximum is raised.
    ''' </summary>
    Public numModeSpeed_Frequency As New NumericUpDown
    Public numModeSpeed_Speed As New NumericUpDown
    Public numModeSpeed_Teeth As New NumericUpDown
    Public lblModeSpeedUnit_Frequency As New Label
    Public lblModeSpeedUnit_Speed As New Label
    Public lblModeSpeedUnit_Teeth As New Label
    Public lblModeSpeedStep_Frequency As New Label
    Public lblModeSpeedStep_Speed As New Label
    Public lblModeSpeedStep_Teeth As New Label
    Public lblModeSpeedRange_Frequency As New Label
    Public lblModeSpeedRange_Speed As New Label
    Public lblModeSpeedRange_Teeth As New Label
    Public cboxModeSpeedStep_Frequency As New ComboBox
    Public cboxModeSpeedStep_Speed As New ComboBox
    Public cboxModeSpeedStep_Teeth As New ComboBox
    Public cboxModeSpeedRange_Frequency As New ComboBox
    Public cboxModeSpeedRange_Speed As New ComboBox
    Public cboxModeSpeedRange_Teeth As New ComboBox
    ''' <summary>
    ''' These two buttons clear each other automatically only after both are added to the same
    ''' parent container.
    ''' </summary>
    Public rbtnModeSpeed_Frequency As New RadioButton
    Public rbtnModeSpeed_SpeedTeeth As New RadioButton

    Public gboxHardwareMode_CurrentDC As New GroupBox
    Public gboxHardwareMode_CurrentDC_Ramp As New GroupBox
    Public lblModeCurrentDC_Current As New Label
    ''' <summary>
    ''' The current DC control rejects negative values until Minimum is lowered below its default of
    ''' 0.
    ''' </summary>
    Public numModeCurrentDC_Current As New NumericUpDown
    Public lblModeCurrentDCUnit_Current As New Label
    Public lblModeCurrentDCStep_Current As New Label
    Public lblModeCurrentDCRange_Current As New Label
    Public cboxModeCurrentDCStep_Current As New ComboBox
    Public cboxModeCurrentDCRange_Current As New ComboBox

    Public gboxHardwareMode_Current As New GroupBox
    Public gboxHardwareMode_Current_Ramp As New GroupBox
    ''' <summary>
    ''' The output type group box starts empty, with no child controls.
    ''' </summary>
    Public gboxHardwareMode_Current_OutputType As New GroupBox
    Public lblModeCurrent_Frequency As New Label
    Public lblModeCurrent_Amplitude As New Label
    Public lblModeCurrent_AmplitudeRMS As New Label
    Public lblModeCurrent_AmplitudeRMS_Value As New Label
    Public lblModeCurrent_SignalShape As New Label
    Public lblModeCurrent_DCOffset As New Label
    Public lblModeCurrent_KeyAngle As New Label
    Public lblModeCurrent_KeyPulseLength As New Label
    Public lblModeCurrent_Order As New Label
    Public lblModeCurrent_KeyLevelHigh As New Label
    Public lblModeCurrent_KeyLevelLow As New Label

    Public cboxModeCurrent_SignalShape As New ComboBox
    Public pboxModeCurrent_SignalShape As New PictureBox
    Public numModeCurrent_Frequency As New NumericUpDown
    Public numModeCurrent_Amplitude As New NumericUpDown
    Public numModeCurrent_AmplitudeRMS As New NumericUpDown
    ''' <summary>
    ''' The current offset control has the same default Minimum of 0 as numModeSignal_DCOffset.
    ''' </summary>
    Public numModeCurrent_DCOffset As New NumericUpDown
    Public numModeCurrent_KeyAngle As New NumericUpDown
    Public numModeCurrent_KeyPulseLength As New NumericUpDown
    Public numModeCurrent_Order As New NumericUpDown
    Public numModeCurrent_KeyLevelHigh As New NumericUpDown
    Public numModeCurrent_KeyLevelLow As New NumericUpDown

    Public lblModeCurrentUnit_Frequency As New Label
    Public lblModeCurrentUnit_Amplitude As New Label
    Public lblModeCurrentUnit_AmplitudeRMS As New Label
    Public lblModeCurrentUnit_DCOffset As New Label
    Public lblModeCurrentUnit_KeyAngle As New Label
    Public lblModeCurrentUnit_KeyPulseLength As New Label
    Public lblModeCurrentUnit_Order As New Label
    Public lblModeCurrentUnit_KeyLevelHigh As New Label
    Public lblModeCurrentUnit_KeyLevelLow As New Label

    Public lblModeCurrentStep_Frequency As New Label
    Public lblModeCurrentStep_Amplitude As New Label
    Public lblModeCurrentStep_AmplitudeRMS As New Label
    Public lblModeCurrentStep_DCOffset As New Label
    Public lblModeCurrentStep_KeyAngle As New Label
    Public lblModeCurrentStep_KeyPulseLength As New Label
    Public lblModeCurrentStep_Order As New Label
    Public lblModeCurrentStep_KeyLevelHigh As New Label
    Public lblModeCurrentStep_KeyLevelLow As New Label

    Public lblModeCurrentRange_Frequency As New Label
    Public lblModeCurrentRange_Amplitude As New Label
    Public lblModeCurrentRange_AmplitudeRMS As New Label
    Public lblModeCurrentRange_DCOffset As New Label
    Public lblModeCurrentRange_KeyAngle As New Label
    Public lblModeCurrentRange_KeyPulseLength As New Label
    Public lblModeCurrentRange_Order As New Label
    Public lblModeCurrentRange_KeyLevelHigh As New Label
    Public lblModeCurrentRange_KeyLevelLow As New Label

    ''' <summary>
    ''' The current step and range combo boxes mirror the signal ones, nine each, and all start
    ''' empty.
    ''' </summary>
    Public cboxModeCurrentStep_Frequency As New ComboBox
    Public cboxModeCurrentStep_Amplitude As New ComboBox
    Public cboxModeCurrentStep_AmplitudeRMS As New ComboBox
    Public cboxModeCurrentStep_DCOffset As New ComboBox
    Public cboxModeCurrentStep_KeyAngle As New ComboBox
    Public cboxModeCurrentStep_KeyPulseLength As New ComboBox
    Public cboxModeCurrentStep_Order As New ComboBox
    Public cboxModeCurrentStep_KeyLevelHigh As New ComboBox
    Public cboxModeCurrentStep_KeyLevelLow As New ComboBox

    Public cboxModeCurrentRange_Frequency As New ComboBox
    Public cboxModeCurrentRange_Amplitude As New ComboBox
    Public cboxModeCurrentRange_AmplitudeRMS As New ComboBox
    Public cboxModeCurrentRange_DCOffset As New ComboBox
    Public cboxModeCurrentRange_KeyAngle As New ComboBox
    Public cboxModeCurrentRange_KeyPulseLength As New ComboBox
    Public cboxModeCurrentRange_Order As New ComboBox
    Public cboxModeCurrentRange_KeyLevelHigh As New ComboBox
    Public cboxModeCurrentRange_KeyLevelLow As New ComboBox

    ''' <summary>
    ''' These four buttons exclude one another only when they share one parent container.
    ''' </summary>
    Public rbtnModeCurrent_Current_DC As New RadioButton
    ''' <summary>
    ''' All four buttons start unchecked until one is set.
    ''' </summary>
    Public rbtnModeCurrent_Current_DC_AC As New RadioButton
    Public rbtnModeCurrent_Current_DC_AC_KPPassive As New RadioButton
    Public rbtnModeCurrent_Current_DC_AC_KP As New RadioButton

    'Signal
    Public gboxSignalOverview As New GroupBox
    ''' <summary>
    ''' The overview chart starts with no chart area or series.
    ''' </summary>
    Public chrtSignalOverview As New DataVisualization.Charting.Chart
    Public lblSignal_Name As New Label
    Public lblSignal_SignalShape As New Label
    Public lblSignal_Frequency As New Label
    ''' <summary>
    ''' Value labels and unit labels are separate controls, so updating a value does not change its
    ''' unit label.
    ''' </summary>
    Public lblSignal_AmplitudeOP As New Label
    Public lblSignal_AmplitudePP As New Label
    Public lblSignal_AmplitudeRMS As New Label
    Public lblSignal_DCOffset As New Label
    Public lblSignal_KeyAngle As New Label
    Public lblSignal_KeyPulseLength As New Label
    Public lblSignal_KeyLevelHigh As New Label
    Public lblSignal_KeyLevelLow As New Label
    Public lblSignal_SignalShape_Value As New Label
    Public lblSignal_Frequency_Value As New Label
    Public lblSignal_AmplitudeOP_Value As New Label
    Public lblSignal_AmplitudePP_Value As New Label
    Public lblSignal_AmplitudeRMS_Value As New Label
    Public lblSignal_DCOffset_Value As New Label
    Public lblSignal_KeyAngle_Value As New Label
    Public lblSignal_KeyPulseLength_Value As New Label
    Public lblSignal_KeyLevelHigh_Value As New Label
    Public lblSignal_KeyLevelLow_Value As New Label
    Public lblSignal_Frequency_Unit As New Label
    Public lblSignal_AmplitudeOP_Unit As New Label
    Public lblSignal_AmplitudePP_Unit As New Label
    Public lblSignal_AmplitudeRMS_Unit As New Label
    Public lblSignal_DCOffset_Unit As New Label
    Public lblSignal_KeyAngle_Unit As New Label
    Public lblSignal_KeyPulseLength_Unit As New Label
    Public lblSignal_KeyLevelHigh_Unit As New Label
    Public lblSignal_KeyLevelLow_Unit As New Label

    'Sensor
    Public gboxSensor As New GroupBox
    ''' <summary>
    ''' A new ListView uses the LargeIcon view. Columns show only once View is set to Details.
    ''' </summary>
    Public lstviewSensor As New ListView
    Public panSensorEdit As New Panel
    ''' <summary>
    ''' Sensitivity is entered as free text, so it must be parsed into a number. Parsing depends on
    ''' the decimal separator in use.
    ''' </summary>
    Public txtSensor_Edit_Name As New TextBox
    Public txtSensor_Edit_Sensitivity As New TextBox
    ''' <summary>
    ''' The sensor edit combo boxes start empty, like all combo boxes here.
    ''' </summary>
    Public cboxSensor_Edit_Active As New ComboBox
    Public cboxSensor_Edit_INType As New ComboBox
    Public cboxSensor_Edit_INUnit As New ComboBox
    Public cboxSensor_Edit_OUTUnit As New ComboBox
    Public btnSensor_Save As New Button
    Public btnSensor_Load As New Button
    Public btnSensor_Edit As New Button
    Public btnSensor_Change As New Button
    Public btnSensor_Insert As New Button
    Public btnSensor_Delete As New Button
    Public btnSensor_Clear As New Button
    ''' <summary>
    ''' Each sensor button exists from startup, and none acts until a handler is attached.
    ''' </summary>
    Public btnSensor_Default As New Button

    'RampSetup
    Public gboxRampSetup As New GroupBox
    ''' <summary>
    ''' The create button starts with no handler attached.
    ''' </summary>
    Public btnRampSetup_Create As New Button
    Public cboxRampSetup_Type As New ComboBox
    Public lblRampSetup_Sensor As New Label
    Public lblRampSetup_Sensitivity As New Label
    Public lblRampSetup_Input As New Label
    Public lblRampSetup_Input_Info As New Label
    Public lblRampSetup_Output As New Label
    Public lblRampSetup_Output_Info As New Label
    Public lblRampSetup_Frequency As New Label
    Public lblRampSetup_Voltage As New Label
    Public lblRampSetup_Voltage_Min As New Label
    Public lblRampSetup_Voltage_Max As New Label
    Public lblRampSetup_Value As New Label
    Public lblRampSetup_Value_Min As New Label
    Public lblRampSetup_Value_Max As New Label
    Public lblRampSetup_ValueLimit As New Label
    Public lblRampSetup_Value_Alert_Positive As New Label
    Public lblRampSetup_Value_Danger_Positive As New Label
    Public lblRampSetup_Value_Alert_Negative As New Label
    Public lblRampSetup_Value_Danger_Negative As New Label
    Public lblRampSetup_Tolerance As New Label
    Public lblRampSetup_Inversion As New Label
    Public lblRampSetupUnit_Sensitivity As New Label
    Public lblRampSetupUnit_Frequency As New Label
    Public lblRampSetupUnit_Voltage As New Label
    Public lblRampSetupUnit_Value As New Label
    Public lblRampSetupUnit_ValueLimit As New Label
    Public lblRampSetupUnit_Tolerance As New Label

    Public cboxRampSetup_Sensor As New ComboBox
    Public cboxRampSetup_Input As New ComboBox
    Public cboxRampSetup_Output As New ComboBox
    ''' <summary>
    ''' The sensitivity control has the default DecimalPlaces of 0, so fractional sensitivities show
    ''' rounded until DecimalPlaces is raised.
    ''' </summary>
    Public numRampSetup_Sensitivity As New NumericUpDown
    Public numRampSetup_Frequency As New NumericUpDown
    Public numRampSetup_Voltage_Min As New NumericUpDown
    Public numRampSetup_Voltage_Max As New NumericUpDown
    Public numRampSetup_Value_Min As New NumericUpDown
    Public numRampSetup_Value_Max As New NumericUpDown
    ''' <summary>
    ''' The four limit controls default to 0 to 100, so the negative alert and danger limits need
    ''' Minimum lowered first.
    ''' </summary>
    Public numRampSetup_ValueLimit_AlertPos As New NumericUpDown
    Public numRampSetup_ValueLimit_AlertNeg As New NumericUpDown
    Public numRampSetup_ValueLimit_DangerPos As New NumericUpDown
    Public numRampSetup_ValueLimit_DangerNeg As New NumericUpDown
    Public numRampSetup_Tolerance As New NumericUpDown

    ''' <summary>
    ''' Both check boxes start unchecked.
    ''' </summary>
    Public chkboxRampSetup_Tolerance As New CheckBox
    Public chkboxRampSetup_Inversion As New CheckBox

    ''' <summary>
    ''' 6 by 2 and 5 by 2 slots of check boxes, all Nothing until filled.
    ''' </summary>
    Public chkboxRampSetup_Value(5, 1) As CheckBox
    ''' <summary>
    ''' The value limit table is 5 by 2, one row smaller than chkboxRampSetup_Value at 6 by 2.
    ''' </summary>
    Public chkboxRampSetup_ValueLimit(4, 1) As CheckBox

    'RampConfiguration
    Public panModeSignal_Ramp(5, 1) As Panel
    ''' <summary>
    ''' These panel tables are declared without New, so each slot needs its own Panel before use.
    ''' Reading a property of an empty slot throws NullReferenceException.
    ''' </summary>
    Public panModeSignalDC_Ramp(5, 1) As Panel
    Public panModeSpeed_Ramp(5, 1) As Panel
    Public panModeCurrentDC_Ramp(5, 1) As Panel
    Public panModeCurrent_Ramp(5, 1) As Panel

    ''' <summary>
    ''' The signal, signal DC and current label tables are 6 by 11, speed is 6 by 4 and current DC
    ''' is 6 by 2. Every slot starts as Nothing, and an index past these bounds throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public lblModeSignal_Ramp(5, 10) As Label
    ''' <summary>
    ''' The signal DC table is 6 by 11, the same size as the signal table.
    ''' </summary>
    Public lblModeSignalDC_Ramp(5, 10) As Label
    ''' <summary>
    ''' The speed table's second index runs 0 to 3 only. Index 4 throws IndexOutOfRangeException.
    ''' </summary>
    Public lblModeSpeed_Ramp(5, 3) As Label
    ''' <summary>
    ''' Current DC allows only column indices 0 and 1.
    ''' </summary>
    Public lblModeCurrentDC_Ramp(5, 1) As Label
    Public lblModeCurrent_Ramp(5, 10) As Label

    ''' <summary>
    ''' Button, check box and label tables for every mode are 6 by 2, and every slot starts as
    ''' Nothing until assigned.
    ''' </summary>
    Public btnModeSignal_RampStep(5, 1) As Button
    ''' <summary>
    ''' These button tables, like the signal one, have row 0 to 5 and column 0 to 1.
    ''' </summary>
    Public btnModeSignalDC_RampStep(5, 1) As Button
    Public btnModeSpeed_RampStep(5, 1) As Button
    Public btnModeCurrentDC_RampStep(5, 1) As Button
    Public btnModeCurrent_RampStep(5, 1) As Button

    ''' <summary>
    ''' Check box slots stay Nothing until a CheckBox is stored in them. Reading Checked on an empty
    ''' slot throws NullReferenceException.
    ''' </summary>
    Public chkboxModeSignal_RampStep(5, 1) As CheckBox
    Public chkboxModeSignalDC_RampStep(5, 1) As CheckBox
    Public chkboxModeSpeed_RampStep(5, 1) As CheckBox
    Public chkboxModeCurrentDC_RampStep(5, 1) As CheckBox
    Public chkboxModeCurrent_RampStep(5, 1) As CheckBox

    ''' <summary>
    ''' The step label tables are 6 by 2 for every mode.
    ''' </summary>
    Public lblModeSignal_RampStep(5, 1) As Label
    Public lblModeSignalDC_RampStep(5, 1) As Label
    Public lblModeSpeed_RampStep(5, 1) As Label
    Public lblModeCurrentDC_RampStep(5, 1) As Label
    Public lblModeCurrent_RampStep(5, 1) As Label

    ''' <summary>
    ''' The info label tables use the same 6 by 2 shape as the step labels.
    ''' </summary>
    Public lblModeSignal_RampStepInfo(5, 1) As Label
    Public lblModeSignalDC_RampStepInfo(5, 1) As Label
    Public lblModeSpeed_RampStepInfo(5, 1) As Label
    Public lblModeCurrentDC_RampStepInfo(5, 1) As Label
    Public lblModeCurrent_RampStepInfo(5, 1) As Label

    ''' <summary>
    ''' The ramp configuration group starts empty, with no child controls.
    ''' </summary>
    Public gboxRampConfiguration As New GroupBox

    Public lblRampConfiguration_Position As New Label
    Public lblRampConfiguration_Position_Value As New Label
    Public lblRampConfiguration_DateTime As New Label
    Public lblRampConfiguration_DateTime_Value As New Label
    Public lblRampConfiguration_Description As New Label
    ''' <summary>
    ''' A new TextBox is single-line, so a description with line breaks needs Multiline set before
    ''' it can be shown that way.
    ''' </summary>
    Public txtRampConfiguration_Description As New TextBox
    Public lblRampConfiguration_StepTotal As New Label
    Public lblRampConfiguration_TimeTotal As New Label
    Public lblRampConfiguration_TimeStep As New Label
    ''' <summary>
    ''' The step total control defaults to a Maximum of 100. arrRampConfiguration is sized from
    ''' My.Settings, so the two limits are separate and must be kept consistent by whoever sets
    ''' Maximum.
    ''' </summary>
    Public numRampConfiguration_StepTotal As New NumericUpDown
    ''' <summary>
    ''' The total time control holds a Decimal, while sTimeTotal is UInt16. A fraction is rounded
    ''' when copied, with halves to even.
    ''' </summary>
    Public numRampConfiguration_TimeTotal As New NumericUpDown
    ''' <summary>
    ''' With the default DecimalPlaces of 0, the time step control shows and accepts only whole
    ''' numbers, although sTimeStep is a Single.
    ''' </summary>
    Public numRampConfiguration_TimeStep As New NumericUpDown
    Public lblRampConfigurationUnit_StepTotal As New Label
    Public lblRampConfigurationUnit_TimeTotal As New Label
    Public lblRampConfigurationUnit_TimeStep As New Label
    Public lblRampConfiguration_Mode As New Label

    ''' <summary>
    ''' The start and stop buttons are separate controls with no link between them in this module.
    ''' </summary>
    Public btnRampConfiguration_Start As New Button
    Public btnRampConfiguration_Stop As New Button
    Public btnRampConfiguration_StepUse As New Button
    Public btnRampConfiguration_StepInsert As New Button
    Public btnRampConfiguration_StepDelete As New Button
    Public btnRampConfiguration_RampClear As New Button
    Public btnRampConfiguration_RampOverview As New Button

    ''' <summary>
    ''' The four picture boxes start with no image.
    ''' </summary>
    Public pboxRampConfiguration_Mode_Cycle_A As New PictureBox
    Public pboxRampConfiguration_Mode_Cycle_B As New PictureBox
    Public pboxRampConfiguration_Mode_NormalReverse_A As New PictureBox
    Public pboxRampConfiguration_Mode_NormalReverse_B As New PictureBox

    ''' <summary>
    ''' The two panels start empty, with no child controls.
    ''' </summary>
    Public panRampConfiguration_Mode_NormalCycle As New Panel
    Public panRampConfiguration_Mode_BasicAdvanced As New Panel

    ''' <summary>
    ''' RadioButton auto-exclusion works per parent container. These four buttons form two
    ''' independent choices only if each pair sits in its own parent; placed in one parent, checking
    ''' any of them clears the other three.
    ''' </summary>
    Public rbtnRampConfiguration_Mode_Cycle As New RadioButton
    ''' <summary>
    ''' A new RadioButton starts unchecked, so all four ramp mode buttons are unchecked at startup.
    ''' </summary>
    Public rbtnRampConfiguration_Mode_NormalReverse As New RadioButton
    Public rbtnRampConfiguration_Mode_Basic As New RadioButton
    Public rbtnRampConfiguration_Mode_Advanced As New RadioButton

    ''' <summary>
    ''' A new TrackBar has Minimum 0 and Maximum 10. Setting Value outside that range throws
    ''' ArgumentOutOfRangeException, so Maximum must be raised before positions past 10 are used.
    ''' </summary>
    Public trackbarRampConfiguration_Position As New TrackBar
    ''' <summary>
    ''' The up and down buttons start with no handler attached.
    ''' </summary>
    Public btnRampConfiguration_Position_Up As New Button
    Public btnRampConfiguration_Position_Down As New Button

    'RampOverview
    Public gboxRampOverview As New GroupBox
    ''' <summary>
    ''' The ramp overview chart starts with empty chart areas and series.
    ''' </summary>
    Public chrtRampOverview As New DataVisualization.Charting.Chart

    'VibrationCalculator
    Public gboxVibrationCalculator As New GroupBox

    Public lblVibrationCalculator_Input As New Label
    Public lblVibrationCalculator_Input_Unit As New Label
    Public lblVibrationCalculator_Input_Type As New Label
    Public lblVibrationCalculator_Input_Speed As New Label
    Public lblVibrationCalculator_Input_Value As New Label

    ''' <summary>
    ''' The four vibration combo boxes start empty, with SelectedIndex -1.
    ''' </summary>
    Public cboxVibrationCalculator_Input_Unit As New ComboBox
    Public cboxVibrationCalculator_Input_Type As New ComboBox
    Public cboxVibrationCalculator_Input_Speed As New ComboBox
    Public cboxVibrationCalculator_Input_Value As New ComboBox

    ''' <summary>
    ''' The value control defaults to 0 to 100 with no decimal places, so small or large inputs need
    ''' new limits first.
    ''' </summary>
    Public numVibrationCalculator_Input_Value As New NumericUpDown
    ''' <summary>
    ''' The speed input is a separate control from the value input, with its own default 0 to 100
    ''' range.
    ''' </summary>
    Public numVibrationCalculator_Input_ValueSpeed As New NumericUpDown

    Public lblVibrationCalculator_Unit_Speed As New Label
    Public lblVibrationCalculator_Unit_Value As New Label

    ''' <summary>
    ''' The metric and imperial headings are separate labels from the value grid below.
    ''' </summary>
    Public lblVibrationCalculator_Value_Metric As New Label
    Public lblVibrationCalculator_Value_Imperial As New Label

    Public lblVibrationCalculator_Value_Metric_RMS As New Label
    Public lblVibrationCalculator_Value_Metric_OP As New Label
    Public lblVibrationCalculator_Value_Metric_PP As New Label
    Public lblVibrationCalculator_Value_Imperial_RMS As New Label
    Public lblVibrationCalculator_Value_Imperial_OP As New Label
    Public lblVibrationCalculator_Value_Imperial_PP As New Label

    Public lblVibrationCalculator_Value_Displacement As New Label
    Public lblVibrationCalculator_Value_Velocity As New Label
    Public lblVibrationCalculator_Value_Acceleration As New Label
    Public lblVibrationCalculator_Value_Acceleration_G As New Label

    Public lblVibrationCalculator_Unit_Metric_Displacement As New Label
    Public lblVibrationCalculator_Unit_Metric_Velocity As New Label
    Public lblVibrationCalculator_Unit_Metric_Acceleration As New Label
    Public lblVibrationCalculator_Unit_Metric_Acceleration_G As New Label

    Public lblVibrationCalculator_Unit_Imperial_Displacement As New Label
    Public lblVibrationCalculator_Unit_Imperial_Velocity As New Label
    Public lblVibrationCalculator_Unit_Imperial_Acceleration As New Label
    Public lblVibrationCalculator_Unit_Imperial_Acceleration_G As New Label

    ''' <summary>
    ''' Twelve metric labels form a 4 by 3 grid: displacement, velocity, acceleration and
    ''' acceleration G, each as RMS, OP and PP.
    ''' </summary>
    Public lblVibrationCalculator_Value_Metric_Displacement_RMS As New Label
    Public lblVibrationCalculator_Value_Metric_Displacement_OP As New Label
    Public lblVibrationCalculator_Value_Metric_Displacement_PP As New Label
    Public lblVibrationCalculator_Value_Metric_Velocity_RMS As New Label
    Public lblVibrationCalculator_Value_Metric_Velocity_OP As New Label
    Public lblVibrationCalculator_Value_Metric_Velocity_PP As New Label
    Public lblVibrationCalculator_Value_Metric_Acceleration_RMS As New Label
    Public lblVibrationCalculator_Value_Metric_Acceleration_OP As New Label
    Public lblVibrationCalculator_Value_Metric_Acceleration_PP As New Label
    Public lblVibrationCalculator_Value_Metric_Acceleration_G_RMS As New Label
    Public lblVibrationCalculator_Value_Metric_Acceleration_G_OP As New Label
    Public lblVibrationCalculator_Value_Metric_Acceleration_G_PP As New Label

    ''' <summary>
    ''' The imperial grid has the same twelve labels in the same order as the metric grid.
    ''' </summary>
    Public lblVibrationCalculator_Value_Imperial_Displacement_RMS As New Label
    Public lblVibrationCalculator_Value_Imperial_Displacement_OP As New Label
    Public lblVibrationCalculator_Value_Imperial_Displacement_PP As New Label
    Public lblVibrationCalculator_Value_Imperial_Velocity_RMS As New Label
    Public lblVibrationCalculator_Value_Imperial_Velocity_OP As New Label
    Public lblVibrationCalculator_Value_Imperial_Velocity_PP As New Label
    Public lblVibrationCalculator_Value_Imperial_Acceleration_RMS As New Label
    Public lblVibrationCalculator_Value_Imperial_Acceleration_OP As New Label
    Public lblVibrationCalculator_Value_Imperial_Acceleration_PP As New Label
    Public lblVibrationCalculator_Value_Imperial_Acceleration_G_RMS As New Label
    Public lblVibrationCalculator_Value_Imperial_Acceleration_G_OP As New Label
    Public lblVibrationCalculator_Value_Imperial_Acceleration_G_PP As New Label

    Public lblVibrationCalculator_Output_Speed As New Label

    Public lblVibrationCalculator_Unit_Speed_RPM As New Label
    Public lblVibrationCalculator_Unit_Speed_Frequency As New Label

    ''' <summary>
    ''' The RPM and frequency value labels are separate, so each must be updated on its own.
    ''' </summary>
    Public lblVibrationCalculator_Value_Speed_RPM As New Label
    Public lblVibrationCalculator_Value_Speed_Frequency As New Label

    ''' <summary>
    ''' The convert button starts with no handler attached.
    ''' </summary>
    Public btnVibrationCalculator_Convert As New Button

    'Hardware
    Public gboxHardware As New GroupBox
    ''' <summary>
    ''' The hardware labels start with empty text until assigned.
    ''' </summary>
    Public lblHardware_Firmware As New Label
    Public lblHardware_Firmware_Value As New Label
    Public lblHardware_SerialNumber As New Label
    Public lblHardware_SerialNumber_Value As New Label
    Public lblHardware_Calibration As New Label
    Public lblHardware_Calibration_Value As New Label
    Public lblHardware_DefaultFunction As New Label
    Public lblHardware_DefaultFunction_Value As New Label
    Public lblHardware_UserFunction As New Label
    Public lblHardware_UserFunction_Value As New Label
    Public lblHardware_RampTime As New Label
    Public lblHardware_PeriodLimit As New Label
    Public lblHardware_Watchdog As New Label
    Public lblHardware_RampTime_Unit As New Label
    Public lblHardware_PeriodLimit_Unit As New Label
    Public lblHardware_WatchDog_Unit As New Label
    ''' <summary>
    ''' The watchdog control defaults to 0 to 100, while genHardwareWatchDog is UInt32. Values above
    ''' 100 need Maximum raised first.
    ''' </summary>
    Public numHardware_WatchDog As New NumericUpDown
    Public numHardware_PeriodLimit As New NumericUpDown
    ''' <summary>
    ''' The ramp time control has the same default limits as the watchdog control.
    ''' </summary>
    Public numHardware_RampTime As New NumericUpDown
    ''' <summary>
    ''' Linear and exponential buttons exclude each other only once both are added to the same
    ''' parent.
    ''' </summary>
    Public rbtnHardware_RampTime_Linear As New RadioButton
    Public rbtnHardware_RampTime_Exponential As New RadioButton
    ''' <summary>
    ''' The firmware button starts with no handler attached.
    ''' </summary>
    Public btnHardware_Firmware As New Button

    'Configuration
    Public gboxConfiguration As New GroupBox
    ''' <summary>
    ''' The configuration labels start empty until text is assigned.
    ''' </summary>
    Public lblConfiguration_FolderConfiguration As New Label
    Public lblConfiguration_FolderLog As New Label
    Public lblConfiguration_DefaultFileConfiguration As New Label
    Public lblConfiguration_DefaultFileSensor As New Label

    Public lblConfiguration_FolderConfiguration_Value As New Label
    Public lblConfiguration_FolderLog_Value As New Label
    Public lblConfiguration_DefaultFileConfiguration_Value As New Label
    Public lblConfiguration_DefaultFileSensor_Value As New Label
    ''' <summary>
    ''' Both default file check boxes start unchecked.
    ''' </summary>
    Public chkboxConfiguration_DefaultFileConfiguration As New CheckBox
    Public chkboxConfiguration_DefaultFileSensor As New CheckBox
    Public btnConfiguration_Folder_Configuration As New Button
    Public btnConfiguration_Folder_Log As New Button
    Public btnConfiguration_DefaultFileConfiguration As New Button
    Public btnConfiguration_DefaultFileSensor As New Button

    'Administration
    Public gboxAdministration_Hardware As New GroupBox
    ''' <summary>
    ''' The administration group boxes start empty, with no child controls.
    ''' </summary>
    Public gboxAdministration_Calibration As New GroupBox
    Public gboxAdministration_UserFunction As New GroupBox
    Public gboxAdministration_Firmware As New GroupBox
    Public gboxAdministration_Command As New GroupBox
    Public gboxAdministration_XML As New GroupBox

    'Firmware
    Public lblAdministration_Firmware As New Label
    Public lblAdministration_Firmware_Value As New Label
    Public lblAdministration_SerialNumber As New Label
    Public lblAdministration_SerialNumber_Value As New Label
    ''' <summary>
    ''' The serial number is typed as free text, and a new TextBox places no limit on its format.
    ''' </summary>
    Public txtAdministration_SerialNumber As New TextBox

    Public lblAdministration_FactoryReset As New Label
    Public btnAdministration_SerialNumber As New Button
    Public btnAdministration_FactoryReset As New Button
    Public btnAdministration_DefaultFunction As New Button

    Public lblAdministration_Calibration As New Label
    Public lblAdministration_Calibration_CoefMulti As New Label
    Public lblAdministration_Calibration_CoefAdd As New Label
    Public lblAdministration_Calibration_Frequency As New Label
    Public lblAdministration_Calibration_Amplitude As New Label
    Public lblAdministration_Calibration_DCOffset As New Label
    Public lblAdministration_Calibration_Current As New Label
    Public lblAdministration_CalibrationUnit_Frequency As New Label
    Public lblAdministration_CalibrationUnit_Amplitude As New Label
    Public lblAdministration_CalibrationUnit_DCOffset As New Label
    Public lblAdministration_CalibrationUnit_Current As New Label
    ''' <summary>
    ''' Eight calibration controls cover four quantities, each with a multiplier and an additive
    ''' coefficient. A negative additive coefficient cannot be entered until Minimum is lowered
    ''' below its default of 0.
    ''' </summary>
    Public numAdministration_Calibration_Frequency_CoefMulti As New NumericUpDown
    Public numAdministration_Calibration_Frequency_CoefAdd As New NumericUpDown
    Public numAdministration_Calibration_Amplitude_CoefMulti As New NumericUpDown
    Public numAdministration_Calibration_Amplitude_CoefAdd As New NumericUpDown
    Public numAdministration_Calibration_DCOffset_CoefMulti As New NumericUpDown
    Public numAdministration_Calibration_DCOffset_CoefAdd As New NumericUpDown
    Public numAdministration_Calibration_Current_CoefMulti As New NumericUpDown
    Public numAdministration_Calibration_Current_CoefAdd As New NumericUpDown
    ''' <summary>
    ''' The calibration and reset buttons are separate controls and share no state here.
    ''' </summary>
    Public btnAdministration_Calibration As New Button
    Public btnAdministration_Calibration_Reset As New Button

    ''' <summary>
    ''' The user function chart starts with no chart area or series.
    ''' </summary>
    Public chrtAdministration_UserFunction As New DataVisualization.Charting.Chart
    Public btnAdministration_UserFunction_Default As New Button
    Public btnAdministration_UserFunction_Load As New Button
    ''' <summary>
    ''' Written with a capital S in USerFunction. VB identifiers are case-insensitive, so
    ''' btnAdministration_UserFunction_Normalize names this same field.
    ''' </summary>
    Public btnAdministration_USerFunction_Normalize As New Button
    Public btnAdministration_UserFunction As New Button

    Public lblAdministration_Command As New Label
    Public lblAdministration_Command_Response As New Label
    ''' <summary>
    ''' The command combo box starts empty, with SelectedIndex -1.
    ''' </summary>
    Public cboxAdministration_Command As New ComboBox
    Public txtAdministration_Command As New TextBox
    Public btnAdministration_Command As New Button

    ''' <summary>
    ''' The firmware list view starts in LargeIcon view, so its columns show only after View is set
    ''' to Details.
    ''' </summary>
    Public lstviewAdministration_Firmware As New ListView
    Public btnAdministration_Firmware As New Button
    Public btnAdministration_Firmware_GetList As New Button
    Public btnAdministration_Firmware_GetFile As New Button
    ''' <summary>
    ''' A RichTextBox has both Text and Rtf. XML placed through Text stays plain text, while Rtf
    ''' expects rich text markup.
    ''' </summary>
    Public txtAdministration_XML As New RichTextBox
    ''' <summary>
    ''' The download, load, save and upload buttons start with no handlers attached.
    ''' </summary>
    Public btnAdministration_XML_Download As New Button
    Public btnAdministration_XML_Load As New Button
    Public btnAdministration_XML_Save As New Button
    Public btnAdministration_XML_Upload As New Button
End Module
