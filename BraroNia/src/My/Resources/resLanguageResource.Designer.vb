Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class resLanguageResource

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("BraroNia.resLanguageResource", GetType(resLanguageResource).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property Administration_Calibration_Amplitude() As String
            Get
                Return ResourceManager.GetString("Administration_Calibration_Amplitude", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Calibration_CoefAdd() As String
            Get
                Return ResourceManager.GetString("Administration_Calibration_CoefAdd", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Calibration_CoefMulti() As String
            Get
                Return ResourceManager.GetString("Administration_Calibration_CoefMulti", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Calibration_Current() As String
            Get
                Return ResourceManager.GetString("Administration_Calibration_Current", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Calibration_DCOffset() As String
            Get
                Return ResourceManager.GetString("Administration_Calibration_DCOffset", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Calibration_description() As String
            Get
                Return ResourceManager.GetString("Administration_Calibration_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Calibration_Frequency() As String
            Get
                Return ResourceManager.GetString("Administration_Calibration_Frequency", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Calibration_Function() As String
            Get
                Return ResourceManager.GetString("Administration_Calibration_Function", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Calibration_Read() As String
            Get
                Return ResourceManager.GetString("Administration_Calibration_Read", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Calibration_Reset() As String
            Get
                Return ResourceManager.GetString("Administration_Calibration_Reset", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Calibration_Update() As String
            Get
                Return ResourceManager.GetString("Administration_Calibration_Update", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Command() As String
            Get
                Return ResourceManager.GetString("Administration_Command", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Command_Clear() As String
            Get
                Return ResourceManager.GetString("Administration_Command_Clear", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Command_description() As String
            Get
                Return ResourceManager.GetString("Administration_Command_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Command_Send() As String
            Get
                Return ResourceManager.GetString("Administration_Command_Send", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Command_Use() As String
            Get
                Return ResourceManager.GetString("Administration_Command_Use", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Firmware_description() As String
            Get
                Return ResourceManager.GetString("Administration_Firmware_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Firmware_File() As String
            Get
                Return ResourceManager.GetString("Administration_Firmware_File", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Firmware_List() As String
            Get
                Return ResourceManager.GetString("Administration_Firmware_List", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Firmware_Update() As String
            Get
                Return ResourceManager.GetString("Administration_Firmware_Update", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_form() As String
            Get
                Return ResourceManager.GetString("Administration_form", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Hardware_description() As String
            Get
                Return ResourceManager.GetString("Administration_Hardware_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Hardware_FactoryReset() As String
            Get
                Return ResourceManager.GetString("Administration_Hardware_FactoryReset", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Hardware_Firmware() As String
            Get
                Return ResourceManager.GetString("Administration_Hardware_Firmware", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Hardware_SerialNumber() As String
            Get
                Return ResourceManager.GetString("Administration_Hardware_SerialNumber", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_Hardware_SerialNumber_Update() As String
            Get
                Return ResourceManager.GetString("Administration_Hardware_SerialNumber_Update", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_UserFunction_description() As String
            Get
                Return ResourceManager.GetString("Administration_UserFunction_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_XML_description() As String
            Get
                Return ResourceManager.GetString("Administration_XML_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_XML_Download() As String
            Get
                Return ResourceManager.GetString("Administration_XML_Download", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_XML_Load() As String
            Get
                Return ResourceManager.GetString("Administration_XML_Load", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_XML_Save() As String
            Get
                Return ResourceManager.GetString("Administration_XML_Save", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Administration_XML_Upload() As String
            Get
                Return ResourceManager.GetString("Administration_XML_Upload", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Communication_button_Close() As String
            Get
                Return ResourceManager.GetString("Communication_button_Close", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Communication_button_Open() As String
            Get
                Return ResourceManager.GetString("Communication_button_Open", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Communication_button_Scan() As String
            Get
                Return ResourceManager.GetString("Communication_button_Scan", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Communication_description() As String
            Get
                Return ResourceManager.GetString("Communication_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Communication_label_COMPort() As String
            Get
                Return ResourceManager.GetString("Communication_label_COMPort", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Configuration_button_Open() As String
            Get
                Return ResourceManager.GetString("Configuration_button_Open", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Configuration_button_Select() As String
            Get
                Return ResourceManager.GetString("Configuration_button_Select", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Configuration_description() As String
            Get
                Return ResourceManager.GetString("Configuration_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Configuration_FileConfiguration() As String
            Get
                Return ResourceManager.GetString("Configuration_FileConfiguration", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Configuration_FileSensor() As String
            Get
                Return ResourceManager.GetString("Configuration_FileSensor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Configuration_FolderConfiguration() As String
            Get
                Return ResourceManager.GetString("Configuration_FolderConfiguration", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Configuration_FolderLog() As String
            Get
                Return ResourceManager.GetString("Configuration_FolderLog", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Configuration_form() As String
            Get
                Return ResourceManager.GetString("Configuration_form", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Download_description() As String
            Get
                Return ResourceManager.GetString("Download_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Download_File_EXE() As String
            Get
                Return ResourceManager.GetString("Download_File_EXE", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Download_File_Setup() As String
            Get
                Return ResourceManager.GetString("Download_File_Setup", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Download_form() As String
            Get
                Return ResourceManager.GetString("Download_form", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Download_Version_Current() As String
            Get
                Return ResourceManager.GetString("Download_Version_Current", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Download_Version_Last() As String
            Get
                Return ResourceManager.GetString("Download_Version_Last", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Form_button_Cancel() As String
            Get
                Return ResourceManager.GetString("Form_button_Cancel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Form_button_OK() As String
            Get
                Return ResourceManager.GetString("Form_button_OK", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Hardware_Calibration() As String
            Get
                Return ResourceManager.GetString("Hardware_Calibration", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Hardware_DefaultFunction() As String
            Get
                Return ResourceManager.GetString("Hardware_DefaultFunction", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Hardware_Firmware() As String
            Get
                Return ResourceManager.GetString("Hardware_Firmware", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Hardware_PeriodLimit() As String
            Get
                Return ResourceManager.GetString("Hardware_PeriodLimit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Hardware_RampTime() As String
            Get
                Return ResourceManager.GetString("Hardware_RampTime", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Hardware_RampTime_Exponential() As String
            Get
                Return ResourceManager.GetString("Hardware_RampTime_Exponential", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Hardware_RampTime_Linear() As String
            Get
                Return ResourceManager.GetString("Hardware_RampTime_Linear", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Hardware_SerialNumber() As String
            Get
                Return ResourceManager.GetString("Hardware_SerialNumber", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Hardware_UserFunction() As String
            Get
                Return ResourceManager.GetString("Hardware_UserFunction", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Hardware_WatchDog() As String
            Get
                Return ResourceManager.GetString("Hardware_WatchDog", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_About() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_About", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Exit() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Exit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Help() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Help", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Language() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Language", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Language_CZ() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Language_CZ", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Language_DE() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Language_DE", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Language_EN() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Language_EN", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Language_ES() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Language_ES", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Log() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Log", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Ramp() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Ramp", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Setting() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Setting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Setting_Administration() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Setting_Administration", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Setting_DefaultFile() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Setting_DefaultFile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Setting_DefaultHW() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Setting_DefaultHW", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Setting_DefaultSW() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Setting_DefaultSW", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Setting_Load() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Setting_Load", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Setting_Save() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Setting_Save", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Units() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Units", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Units_Imperial() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Units_Imperial", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Units_Metric() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Units_Metric", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogFile_menu_Update() As String
            Get
                Return ResourceManager.GetString("LogFile_menu_Update", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_About() As String
            Get
                Return ResourceManager.GetString("Menu_About", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Exit() As String
            Get
                Return ResourceManager.GetString("Menu_Exit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Help() As String
            Get
                Return ResourceManager.GetString("Menu_Help", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Language() As String
            Get
                Return ResourceManager.GetString("Menu_Language", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Language_CZ() As String
            Get
                Return ResourceManager.GetString("Menu_Language_CZ", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Language_DE() As String
            Get
                Return ResourceManager.GetString("Menu_Language_DE", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Language_EN() As String
            Get
                Return ResourceManager.GetString("Menu_Language_EN", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Language_ES() As String
            Get
                Return ResourceManager.GetString("Menu_Language_ES", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Log() As String
            Get
                Return ResourceManager.GetString("Menu_Log", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_RampSetup() As String
            Get
                Return ResourceManager.GetString("Menu_RampSetup", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Setting() As String
            Get
                Return ResourceManager.GetString("Menu_Setting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Setting_Administration() As String
            Get
                Return ResourceManager.GetString("Menu_Setting_Administration", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Setting_LoadFromFile() As String
            Get
                Return ResourceManager.GetString("Menu_Setting_LoadFromFile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Setting_SaveDefault_FILE() As String
            Get
                Return ResourceManager.GetString("Menu_Setting_SaveDefault_FILE", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Setting_SaveDefault_HW() As String
            Get
                Return ResourceManager.GetString("Menu_Setting_SaveDefault_HW", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Setting_SaveDefault_SW() As String
            Get
                Return ResourceManager.GetString("Menu_Setting_SaveDefault_SW", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Setting_SaveToFile() As String
            Get
                Return ResourceManager.GetString("Menu_Setting_SaveToFile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Units() As String
            Get
                Return ResourceManager.GetString("Menu_Units", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Units_Imperial() As String
            Get
                Return ResourceManager.GetString("Menu_Units_Imperial", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Units_Metric() As String
            Get
                Return ResourceManager.GetString("Menu_Units_Metric", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Update() As String
            Get
                Return ResourceManager.GetString("Menu_Update", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Window() As String
            Get
                Return ResourceManager.GetString("Menu_Window", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Window_Big() As String
            Get
                Return ResourceManager.GetString("Menu_Window_Big", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Window_Medium() As String
            Get
                Return ResourceManager.GetString("Menu_Window_Medium", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Window_Small() As String
            Get
                Return ResourceManager.GetString("Menu_Window_Small", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_Amplitude_0P() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_Amplitude_0P", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_Amplitude_PP() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_Amplitude_PP", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_Amplitude_RMS() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_Amplitude_RMS", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_DCOffset() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_DCOffset", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_description() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_Frequency() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_Frequency", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_KeyAngle() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_KeyAngle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_KeyLevel_Base() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_KeyLevel_Base", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_KeyLevel_Pulse() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_KeyLevel_Pulse", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_KeyPulseLength() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_KeyPulseLength", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_Order() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_Order", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_Output_DC() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_Output_DC", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_Output_DC_AC() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_Output_DC_AC", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_Output_DC_AC_KPActive() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_Output_DC_AC_KPActive", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_Output_DC_AC_KPPassive() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_Output_DC_AC_KPPassive", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_Range() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_Range", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_SignalShape() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_SignalShape", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_Step() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_Step", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrent_text() As String
            Get
                Return ResourceManager.GetString("ModeCurrent_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrentDC_Calculator_description() As String
            Get
                Return ResourceManager.GetString("ModeCurrentDC_Calculator_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrentDC_Calculator_Input() As String
            Get
                Return ResourceManager.GetString("ModeCurrentDC_Calculator_Input", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrentDC_Calculator_Output() As String
            Get
                Return ResourceManager.GetString("ModeCurrentDC_Calculator_Output", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrentDC_Calculator_Output_Max() As String
            Get
                Return ResourceManager.GetString("ModeCurrentDC_Calculator_Output_Max", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrentDC_Calculator_Output_Min() As String
            Get
                Return ResourceManager.GetString("ModeCurrentDC_Calculator_Output_Min", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrentDC_Calculator_Output_Percentage() As String
            Get
                Return ResourceManager.GetString("ModeCurrentDC_Calculator_Output_Percentage", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrentDC_Calculator_Output_Unit() As String
            Get
                Return ResourceManager.GetString("ModeCurrentDC_Calculator_Output_Unit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrentDC_Current() As String
            Get
                Return ResourceManager.GetString("ModeCurrentDC_Current", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrentDC_description() As String
            Get
                Return ResourceManager.GetString("ModeCurrentDC_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrentDC_Range() As String
            Get
                Return ResourceManager.GetString("ModeCurrentDC_Range", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrentDC_Step() As String
            Get
                Return ResourceManager.GetString("ModeCurrentDC_Step", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeCurrentDC_text() As String
            Get
                Return ResourceManager.GetString("ModeCurrentDC_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeHardware() As String
            Get
                Return ResourceManager.GetString("ModeHardware", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeHardware_description() As String
            Get
                Return ResourceManager.GetString("ModeHardware_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeHardware_text() As String
            Get
                Return ResourceManager.GetString("ModeHardware_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeRampOverview_description() As String
            Get
                Return ResourceManager.GetString("ModeRampOverview_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeRampOverview_text() As String
            Get
                Return ResourceManager.GetString("ModeRampOverview_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeRampSetup_button_Create() As String
            Get
                Return ResourceManager.GetString("ModeRampSetup_button_Create", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeRampSetup_description() As String
            Get
                Return ResourceManager.GetString("ModeRampSetup_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeRampSetup_Frequency() As String
            Get
                Return ResourceManager.GetString("ModeRampSetup_Frequency", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeRampSetup_Input_Displacement() As String
            Get
                Return ResourceManager.GetString("ModeRampSetup_Input_Displacement", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeRampSetup_Input_Vibration() As String
            Get
                Return ResourceManager.GetString("ModeRampSetup_Input_Vibration", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeRampSetup_Inversion() As String
            Get
                Return ResourceManager.GetString("ModeRampSetup_Inversion", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeRampSetup_Limit_Value() As String
            Get
                Return ResourceManager.GetString("ModeRampSetup_Limit_Value", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeRampSetup_Range_Value() As String
            Get
                Return ResourceManager.GetString("ModeRampSetup_Range_Value", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeRampSetup_Range_Voltage() As String
            Get
                Return ResourceManager.GetString("ModeRampSetup_Range_Voltage", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeRampSetup_Sensitivity() As String
            Get
                Return ResourceManager.GetString("ModeRampSetup_Sensitivity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeRampSetup_Sensor() As String
            Get
                Return ResourceManager.GetString("ModeRampSetup_Sensor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeRampSetup_text() As String
            Get
                Return ResourceManager.GetString("ModeRampSetup_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeRampSetup_Tolerance() As String
            Get
                Return ResourceManager.GetString("ModeRampSetup_Tolerance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeRampSetup_Type_Input() As String
            Get
                Return ResourceManager.GetString("ModeRampSetup_Type_Input", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeRampSetup_Type_Output() As String
            Get
                Return ResourceManager.GetString("ModeRampSetup_Type_Output", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSensor_button_Change() As String
            Get
                Return ResourceManager.GetString("ModeSensor_button_Change", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSensor_button_Clear() As String
            Get
                Return ResourceManager.GetString("ModeSensor_button_Clear", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSensor_button_Default() As String
            Get
                Return ResourceManager.GetString("ModeSensor_button_Default", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSensor_button_Delete() As String
            Get
                Return ResourceManager.GetString("ModeSensor_button_Delete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSensor_button_Edit() As String
            Get
                Return ResourceManager.GetString("ModeSensor_button_Edit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSensor_button_Insert() As String
            Get
                Return ResourceManager.GetString("ModeSensor_button_Insert", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSensor_button_Load() As String
            Get
                Return ResourceManager.GetString("ModeSensor_button_Load", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSensor_button_Save() As String
            Get
                Return ResourceManager.GetString("ModeSensor_button_Save", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSensor_description() As String
            Get
                Return ResourceManager.GetString("ModeSensor_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSensor_table_Active() As String
            Get
                Return ResourceManager.GetString("ModeSensor_table_Active", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSensor_table_ID() As String
            Get
                Return ResourceManager.GetString("ModeSensor_table_ID", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSensor_table_INType() As String
            Get
                Return ResourceManager.GetString("ModeSensor_table_INType", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSensor_table_INUnit() As String
            Get
                Return ResourceManager.GetString("ModeSensor_table_INUnit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSensor_table_Name() As String
            Get
                Return ResourceManager.GetString("ModeSensor_table_Name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSensor_table_OUTUnit() As String
            Get
                Return ResourceManager.GetString("ModeSensor_table_OUTUnit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSensor_table_Sensitivity() As String
            Get
                Return ResourceManager.GetString("ModeSensor_table_Sensitivity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSensor_text() As String
            Get
                Return ResourceManager.GetString("ModeSensor_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Amplitude_0P() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Amplitude_0P", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Amplitude_PP() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Amplitude_PP", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Amplitude_RMS() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Amplitude_RMS", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_description() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Input_Acceleration() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Input_Acceleration", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Input_Displacement() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Input_Displacement", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Input_Velocity() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Input_Velocity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Output_Acceleration_A_0P() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Output_Acceleration_A_0P", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Output_Acceleration_A_PP() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Output_Acceleration_A_PP", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Output_Acceleration_A_RMS() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Output_Acceleration_A_RMS", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Output_Acceleration_D_0P() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Output_Acceleration_D_0P", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Output_Acceleration_D_PP() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Output_Acceleration_D_PP", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Output_Acceleration_V_0P() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Output_Acceleration_V_0P", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Output_Acceleration_V_PP() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Output_Acceleration_V_PP", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Output_Acceleration_V_RMS() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Output_Acceleration_V_RMS", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Output_Displacement_D_0P() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Output_Displacement_D_0P", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Output_Displacement_D_PP() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Output_Displacement_D_PP", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Output_Displacement_D_SMAX() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Output_Displacement_D_SMAX", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Output_Velocity_D_0P() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Output_Velocity_D_0P", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Output_Velocity_D_PP() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Output_Velocity_D_PP", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Output_Velocity_V_0P() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Output_Velocity_V_0P", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Output_Velocity_V_PP() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Output_Velocity_V_PP", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Output_Velocity_V_RMS() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Output_Velocity_V_RMS", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Sensor() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Sensor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_SensorSensitivity() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_SensorSensitivity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Calculator_Signal() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Calculator_Signal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_DCOffset() As String
            Get
                Return ResourceManager.GetString("ModeSignal_DCOffset", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_description() As String
            Get
                Return ResourceManager.GetString("ModeSignal_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Frequency() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Frequency", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_KeyAngle() As String
            Get
                Return ResourceManager.GetString("ModeSignal_KeyAngle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_KeyLevel_Base() As String
            Get
                Return ResourceManager.GetString("ModeSignal_KeyLevel_Base", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_KeyLevel_Pulse() As String
            Get
                Return ResourceManager.GetString("ModeSignal_KeyLevel_Pulse", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_KeyPulseLength() As String
            Get
                Return ResourceManager.GetString("ModeSignal_KeyPulseLength", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Order() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Order", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Range() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Range", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_SignalShape() As String
            Get
                Return ResourceManager.GetString("ModeSignal_SignalShape", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_Step() As String
            Get
                Return ResourceManager.GetString("ModeSignal_Step", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignal_text() As String
            Get
                Return ResourceManager.GetString("ModeSignal_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignalDC_Calculator_description() As String
            Get
                Return ResourceManager.GetString("ModeSignalDC_Calculator_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignalDC_Calculator_Input() As String
            Get
                Return ResourceManager.GetString("ModeSignalDC_Calculator_Input", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignalDC_Calculator_Input_Max() As String
            Get
                Return ResourceManager.GetString("ModeSignalDC_Calculator_Input_Max", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignalDC_Calculator_Input_Min() As String
            Get
                Return ResourceManager.GetString("ModeSignalDC_Calculator_Input_Min", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignalDC_Calculator_Inversion() As String
            Get
                Return ResourceManager.GetString("ModeSignalDC_Calculator_Inversion", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignalDC_Calculator_Output() As String
            Get
                Return ResourceManager.GetString("ModeSignalDC_Calculator_Output", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignalDC_Calculator_Output_Max() As String
            Get
                Return ResourceManager.GetString("ModeSignalDC_Calculator_Output_Max", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignalDC_Calculator_Output_Min() As String
            Get
                Return ResourceManager.GetString("ModeSignalDC_Calculator_Output_Min", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignalDC_Calculator_Output_Percentage() As String
            Get
                Return ResourceManager.GetString("ModeSignalDC_Calculator_Output_Percentage", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignalDC_DCOffset() As String
            Get
                Return ResourceManager.GetString("ModeSignalDC_DCOffset", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignalDC_description() As String
            Get
                Return ResourceManager.GetString("ModeSignalDC_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignalDC_Range() As String
            Get
                Return ResourceManager.GetString("ModeSignalDC_Range", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignalDC_Step() As String
            Get
                Return ResourceManager.GetString("ModeSignalDC_Step", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignalDC_text() As String
            Get
                Return ResourceManager.GetString("ModeSignalDC_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignalOverview_description() As String
            Get
                Return ResourceManager.GetString("ModeSignalOverview_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSignalOverview_text() As String
            Get
                Return ResourceManager.GetString("ModeSignalOverview_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_button_Use() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_button_Use", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_description() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_Frequency() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_Frequency", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_Input_Frequency() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_Input_Frequency", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_Input_SpeedTeeth() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_Input_SpeedTeeth", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_RampAcceleration() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_RampAcceleration", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_RampSpeedStart() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_RampSpeedStart", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_RampSpeedStop() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_RampSpeedStop", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_RampTime_description() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_RampTime_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_RampTimeActual() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_RampTimeActual", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_RampTimeConfiguration_description() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_RampTimeConfiguration_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_RampTimeEvent() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_RampTimeEvent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_RampTimeRamp() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_RampTimeRamp", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_RampTimeTotal() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_RampTimeTotal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_Range() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_Range", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_Speed() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_Speed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_Step() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_Step", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_Teeth() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_Teeth", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeSpeed_text() As String
            Get
                Return ResourceManager.GetString("ModeSpeed_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_Button_Convert() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_Button_Convert", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_description() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_Input() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_Input", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_Input_Speed() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_Input_Speed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_Input_Type() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_Input_Type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_Input_Unit() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_Input_Unit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_Input_Value() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_Input_Value", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_Measurement_Acceleration() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_Measurement_Acceleration", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_Measurement_Displacement() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_Measurement_Displacement", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_Measurement_Velocity() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_Measurement_Velocity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_Speed() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_Speed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_Speed_Frequency() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_Speed_Frequency", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_Speed_Speed() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_Speed_Speed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_text() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_Unit_Imperial() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_Unit_Imperial", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_Unit_Metric() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_Unit_Metric", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_Value_0P() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_Value_0P", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_Value_PP() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_Value_PP", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ModeVibrationCalculator_Value_RMS() As String
            Get
                Return ResourceManager.GetString("ModeVibrationCalculator_Value_RMS", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_button_Clear() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_button_Clear", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_button_Delete() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_button_Delete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_button_Insert() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_button_Insert", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_button_Next() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_button_Next", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_button_Previous() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_button_Previous", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_button_Start() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_button_Start", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_button_Stop() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_button_Stop", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_button_Trend() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_button_Trend", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_button_Use() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_button_Use", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_DateTime() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_DateTime", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_Description() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_Description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_Mode() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_Mode", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_Mode_Advanced() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_Mode_Advanced", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_Mode_Basic() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_Mode_Basic", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_Mode_Cycle() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_Mode_Cycle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_Mode_NormalReverse() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_Mode_NormalReverse", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_Position() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_Position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_StepTotal() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_StepTotal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_text() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_TimeStep() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_TimeStep", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Configuration_TimeTotal() As String
            Get
                Return ResourceManager.GetString("RampSetup_Configuration_TimeTotal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Position_Actual() As String
            Get
                Return ResourceManager.GetString("RampSetup_Position_Actual", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Position_First() As String
            Get
                Return ResourceManager.GetString("RampSetup_Position_First", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Position_Last() As String
            Get
                Return ResourceManager.GetString("RampSetup_Position_Last", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Step_button_Configuration() As String
            Get
                Return ResourceManager.GetString("RampSetup_Step_button_Configuration", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RampSetup_Step_text() As String
            Get
                Return ResourceManager.GetString("RampSetup_Step_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Text_False() As String
            Get
                Return ResourceManager.GetString("Text_False", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Text_False_Full() As String
            Get
                Return ResourceManager.GetString("Text_False_Full", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Text_True() As String
            Get
                Return ResourceManager.GetString("Text_True", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Text_True_Full() As String
            Get
                Return ResourceManager.GetString("Text_True_Full", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_button_Close() As String
            Get
                Return ResourceManager.GetString("ToolTip_button_Close", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_button_Open() As String
            Get
                Return ResourceManager.GetString("ToolTip_button_Open", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_button_Scan() As String
            Get
                Return ResourceManager.GetString("ToolTip_button_Scan", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_COMPort() As String
            Get
                Return ResourceManager.GetString("ToolTip_COMPort", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_ModeSignal_Calculator_Input() As String
            Get
                Return ResourceManager.GetString("ToolTip_ModeSignal_Calculator_Input", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_ModeSignal_Calculator_Output() As String
            Get
                Return ResourceManager.GetString("ToolTip_ModeSignal_Calculator_Output", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_picture_Hardware() As String
            Get
                Return ResourceManager.GetString("ToolTip_picture_Hardware", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_RampConfiguration_button_Position_Down() As String
            Get
                Return ResourceManager.GetString("ToolTip_RampConfiguration_button_Position_Down", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_RampConfiguration_button_Position_Up() As String
            Get
                Return ResourceManager.GetString("ToolTip_RampConfiguration_button_Position_Up", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_RampConfiguration_button_RampClear() As String
            Get
                Return ResourceManager.GetString("ToolTip_RampConfiguration_button_RampClear", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_RampConfiguration_button_RampOverview() As String
            Get
                Return ResourceManager.GetString("ToolTip_RampConfiguration_button_RampOverview", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_RampConfiguration_button_Start() As String
            Get
                Return ResourceManager.GetString("ToolTip_RampConfiguration_button_Start", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_RampConfiguration_button_StepDelete() As String
            Get
                Return ResourceManager.GetString("ToolTip_RampConfiguration_button_StepDelete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_RampConfiguration_button_StepInsert() As String
            Get
                Return ResourceManager.GetString("ToolTip_RampConfiguration_button_StepInsert", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_RampConfiguration_button_StepUse() As String
            Get
                Return ResourceManager.GetString("ToolTip_RampConfiguration_button_StepUse", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_RampConfiguration_button_Stop() As String
            Get
                Return ResourceManager.GetString("ToolTip_RampConfiguration_button_Stop", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_RampConfiguration_DateTime() As String
            Get
                Return ResourceManager.GetString("ToolTip_RampConfiguration_DateTime", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_RampConfiguration_Description() As String
            Get
                Return ResourceManager.GetString("ToolTip_RampConfiguration_Description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_Rampconfiguration_Mode_Advanced() As String
            Get
                Return ResourceManager.GetString("ToolTip_Rampconfiguration_Mode_Advanced", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_Rampconfiguration_Mode_Basic() As String
            Get
                Return ResourceManager.GetString("ToolTip_Rampconfiguration_Mode_Basic", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_Rampconfiguration_Mode_Cycle() As String
            Get
                Return ResourceManager.GetString("ToolTip_Rampconfiguration_Mode_Cycle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_Rampconfiguration_Mode_NormalReverse() As String
            Get
                Return ResourceManager.GetString("ToolTip_Rampconfiguration_Mode_NormalReverse", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ToolTip_RampConfiguration_Position() As String
            Get
                Return ResourceManager.GetString("ToolTip_RampConfiguration_Position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Units_Imperial() As String
            Get
                Return ResourceManager.GetString("Units_Imperial", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Units_Metric() As String
            Get
                Return ResourceManager.GetString("Units_Metric", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
