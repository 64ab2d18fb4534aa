' Gathers the program's shared names and numbers into one Public module, so every member is
' reached by its bare name from anywhere in the project. Most members are Const literals grouped
' by use: download file names, folder and language names, two-letter hardware command and mode
' codes, size-category numbers for controls, manual page numbers, physical conversion factors,
' serial-port settings and XML names for saved settings. A few are ordinary Public fields instead,
' because their values come from runtime data or from types that cannot be Const: the application
' path, the colors, the calculator limits and the harmonic arrays. Unlike the constants, code can
' reassign those fields. The Imports supplies the Parity and StopBits enums used by the serial
' settings.
Imports System.IO.Ports
''' <summary>
''' Module members are implicitly Shared, so nothing here needs an instance. Each Const is fixed at
''' compile time. The Public fields start with the values written here and keep whatever was last
''' assigned, for every caller at once.
''' </summary>
Module modConstant
    '*******************************************************************************************************
    '                                       CONSTANT VARIABLE
    '*******************************************************************************************************

    '********************************************** APPLICATION **********************************************
    '     Define main applicaiton location
    Public cnstApplicationPath As String = My.Application.Info.DirectoryPath

    '     Define Application Name
    Public Const cnstApplicationMutex As String = "EXAMPLECORP_Programmer"

    '     Define Web Address
    Public Const cnstApplication_WebPrefix As String = "http://"
    ''' <summary>
    ''' The plain and secured scheme prefixes and the trailing slash are kept apart from any host
    ''' name, so an address is made by joining a prefix, a host and this suffix.
    ''' </summary>
    Public Const cnstApplication_WebPrefixSecured As String = "https://"
    Public Const cnstApplication_WebSuffix As String = "/"

    '     Define Information for checking new version on WebPage
    Public Const cnstApplicationUpdateWebPage As String = "https://www.examplecorp.example/dynamic/software/"
    ''' <summary>
    ''' Name of the version description file under the update page; the update page constant already
    ''' ends in a slash, so the two join by plain concatenation.
    ''' </summary>
    Public Const cnstApplicationUpdateVersionFile As String = "version.xml"

    ''' <summary>
    ''' Version tags for three hardware generations, each the letter v followed by the three digits
    ''' that also appear in the constant names.
    ''' </summary>
    Public Const cnstApplicationUpdateVersion_Hardware_FG120 As String = "v120"
    Public Const cnstApplicationUpdateVersion_Hardware_FG220 As String = "v220"
    Public Const cnstApplicationUpdateVersion_Hardware_FG320 As String = "v320"

    ''' <summary>
    ''' The installer and the bare executable each have a ZIP counterpart below; every download name
    ''' carries the same FG320 suffix as the manual files.
    ''' </summary>
    Public Const cnstApplicationUpdate_EXE_SetupFile As String = "setup_BraroNia_FG320.exe"
    Public Const cnstApplicationUpdate_EXE_EXEFile As String = "EXE_BraroNia_FG320.exe"

    ''' <summary>
    ''' The ZIP names mirror the executable names with .zip instead of .exe, plus a USB package that
    ''' has no .exe counterpart.
    ''' </summary>
    Public Const cnstApplicationUpdate_ZIP_USB As String = "USB_BraroNia_FG320.zip"
    Public Const cnstApplicationUpdate_ZIP_SetupFile As String = "setup_BraroNia_FG320.zip"
    Public Const cnstApplicationUpdate_ZIP_EXEFile As String = "EXE_BraroNia_FG320.zip"
    Public Const cnstApplicationUpdate_ZIP_Password As String = "ZIP_PASSWORD_PLACEHOLDER"

    '     Define application name to open manual (AcrobatReader)
    Public Const cnstApplicationName_AcrobatReader_v1 As String = "AcroRd32.exe"
    ''' <summary>
    ''' Two executable names for the PDF viewer listed under the manual heading, so either installed
    ''' program can be looked for when a manual is opened.
    ''' </summary>
    Public Const cnstApplicationName_AcrobatReader_v2 As String = "Acrobat.exe"

    '     Define manual location
    Public Const cnstApplicationManual_EN As String = "MAN_FG320_EN.pdf"
    ''' <summary>
    ''' One manual per supported language, with the same EN, CZ, DE and ES suffixes as the language
    ''' codes further down.
    ''' </summary>
    Public Const cnstApplicationManual_CZ As String = "MAN_FG320_CZ.pdf"
    Public Const cnstApplicationManual_DE As String = "MAN_FG320_DE.pdf"
    Public Const cnstApplicationManual_ES As String = "MAN_FG320_ES.pdf"

    '     Define application name to work with 
    Public Const cnstApplicationLibrary_ZIP As String = "Ionic.Zip.Reduced.dll"
    ''' <summary>
    ''' File names of helper libraries expected beside the program: a reduced ZIP library and a
    ''' file-transfer library with its companion executable; the last constant repeats that
    ''' executable's name without the .exe extension.
    ''' </summary>
    Public Const cnstApplicationLibrary_WinSCPNet As String = "WinSCPnet.dll"
    Public Const cnstApplicationLibrary_WinSCPNet_EXE As String = "WinSCP.exe"
    Public Const cnstApplicationLibrary_WinSCPNet_name As String = "WinSCP"

    '     Define resource file language location
    Public Const cnstResource_LanguageFile_Folder_EN As String = "en"
    ''' <summary>
    ''' Czech maps to the culture folder "cs", not "cz": .NET satellite resource folders are named
    ''' by culture, matching cs-CZ below, while the language code and the default settings file
    ''' still use CZ.
    ''' </summary>
    Public Const cnstResource_LanguageFile_Folder_CZ As String = "cs"
    Public Const cnstResource_LanguageFile_Folder_DE As String = "de"
    Public Const cnstResource_LanguageFile_Folder_ES As String = "es"
    ''' <summary>
    ''' Satellite assemblies inside those culture folders end with this suffix after the assembly's
    ''' own name.
    ''' </summary>
    Public Const cnstResource_LanguageFile As String = "resources.dll"

    '     Define FTP Connection
    Public Const cnstFTPConnection_Host As String = "203.0.113.10" 'FTP server
    ''' <summary>
    ''' Port 990 is the well-known port for FTP over implicit TLS, where the session is encrypted
    ''' from the start rather than upgraded after connecting.
    ''' </summary>
    Public Const cnstFTPConnection_Port As Integer = 990
    ' The FTP user name and password are the application settings cnstFTPConnection_Credentials_*
    ' (BraroNia.exe.config), kept out of the program file.
    Public Const cnstFTPConnection_Folder As String = "/data/_software"
    ''' <summary>
    ''' The base folder holds an SW and an FW subfolder; ".." is the parent-directory step, for
    ''' moving back up out of a subfolder to the base folder.
    ''' </summary>
    Public Const cnstFTPConnection_Folder_SW As String = "SW" 'Software (BraroNia)
    Public Const cnstFTPConnection_Folder_FW As String = "FW" 'Hardware (FG320)
    Public Const cnstFTPConnection_Folder_Root As String = ".."

    '     Define Log file name
    Public Const cnstLogFile As String = "BraroNia_log_"

    '     Define AutomaticUpdater application
    Public Const cnstAutoUpdate As String = "AutoUpdate.exe"

    '     Define Path / Folder for ZIP file
    Public Const cnstDirectoryApplication As String = "DIR_APP"
    ''' <summary>
    ''' Short key tokens listed under the ZIP path heading; they are plain words such as DIR_UPDATE,
    ''' not paths, so they cannot be joined with folder names as they stand.
    ''' </summary>
    Public Const cnstDirectoryUpdate As String = "DIR_UPDATE"
    Public Const cnstApplication As String = "APP"
    Public Const cnstApplicationUpdate As String = "APP_UPDATE"
    Public Const cnstApplicationVersion As String = "APP_VER"
    Public Const cnstApplicationAssemlyName As String = "NAME"

    '     Define Application Folders in ProgramData
    Public Const cnstFolderLog As String = "Log"
    ''' <summary>
    ''' Bare subfolder names with no separators, so each must be combined with a base folder before
    ''' it becomes a usable path.
    ''' </summary>
    Public Const cnstFolderUpdate As String = "Update"
    Public Const cnstFolderConfiguration As String = "Configuration"
    Public Const cnstFolderFirmware As String = "Firmware"
    Public Const cnstFolderExample As String = "Example"
    Public Const cnstFolderCompanyProfile As String = "EXAMPLECORP"
    ''' <summary>
    ''' These two hold environment-variable tokens with the percent signs kept literally; they
    ''' become real folders only after something expands them, as
    ''' Environment.ExpandEnvironmentVariables does.
    ''' </summary>
    Public Const cnstFolderProgramData As String = "%ProgramData%"
    Public Const cnstfolderApplicationData As String = "%ALLUSERSPROFILE%"
    ''' <summary>
    ''' A fixed, already expanded path on drive C; unlike the tokens above, it does not follow a
    ''' machine whose program data folder lives elsewhere.
    ''' </summary>
    Public Const cnstFolderProgramData_ As String = "C:\ProgramData\EXAMPLECORP"

    '     Define default application and sensor configuration file
    Public Const cnstFileName_Default_Application_EN As String = "default_en.fgs"
    ''' <summary>
    ''' Default settings file per language; the Czech file uses the cz suffix although its constant
    ''' ends in CS, and a single language-independent default exists for sensors.
    ''' </summary>
    Public Const cnstFileName_Default_Application_CS As String = "default_cz.fgs"
    Public Const cnstFileName_Default_Application_DE As String = "default_de.fgs"
    Public Const cnstFileName_Default_Application_ES As String = "default_es.fgs"
    Public Const cnstFileName_Default_Sensor As String = "default_sensor.fgs"

    '     Define Application Parameter
    Public Const cnstApplicationParameter_Administration As String = "ADMIN"
    Public Const cnstApplicationParameter_User_Firmware As String = "USER_FW"

    '     Define text for text information about hardware
    Public Const cnstHardwareSN As String = "S.No.:"
    ''' <summary>
    ''' Fixed label texts for hardware information; each ends in a colon or a period, so a value
    ''' such as a serial number or version can follow directly.
    ''' </summary>
    Public Const cnstHardwareFW As String = "ver."
    Public Const cnstCOMPortResponse As String = "FG setting:"

    '     Define application deiscriptio
    Public Const cnstApplicationDescription_EN As String = "The compact function generator (FG) is primary designed for basic vibration, displacement and speed measurement systems testing. All functions are available in FG Programmer software. FG is configurable and powered via USB port. Minimal requirements are : PC Pentium IV, 500MB RAM, OS MS Windows 7/8/10/11 with .NET Framework 4."
    ''' <summary>
    ''' Minimum requirements are written into each description literal, so changing them means
    ''' editing every language string separately.
    ''' </summary>
    Public Const cnstApplicationDescription_CZ As String = "Kompaktní funkční generátor (FG) je primárně vytvořen pro základní testování vibrací, posuvů a systémů měření rychlosti. Všechny funkce jsou dostupné v aplikaci FG Programmer. FG je konfigurovatelný a napájený z USB portu. Minimální požadavky jsou : PC Pentium IV, 500MB RAM, OS MS Windows 7/8/10/11 a .NET Framework 4."
    Public Const cnstApplicationDescription_DE As String = ""
    Public Const cnstApplicationDescription_ES As String = ""

    '     Define language function
    Public Const cnstLangEN As String = "EN"
    ''' <summary>
    ''' Two-letter language codes; the culture names that follow pair with them by suffix, e.g. CZ
    ''' with cs-CZ, and those are the standard names that CultureInfo accepts.
    ''' </summary>
    Public Const cnstLangCZ As String = "CZ"
    Public Const cnstLangDE As String = "DE"
    Public Const cnstLangES As String = "ES"
    Public Const cnstCultureInfo_EN As String = "en-US"
    Public Const cnstCultureInfo_CZ As String = "cs-CZ"
    Public Const cnstCultureInfo_DE As String = "de-DE"
    Public Const cnstCultureInfo_ES As String = "es-ES"

    '     Define Unit
    Public Const cnstUnitMetric As String = "Metric"
    ''' <summary>
    ''' Unit systems as text; the numeric unit types further down, 0 for metric and 1 for imperial,
    ''' describe the same choice as numbers.
    ''' </summary>
    Public Const cnstUnitImperial As String = "Imperial"

    '     Define Hardware Command
    Public Const cnstHardwareCommand_Information = "??"
    ''' <summary>
    ''' Every hardware command code here is exactly two characters long. These constants have no As
    ''' clause, so each takes the String type of its literal.
    ''' </summary>
    Public Const cnstHardwareCommand_DefaultFunction_Write = "EE" '[EE [command[,parameter]]
    Public Const cnstHardwareCommand_DefaultFunction_Read = "RE" '[RE]
    Public Const cnstHardwareCommand_UserFunction_Write = "SU"
    ''' <summary>
    ''' User function data can be read in two forms, ASCII text with RA or binary with RU, matching
    ''' the two READ command examples further down.
    ''' </summary>
    Public Const cnstHardwareCommand_UserFunction_Read_ASCII = "RA"
    Public Const cnstHardwareCommand_UserFunction_Read_BIN = "RU"
    Public Const cnstHardwareCommand_Calibration_Write = "CA"
    Public Const cnstHardwareCommand_Calibration_Read = "RC"
    Public Const cnstHardwareCommand_FactoryReset = "FR"
    Public Const cnstHardwareCommand_SerialNumber_Write = "SS"
    Public Const cnstHardwareCommand_Watchdog_USB = "WD"
    Public Const cnstHardwareCommand_Firmware_Upgrade = "FW"
    Public Const cnstHardwareCommand_RampTime = "SR" 'RampTime[acceleration,t1,t2,t3,t4,t5,t6,t7]
    ''' <summary>
    ''' The stated range 1 to 65535 is the UInt16 range without zero, so any valid period limit fits
    ''' in two bytes.
    ''' </summary>
    Public Const cnstHardwareCommand_PeriodLimit = "SP" 'Value [1-65535]

    '     Define Hardware Mode - display data
    Public Const cnstHardwareMode_DataSend_Signal_Off As String = "OF"
    ''' <summary>
    ''' Output codes are two letters like the commands; the six signal codes cover the off state,
    ''' four standard shapes and the user function, then speed and current follow.
    ''' </summary>
    Public Const cnstHardwareMode_DataSend_Signal_Sine As String = "SI"
    Public Const cnstHardwareMode_DataSend_Signal_Square As String = "SQ"
    Public Const cnstHardwareMode_DataSend_Signal_Triangle As String = "TR"
    Public Const cnstHardwareMode_DataSend_Signal_Saw As String = "SA"
    Public Const cnstHardwareMode_DataSend_Signal_UserFunction As String = "US"
    Public Const cnstHardwareMode_DataSend_Speed As String = "SD"
    Public Const cnstHardwareMode_DataSend_Current As String = "IO"

    '     Define Hardware Mode 
    Public Const cnstHardwareMode_Signal As String = "SIGNAL"
    ''' <summary>
    ''' Mode names are uppercase words, different strings from the two-letter codes above, e.g.
    ''' SPEED here against SD there, so the two sets cannot stand in for each other.
    ''' </summary>
    Public Const cnstHardwareMode_SignalDC As String = "SIGNAL_DC"
    Public Const cnstHardwareMode_Speed As String = "SPEED"
    Public Const cnstHardwareMode_CurrentDC As String = "CURRENT_DC"
    Public Const cnstHardwareMode_Current As String = "CURRENT"
    Public Const cnstHardwareMode_SignalOverview As String = "SIGNAL_OVERVIEW"
    Public Const cnstHardwareMode_Sensor As String = "SENSOR"
    Public Const cnstHardwareMode_RampSetup As String = "RAMP_SETUP"
    Public Const cnstHardwareMode_RampOverview As String = "RAMP_OVERVIEW"
    Public Const cnstHardwareMode_Ramp As String = "RAMP"
    Public Const cnstHardwareMode_VibrationCalculator As String = "VIB_CALC"
    Public Const cnstHardwareMode_Hardware As String = "HARDWARE_INFO"

    '     Define Administration Type
    Public Const cnstAdministration_Hardware As String = "HARDWARE"
    ''' <summary>
    ''' Each administration type's value is its own name in uppercase, e.g. USER_FUNCTION.
    ''' </summary>
    Public Const cnstAdministration_Calibration As String = "CALIBRATION"
    Public Const cnstAdministration_UserFunction As String = "USER_FUNCTION"
    Public Const cnstAdministration_Firmware As String = "FIRMWARE"
    Public Const cnstAdministration_Command As String = "COMMAND"
    Public Const cnstAdministration_XML As String = "XML"

    '     Define Control Step
    Public Const cnstControlStep As UInt16 = 5 '[5-95 in control]
    Public Const cnstControlStep_Small As UInt16 = 3 '[5-95 in control]

    '     Define Form Size
    Public Const cnstFormSize_Small As UInt16 = 1
    ''' <summary>
    ''' Form sizes run 1 to 3 from small to large. Every size-change family below also starts at 1,
    ''' so a number only means something together with its family: 1 is a small form size here but
    ''' the normal form layout in the next group.
    ''' </summary>
    Public Const cnstFormSize_Medium As UInt16 = 2
    Public Const cnstFormSize_Large As UInt16 = 3

    '     Define Form Size Change Type
    Public Const cnstSizeForm_Normal As UInt16 = 1
    ''' <summary>
    ''' Form layout kinds 1 to 5; the two ramp layouts sit between the normal layout and the
    ''' configuration and administration layouts.
    ''' </summary>
    Public Const cnstSizeForm_RampBasic As UInt16 = 2
    Public Const cnstSizeForm_RampAdvanced As UInt16 = 3
    Public Const cnstSizeForm_Configuration As UInt16 = 4
    Public Const cnstSizeForm_Administration As UInt16 = 5

    '     Define Pictur Box Size Change Type
    Public Const cnstSizePictureBox_Hardware As UInt16 = 1
    ''' <summary>
    ''' Picture box kinds 1 to 3; as in every family, values only need to be unique within this
    ''' group.
    ''' </summary>
    Public Const cnstSizePictureBox_Function As UInt16 = 2
    Public Const cnstSizePictureBox_RampMode As UInt16 = 3

    '     Define Tab Control Size Change Type
    Public Const cnstSizeTabControl As UInt16 = 1
    ''' <summary>
    ''' Tab control kinds 1 to 4, numbered with no gaps; a new kind would take 5.
    ''' </summary>
    Public Const cnstSizeTabControl_RampBasic As UInt16 = 2
    Public Const cnstSizeTabControl_RampAdvanced As UInt16 = 3
    Public Const cnstSizeTabControl_Administration As UInt16 = 4

    '     Define GroupBox Size Change Type
    Public Const cnstSizeGroupBox_Communication As UInt16 = 1
    ''' <summary>
    ''' Group box kinds run without gaps from 1 to 17, the largest size family; a new kind needs the
    ''' next free number, 18, to stay unique within this family.
    ''' </summary>
    Public Const cnstSizeGroupBox_Calculator As UInt16 = 2
    Public Const cnstSizeGroupBox_HardwareMode As UInt16 = 3
    Public Const cnstSizeGroupBox_Signal As UInt16 = 4
    Public Const cnstSizeGroupBox_Sensor As UInt16 = 5
    Public Const cnstSizeGroupBox_RampBasic As UInt16 = 6
    Public Const cnstSizeGroupBox_RampAdvanced As UInt16 = 7
    Public Const cnstSizeGroupBox_RampBasic_Configuration As UInt16 = 8
    Public Const cnstSizeGroupBox_RampAdvanced_Configuration As UInt16 = 9
    Public Const cnstSizeGroupBox_RampBasic_Overview As UInt16 = 10
    Public Const cnstSizeGroupBox_RampAdvanced_Overview As UInt16 = 11
    Public Const cnstSizeGroupBox_RampSetup As UInt16 = 12
    Public Const cnstSizeGroupBox_VibrationCalculator As UInt16 = 13
    Public Const cnstSizeGroupBox_Information As UInt16 = 14
    Public Const cnstSizeGroupBox_RampTime As UInt16 = 15
    Public Const cnstSizeGroupBox_Configuration As UInt16 = 16
    Public Const cnstSizeGroupBox_Administration As UInt16 = 17

    '     Define Panel Size Change Type
    Public Const cnstSizePanel_RampMode As UInt16 = 1
    ''' <summary>
    ''' Panel kinds 1 to 3, independent of the picture box numbers that also use 1 to 3.
    ''' </summary>
    Public Const cnstSizePanel_RampStep As UInt16 = 2
    Public Const cnstSizePanel_SensorEdit As UInt16 = 3

    '     Define Button Size Change Type
    Public Const cnstSizeButton As UInt16 = 1
    ''' <summary>
    ''' Button kinds 1 to 4; kind 4 matches the administration entries in the form, tab and group
    ''' box families by name only, not by number.
    ''' </summary>
    Public Const cnstSizeButton_Sensor As UInt16 = 2
    Public Const cnstSizeButton_Small As UInt16 = 3
    Public Const cnstSizeButton_Administration As UInt16 = 4

    '     Define TextBox Size Change Type
    Public Const cnstSizeTextBox As UInt16 = 1
    ''' <summary>
    ''' Text box kinds 1 to 4; the calculator value and command kinds share their names with label
    ''' and combo box kinds that carry different numbers.
    ''' </summary>
    Public Const cnstSizeTextBox_Large As UInt16 = 2
    Public Const cnstSizeTextBox_VibrationCalculator_Value As UInt16 = 3
    Public Const cnstSizeTextBox_Command As UInt16 = 4


    '     Define RichTextBox Size Change Type
    Public Const cnstSizeRichTextBox As UInt16 = 1

    '     Define Lable Size Change Type
    Public Const cnstSizeLabel As UInt16 = 1
    ''' <summary>
    ''' Label kinds run from 1 to 15 without gaps, so the next new kind is 16.
    ''' </summary>
    Public Const cnstSizeLabel_Info As UInt16 = 2
    Public Const cnstSizeLabel_Unit As UInt16 = 3
    Public Const cnstSizeLabel_Value As UInt16 = 4
    Public Const cnstSizeLabel_Step As UInt16 = 5
    Public Const cnstSizeLabel_Range As UInt16 = 6
    Public Const cnstSizeLabel_Large As UInt16 = 7
    Public Const cnstSizeLabel_RampStep As UInt16 = 8
    Public Const cnstSizeLabel_RampStepInfo As UInt16 = 9
    Public Const cnstSizeLabel_VibrationCalculator_Value As UInt16 = 10
    Public Const cnstSizeLabel_VibrationCalculator_Unit As UInt16 = 11
    Public Const cnstSizeLabel_Configuration_Info As UInt16 = 12
    Public Const cnstSizeLabel_Configuration_Value As UInt16 = 13
    Public Const cnstSizeLabel_Detail As UInt16 = 14
    Public Const cnstSizeLabel_Calibration As UInt16 = 15

    '     Define ComboBox Size Change Type
    Public Const cnstSizeComboBox As UInt16 = 1
    ''' <summary>
    ''' Combo box kinds 1 to 5; the step and range kinds pair by name with label kinds 5 and 6,
    ''' though the numbers differ.
    ''' </summary>
    Public Const cnstSizeComboBox_Step As UInt16 = 2
    Public Const cnstSizeComboBox_Range As UInt16 = 3
    Public Const cnstSizeComboBox_Sensor As UInt16 = 4
    Public Const cnstSizeComboBox_Command As UInt16 = 5

    '     Define NumericUpDown Size Change Type
    Public Const cnstSizeNumericUpDown As UInt16 = 1

    '     Define CheckBox Size Change Type
    Public Const cnstSizeCheckBox As UInt16 = 1
    ''' <summary>
    ''' Check box kinds; the ramp setup kind is 2, after the plain kind 1.
    ''' </summary>
    Public Const cnstSizeCheckBox_RampSetup As UInt16 = 2

    '     Define RadioButton Size Change Type
    Public Const cnstSizeRadioButton As UInt16 = 1

    '     Define HScrollBar Size Change Type
    Public Const cnstSizeScrollBarHorizontal As UInt16 = 1

    '     Define ListView Size Change Type
    Public Const cnstSizeListView_Sensor As UInt16 = 1
    ''' <summary>
    ''' List view kinds; the sensor list is 1 and the firmware list 2.
    ''' </summary>
    Public Const cnstSizeListView_Firmware As UInt16 = 2

    '     Define Chart Size Change Type
    Public Const cnstSizeChart_Signal_Current As UInt16 = 1
    ''' <summary>
    ''' Each chart kind covers modes that share one chart layout, e.g. the DC signal and DC current
    ''' modes share kind 2.
    ''' </summary>
    Public Const cnstSizeChart_SignalDC_CurrentDC As UInt16 = 2
    Public Const cnstSizeChart_Speed_RampTime As UInt16 = 3
    Public Const cnstSizeChart_RampBasic_Overview As UInt16 = 4
    Public Const cnstSizeChart_RampAdvanced_Overview As UInt16 = 5
    Public Const cnstSizeChart_Administration_UserFucntion As UInt16 = 6


    '     Define Manual Page
    Public Const cnstManualPage As UInt16 = 1
    ''' <summary>
    ''' Page numbers in the manual PDFs. Some entries share a page: both current modes point to 9,
    ''' and the signal overview and the sensor database both point to 10.
    ''' </summary>
    Public Const cnstManualPage_Description As UInt16 = 2
    Public Const cnstManualPage_ModeSignal As UInt16 = 6
    Public Const cnstManualPage_ModeSpeed As UInt16 = 8
    Public Const cnstManualPage_ModeCurrentDC As UInt16 = 9
    Public Const cnstManualPage_ModeCurrent As UInt16 = 9
    Public Const cnstManualPage_SignalOverview As UInt16 = 10
    Public Const cnstManualPage_SensorDatabase As UInt16 = 10
    Public Const cnstManualPage_Ramp As UInt16 = 11
    Public Const cnstManualPage_Information As UInt16 = 12
    Public Const cnstManualPage_Schema As UInt16 = 13
    Public Const cnstManualPage_Examples As UInt16 = 15
    Public Const cnstManualPage_Installation As UInt16 = 21

    '     Define Measurement Type for calculator value
    Public Const cnstMeasurementType_Displacement As UInt16 = &H0
    ''' <summary>
    ''' Measurement types are hex literals 0, 1 and 2 for displacement, velocity and acceleration,
    ''' in the order where each quantity is the time derivative of the one before.
    ''' </summary>
    Public Const cnstMeasurementType_Velocity As UInt16 = &H1
    Public Const cnstMeasurementType_Acceleration As UInt16 = &H2

    '     Define Unit Type for calculator value
    Public Const cnstUnitType_Metric As UInt16 = &H0
    ''' <summary>
    ''' Metric is 0 and imperial 1; for lengths the two systems differ by the 25.4 factor below,
    ''' e.g. 25.4 μm equals 1 mil.
    ''' </summary>
    Public Const cnstUnitType_Imperial As UInt16 = &H1

    '********************************************** COM SETTING **********************************************
    '     Define COM Port variable
    Public Const cnstCOM_BaudRate As Integer = 115200
    ''' <summary>
    ''' The serial line uses the common 8-N-1 frame at 115200 baud: 8 data bits, no parity and one
    ''' stop bit. Parity and StopBits are enums from System.IO.Ports, which is why that namespace is
    ''' imported, and enum values may be Const.
    ''' </summary>
    Public Const cnstCOM_Parity As Parity = Parity.None
    Public Const cnstCOM_DataBits As Integer = 8
    ''' <summary>
    ''' Together with the start bit, each byte costs 10 bits on the line, so 115200 baud carries at
    ''' most 11520 bytes per second.
    ''' </summary>
    Public Const cnstCOM_StopBits As StopBits = StopBits.One

    '     Define Hardware Information
    Public Const cnstHardware_SerialNumber_Length As UInt16 = 8
    ''' <summary>
    ''' The 8-character serial number is split by 1-based positions: year at 1-2, month at 3-4 and
    ''' running number at 5-8, and the lengths 2 + 2 + 4 add up to exactly 8. For example, 23051234
    ''' gives year 23, month 05 and number 1234.
    ''' </summary>
    Public Const cnstHardware_SerialNumber_Year_Position As UInt16 = 1
    Public Const cnstHardware_SerialNumber_Year_Length As UInt16 = 2
    Public Const cnstHardware_SerialNumber_Month_Position As UInt16 = 3
    Public Const cnstHardware_SerialNumber_Month_Length As UInt16 = 2
    Public Const cnstHardware_SerialNumber_Number_Position As UInt16 = 5
    Public Const cnstHardware_SerialNumber_Number_Length As UInt16 = 4
    ''' <summary>
    ''' Smallest two-digit year named here, 17; in the example above, year 23 lies above it and 16
    ''' would lie below.
    ''' </summary>
    Public Const cnstHardware_SerialNumber_Year_Min As UInt16 = 17

    '*******************************************************************************************************
    '                                       VARIABLE
    '*******************************************************************************************************

    '********************************************** APPLICATION **********************************************
    '********************************************************************************************************
    '                                   DEFINE FORM COLOR VARIABLE
    '********************************************************************************************************
    '     Define Form Color
    Public cnstFormColor_Text As Color = Color.Black
    ''' <summary>
    ''' Colors are Public fields, not Const, because VB constants cannot have the Color type.
    ''' Despite the cnst prefix, code can assign new colors at runtime, and every form reading these
    ''' fields then sees the new value.
    ''' </summary>
    Public cnstFormColorBackground_Form As Color = Color.Transparent
    Public cnstFormColorBackground_Input As Color = Color.White
    ''' <summary>
    ''' Unlike the named colors, this one is the system control color, so it depends on the Windows
    ''' color settings rather than on a fixed value.
    ''' </summary>
    Public cnstFormColorBackground_Control As Color = SystemColors.Control
    Public cnstFormColor_Chart_Text As Color = Color.Black
    Public cnstFormColorBackground_Chart As Color = Color.White

    '     Define Communicaiton Button Color
    Public cnstCommunicationColor_Waiting As Color = Color.LightGray
    Public cnstCommunicationColor_Active As Color = Color.LimeGreen

    '     Defin TXT Color
    Public cnstTXTColor_Normal As Color = Color.White
    ''' <summary>
    ''' Text box background colors; the changed state uses the same light blue as the active ramp
    ''' step below.
    ''' </summary>
    Public cnstTXTColor_Change As Color = Color.LightBlue

    '     Define Ramp Configuration Color
    Public cnstRampConfiguration_Step_Color_Active As Color = Color.LightBlue
    ''' <summary>
    ''' Inactive ramp steps use Transparent, so they show whatever lies behind them instead of a
    ''' fixed color.
    ''' </summary>
    Public cnstRampConfiguration_Step_Color_NonActive As Color = Color.Transparent


    '     Define Chart Color
    Public cnstChartColor_Signal_P As Color = Color.DarkBlue
    ''' <summary>
    ''' Each mode has a _P and an _S chart color, dark blue and red in every mode; the ramp also has
    ''' _P_1 and _S_1 with the same pair plus _P_2 in green and _S_2 in orange.
    ''' </summary>
    Public cnstChartColor_Signal_S As Color = Color.Red
    Public cnstChartColor_SignalDC_P As Color = Color.DarkBlue
    Public cnstChartColor_SignalDC_S As Color = Color.Red
    Public cnstChartColor_SpeedAcc_P As Color = Color.DarkBlue
    Public cnstChartColor_SpeedAcc_S As Color = Color.Red
    Public cnstChartColor_CurrentDC_P As Color = Color.DarkBlue
    Public cnstChartColor_CurrentDC_S As Color = Color.Red
    Public cnstChartColor_Current_P As Color = Color.DarkBlue
    Public cnstChartColor_Current_S As Color = Color.Red
    Public cnstChartColor_Ramp_P As Color = Color.DarkBlue
    Public cnstChartColor_Ramp_S As Color = Color.Red
    Public cnstChartColor_Ramp_P_1 As Color = Color.DarkBlue
    Public cnstChartColor_Ramp_P_2 As Color = Color.Green
    Public cnstChartColor_Ramp_S_1 As Color = Color.Red
    Public cnstChartColor_Ramp_S_2 As Color = Color.Orange


    '*********************************************************************************************************************************************
    '                                       Calculator, Mode, Hardware, Cofiguration
    '*********************************************************************************************************************************************
    '     Define Calculator Limitation
    Public cnstCalculatorInput_Max As Byte = 3
    ''' <summary>
    ''' Calculator limits are Byte fields rather than Const, so they can be changed at runtime but
    ''' must stay within 0 to 255.
    ''' </summary>
    Public cnstCalculatorOutput_Max As Byte = 8
    Public cnstCalculatorSensor_Max As Byte = 50
    Public cnstCalculatorCurrentDCUnitOutput_Max As Byte = 6

#Region " Declare Constant for Control Type                                                                                          "
    ''' <summary>
    ''' Control type names as plain strings; most equal the Windows Forms class names, such as Form,
    ''' GroupBox and NumericUpDown.
    ''' </summary>
    Public Const cnstType_Form As String = "Form"
    Public Const cnstType_PictureBox As String = "PictureBox"
    Public Const cnstType_TabControl As String = "TabControl"
    Public Const cnstType_Groupbox As String = "GroupBox"
    Public Const cnstType_Panel As String = "Panel"
    Public Const cnstType_Button As String = "Button"
    Public Const cnstType_TextBox As String = "TextBox"
    Public Const cnstType_Label As String = "Label"
    Public Const cnstType_ComboBox As String = "ComboBox"
    Public Const cnstType_NumericUpDown As String = "NumericUpDown"
    Public Const cnstType_CheckBox As String = "CheckBox"
    Public Const cnstType_RadioButton As String = "RadioButton"
    Public Const cnstType_ScrollBarHorizontal As String = "ScrollBarHorizntal"
    Public Const cnstType_ListView As String = "ListView"
    Public Const cnstType_Chart As String = "Chart"

#End Region

#Region " Declare Constant for Calculator, Mode and Hardware                                                                          "
    ''' <summary>
    ''' Group names for stored settings. The field names that follow repeat across groups:
    ''' "Frequency" appears in the calculator, signal, speed and current groups and "Output" in all
    ''' three calculators, so a field name alone does not say which group it belongs to.
    ''' </summary>
    Public Const cnstCalculator As String = "Calculator"
    Public Const cnstCalculatorSignalDC As String = "CalculatorSignalDC"
    Public Const cnstCalculatorCurrentDC As String = "CalculatorCurrentDC"
    Public Const cnstModeSignal As String = "ModeSignal"
    Public Const cnstModeSignalDC As String = "ModeSignalDC"
    Public Const cnstModeSpeed As String = "ModeSpeed"
    Public Const cnstModeCurrentDC As String = "ModeCurrentDC"
    Public Const cnstModeCurrent As String = "ModeCurrent"
    Public Const cnstHardware As String = "Hardware"

    Public Const cnstCalculator_Input As String = "Input"
    Public Const cnstCalculator_Output As String = "Output"
    Public Const cnstCalculator_Frequency As String = "Frequency"

    ''' <summary>
    ''' Both DC calculators use Min_ and Max_ prefixes for their limits; the signal DC calculator
    ''' has input and output limits, the current DC calculator only output limits.
    ''' </summary>
    Public Const cnstCalculatorSignalDC_MinInput As String = "Min_Input"
    Public Const cnstCalculatorSignalDC_MaxInput As String = "Max_Input"
    Public Const cnstCalculatorSignalDC_MinOutput As String = "Min_Output"
    Public Const cnstCalculatorSignalDC_MaxOutput As String = "Max_Output"
    Public Const cnstCalculatorSignalDC_Output As String = "Output"

    Public Const cnstCalculatorCurrentDC_MinOutput As String = "Min_Output"
    Public Const cnstCalculatorCurrentDC_MaxOutput As String = "Max_Output"
    Public Const cnstCalculatorCurrentDC_Output As String = "Output"

    ''' <summary>
    ''' The signal and current modes use the same ten field names, string for string, so only the
    ''' group name tells a signal amplitude from a current amplitude.
    ''' </summary>
    Public Const cnstModeSignal_Frequency As String = "Frequency"
    Public Const cnstModeSignal_Amplitude As String = "Amplitude"
    Public Const cnstModeSignal_AmplitudeRMS As String = "AmplitudeRMS"
    Public Const cnstModeSignal_SignalShape As String = "SignalShape"
    Public Const cnstModeSignal_DCOffset As String = "DCOffset"
    Public Const cnstModeSignal_KeyAngle As String = "KeyAngle"
    Public Const cnstModeSignal_KeyPulseLength As String = "KeyPulseLength"
    Public Const cnstModeSignal_Order As String = "Order"
    Public Const cnstModeSignal_KeyLevelHigh As String = "KeyLevelHigh"
    Public Const cnstModeSignal_KeyLevelLow As String = "KeyLevelLow"

    ''' <summary>
    ''' The DC signal mode has a single field, its offset, with the same string as the signal mode's
    ''' offset field.
    ''' </summary>
    Public Const cnstModeSignalDC_DCOffset As String = "DCOffset"

    ''' <summary>
    ''' Speed fields cover a frequency, a speed with a tooth count, and ramp values for start, stop,
    ''' ramp time and acceleration.
    ''' </summary>
    Public Const cnstModeSpeed_Frequency As String = "Frequency"
    Public Const cnstModeSpeed_Speed As String = "Speed"
    Public Const cnstModeSpeed_Teeth As String = "Teeth"
    Public Const cnstModeSpeed_TimeRamp As String = "TimeRamp"
    Public Const cnstModeSpeed_Acceleration As String = "Acceleration"
    Public Const cnstModeSpeed_TimeRamp_Start As String = "TimeRamp_Start"
    Public Const cnstModeSpeed_TimeRamp_Stop As String = "TimeRamp_Stop"

    Public Const cnstModeCurrentDC_Current As String = "Current"

    ''' <summary>
    ''' These repeat the signal mode's strings exactly; renaming one set without the other would
    ''' make the two modes' field names differ.
    ''' </summary>
    Public Const cnstModeCurrent_Frequency As String = "Frequency"
    Public Const cnstModeCurrent_Amplitude As String = "Amplitude"
    Public Const cnstModeCurrent_AmplitudeRMS As String = "AmplitudeRMS"
    Public Const cnstModeCurrent_SignalShape As String = "SignalShape"
    Public Const cnstModeCurrent_DCOffset As String = "DCOffset"
    Public Const cnstModeCurrent_KeyAngle As String = "KeyAngle"
    Public Const cnstModeCurrent_KeyPulseLength As String = "KeyPulseLength"
    Public Const cnstModeCurrent_Order As String = "Order"
    Public Const cnstModeCurrent_KeyLevelHigh As String = "KeyLevelHigh"
    Public Const cnstModeCurrent_KeyLevelLow As String = "KeyLevelLow"

#End Region

#Region " Declare Constant and Variable for HardWare                                                                                  "
    ''' <summary>
    ''' Hardware setting names; each pairs by name with a hardware command above (SR, SP, WD) and
    ''' with a hardware XML name below.
    ''' </summary>
    Public Const cnstHardware_RampTime = "RampTime"
    Public Const cnstHardware_PeriodLimit = "PeriodLimit"
    Public Const cnstHardware_WatchDog = "WatchDog"

#End Region

#Region " Declare Constant and Variable for Ramp Configuration                                                                        "
    '     Define Ramp Configuration Mode
    Public Const cnstRampConfigurationMode_Advanced As String = "Advanced"
    Public Const cnstRampConfigurationMode_Basic As String = "Basic"
    Public Const cnstRampConfigurationMode_Cycle As String = "Cycle"
    Public Const cnstRampConfigurationMode_NormalReverse As String = "NormalReverse"

    ''' <summary>
    ''' Ramp step names run Step_1 to Step_5, matching the advanced ramp's maximum of 5 visible
    ''' steps set further down.
    ''' </summary>
    Public Const cnstRampConfiguration As String = "RampConfiguration"
    Public Const cnstRampConfiguration_Start As String = "Start"
    Public Const cnstRampConfiguration_Stop As String = "Stop"
    Public Const cnstRampConfiguration_StepTotal As String = "StepTotal"
    Public Const cnstRampConfiguration_TimeTotal As String = "TimeTotal"
    Public Const cnstRampConfiguration_TimeStep As String = "TimeStep"
    Public Const cnstRampConfiguration_Step As String = "Step"
    Public Const cnstRampConfiguration_Step_1 As String = "Step_1"
    Public Const cnstRampConfiguration_Step_2 As String = "Step_2"
    Public Const cnstRampConfiguration_Step_3 As String = "Step_3"
    Public Const cnstRampConfiguration_Step_4 As String = "Step_4"
    Public Const cnstRampConfiguration_Step_5 As String = "Step_5"
    ''' <summary>
    ''' The position names add _Up and _Down to the base position name.
    ''' </summary>
    Public Const cnstRampConfiguration_Position As String = "RampConfiguration_Position"
    Public Const cnstRampConfiguration_Position_Up As String = "RampConfiguration_Position_Up"
    Public Const cnstRampConfiguration_Position_Down As String = "RampConfiguration_Position_Down"

    ''' <summary>
    ''' Ramp setup field names; voltage and value each come as a _Min and _Max pair.
    ''' </summary>
    Public Const cnstRampConfiguration_Setup As String = "RampSetup"
    Public Const cnstRampConfiguration_Setup_Sensor As String = "Sensor"
    Public Const cnstRampConfiguration_Setup_Sensitivity As String = "Sensitivity"
    Public Const cnstRampConfiguration_Setup_Unit As String = "Unit"
    Public Const cnstRampConfiguration_Setup_OutputType As String = "OutputType"
    Public Const cnstRampConfiguration_Setup_Frequency As String = "Frequency"
    Public Const cnstRampConfiguration_Setup_Voltage_Min As String = "Voltage_Min"
    Public Const cnstRampConfiguration_Setup_Voltage_Max As String = "Voltage_Max"
    Public Const cnstRampConfiguration_Setup_Value_Min As String = "Value_Min"
    Public Const cnstRampConfiguration_Setup_Value_Max As String = "Value_Max"

#End Region

#Region " Declare Constant and Variable for Configuration                                                                             "
    ''' <summary>
    ''' Sensor fields hold an input type and separate input and output units.
    ''' </summary>
    Public Const cnstSensor As String = "Sensor"
    Public Const cnstSensor_INType As String = "INType"
    Public Const cnstSensor_INUnit As String = "INUnit"
    Public Const cnstSensor_OUTUnit As String = "OUTUnit"

    ''' <summary>
    ''' Vibration calculator fields: unit, type, speed and value, matching the vibcalc XML names
    ''' below.
    ''' </summary>
    Public Const cnstVibrationCalculator As String = "VibrationCalculator"
    Public Const cnstVibrationCalculator_Unit As String = "Unit"
    Public Const cnstVibrationCalculator_Type As String = "Type"
    Public Const cnstVibrationCalculator_Speed As String = "Speed"
    Public Const cnstVibrationCalculator_Value As String = "Value"

    ''' <summary>
    ''' "Configuration" is both the group name and one of its own fields, and "Sensor" here repeats
    ''' the sensor group's name.
    ''' </summary>
    Public Const cnstConfiguration As String = "Configuration"
    Public Const cnstConfiguration_Folder As String = "Folder"
    Public Const cnstConfiguration_DefaultFile As String = "Default"
    Public Const cnstConfiguration_Log As String = "Log"
    Public Const cnstConfiguration_Configuration As String = "Configuration"
    Public Const cnstConfiguration_Sensor As String = "Sensor"

#End Region

    '********************************************** DEFINE CALCULATION CONSTANTS *****************************
    '     Define calculation constant
    Public Const cnstPrecision As Single = 0.01F
    ''' <summary>
    ''' 3.1415927 is the nearest Single to π, so extra digits would give no more precision in Single
    ''' arithmetic.
    ''' </summary>
    Public Const cnstPI As Single = 3.1415927F
    ''' <summary>
    ''' Standard gravity in m/s²: 1 g is 9.80665 m/s², so 2 g is 19.6133 m/s².
    ''' </summary>
    Public Const cnstG As Single = 9.80665F
    ''' <summary>
    ''' Three-digit forms of 1/√2 and √2. For a sine, 100 mV peak gives 70.7 mV RMS, and 70.7 ×
    ''' 1.414 gives 99.97 mV back, so a round trip loses about 0.03% because both factors are
    ''' rounded.
    ''' </summary>
    Public Const cnstPeakToRMS As Single = 0.707F
    Public Const cnstRMSToPeak As Single = 1.414F
    ''' <summary>
    ''' Millimetres per inch: 25.4 mm/s is 1 inch/s, and since a mil is a thousandth of an inch the
    ''' same factor turns 25.4 μm into 1 mil.
    ''' </summary>
    Public Const cnstUnitsMetricToImperial As Single = 25.4F

    '     Define User Signal Constant
    Public Const cnstSignalHarmonic As UInt16 = 10
    ''' <summary>
    ''' Arrays cannot be Const, so these are Public fields whose contents code can change. Each has
    ''' 11 entries, indices 0 to 10, so the highest index equals cnstSignalHarmonic. The first array
    ''' holds 1 at indices 1 and 3, and the second array holds 85 and 50 at those same indices.
    ''' </summary>
    Public cnstUserSignalHarmonic() As Byte = {0, 1, 0, 1, 0, 0, 0, 0, 0, 0, 0}

    ''' <summary>
    ''' Byte entries limit each value to the range 0 to 255.
    ''' </summary>
    Public cnstUserSignalHarmonicValue() As Byte = {0, 85, 0, 50, 0, 0, 0, 0, 0, 0, 0}

    ''' <summary>
    ''' 1000 μs is one period of a 1 kHz signal; the 250 μs extension is a quarter of that period.
    ''' </summary>
    Public Const cnstSignalPeriod As UInt16 = 1000 '[us]
    Public Const cnstSignalPeriodExtension As UInt16 = 250 '[us]

    ''' <summary>
    ''' The 4000 mV maximum is mapped onto the signed 16-bit range, -32768 to 32767.
    ''' </summary>
    Public Const cnstAmplitudeMax As UInt16 = 4000 '[mV]
    Public Const cnstAmplitudeCalc_Min As Integer = -32768 '[mV]
    Public Const cnstAmplitudeCalc_Max As Integer = 32767 '[mV]
    ''' <summary>
    ''' Evaluated at compile time as 32767 / 4000 = 8.19175: 1000 mV × 8.19175 ≈ 8192, and the full
    ''' 4000 mV reaches 32767, the top of the range.
    ''' </summary>
    Public Const cnstAmplitudeRatio_HW_SW As Single = cnstAmplitudeCalc_Max / cnstAmplitudeMax


    ''' <summary>
    ''' Up to 512 points; with the values below, one 1.0 s interval holds ten 0.1 s steps.
    ''' </summary>
    Public Const cnstSpeedAcceleration_Points As UInt16 = 512 'Maximum Number of Points
    Public Const cnstSpeedAcceleration_Ratio As Single = 0.0832F
    Public Const cnstSpeedAcceleration_TimeInterval As Single = 1.0F
    Public Const cnstSpeedAcceleration_TimeStep As Single = 0.1F

    ''' <summary>
    ''' Fractions, not percent numbers: 25% is 0.25, so a quarter of the 4000 mV amplitude maximum
    ''' is 4000 × 0.25 = 1000 mV.
    ''' </summary>
    Public Const cnstPercent_0 As Single = 0.0F '      [0%]
    Public Const cnstPercent_25 As Single = 0.25F '       [25%]
    Public Const cnstPercent_50 As Single = 0.5F '       [50%]
    Public Const cnstPercent_75 As Single = 0.75F '       [75%]
    Public Const cnstPercent_100 As Single = 1.0F '     [100%]

    '     Define Default Coeficient for calibration
    Public Const cnstCalibration_Default_Coeficient_Multiplication As Integer = 1
    ''' <summary>
    ''' The default calibration changes nothing: a value multiplied by 1 and increased by 0 is
    ''' unchanged, e.g. 1500 stays 1500.
    ''' </summary>
    Public Const cnstCalibration_Default_Coeficient_Addition As Integer = 0


    '     Define Unit Size
    Public Const cnstUnit_Unknown As String = "???"
    ''' <summary>
    ''' cnstUnit_Acceleration is rpm/s, a rate of change of speed, unlike the calculator's m/s2 and
    ''' inch/s2 acceleration units below.
    ''' </summary>
    Public Const cnstUnit_Frequency As String = "Hz"
    Public Const cnstUnit_VoltageMili As String = "mV"
    Public Const cnstUnit_Voltage As String = "V"
    Public Const cnstUnit_Angle As String = "°"
    Public Const cnstUnit_Percentage As String = "%"
    Public Const cnstUnit_Number As String = "Nr."
    Public Const cnstUnit_Speed As String = "rpm"
    Public Const cnstUnit_CurrentMili As String = "mA"
    Public Const cnstUnit_Time As String = "s"
    Public Const cnstUnit_TimeMili As String = "ms"
    Public Const cnstUnit_Displacement_MeterMili As String = "mm"
    Public Const cnstUnit_Acceleration As String = "rpm/s"

    '     Define Calculator Unit
    Public Const cnstUnit_Displacement_EU As String = "μm"
    ''' <summary>
    ''' EU and US units differ by fixed factors: μm to mils and mm/s to inch/s by 25.4, m/s2 to
    ''' inch/s2 by 1000 / 25.4 ≈ 39.37. The g text is the same in both systems.
    ''' </summary>
    Public Const cnstUnit_Displacement_US As String = "mils"
    Public Const cnstUnit_Velocity_EU As String = "mm/s"
    Public Const cnstUnit_Velocity_US As String = "inch/s"
    Public Const cnstUnit_Acceleration_EU As String = "m/s2"
    Public Const cnstUnit_Acceleration_US As String = "inch/s2"
    Public Const cnstUnit_AccelerationG_EU As String = "g"
    Public Const cnstUnit_AccelerationG_US As String = "g"
    Public Const cnstUnit_Temperature_EU As String = "°C"
    Public Const cnstUnit_Temperature_US As String = "K"

    '     Define Value Type
    Public Const cnstValueType_RMS As String = "RMS"
    ''' <summary>
    ''' For a sine, P-P is twice 0-P and RMS is 0-P × 0.707 (cnstPeakToRMS): 10 as 0-P is 20 as P-P
    ''' and 7.07 as RMS.
    ''' </summary>
    Public Const cnstValueType_0P As String = "0-P"
    Public Const cnstValueType_PP As String = "P-P"
    Public Const cnstValueType_SMAX As String = "SMAX."

    '     Define Command Example
    Public Const cnstCommandExample_Hardware_Information As String = "HARDWARE - INFO"
    ''' <summary>
    ''' Command example titles name an area, then a function, joined by " - ", e.g. MODE SIGNAL -
    ''' SINE.
    ''' </summary>
    Public Const cnstCommandExample_ModeSignal_Off As String = "MODE SIGNAL - OFF"
    Public Const cnstCommandExample_ModeSignal_Sine As String = "MODE SIGNAL - SINE"
    Public Const cnstCommandExample_ModeSignal_Square As String = "MODE SIGNAL - SQUARE"
    Public Const cnstCommandExample_ModeSignal_Triangle As String = "MODE SIGNAL - TRIANGLE"
    Public Const cnstCommandExample_ModeSignal_Saw As String = "MODE SIGNAL - SAW"
    Public Const cnstCommandExample_ModeSignal_UserFunction As String = "MODE SIGNAL - USER FUNCTION"
    Public Const cnstCommandExample_ModeSignalDC As String = "MODE SIGNAL DC"
    Public Const cnstCommandExample_ModeSpeed As String = "MODE SPEED"
    Public Const cnstCommandExample_ModeCurrentDC As String = "MODE CURRENT DC"
    Public Const cnstCommandExample_ModeCurrent_DC As String = "MODE CURRENT - ONLY DC"
    Public Const cnstCommandExample_ModeCurrent_ACDC As String = "MODE CURRENT - AC and DC"
    Public Const cnstCommandExample_ModeCurrent_ACDC_KPPassive As String = "MODE CURRENT - AC and DC with KP passive"
    Public Const cnstCommandExample_ModeCurrent_ACDC_KPActive As String = "MODE CURRENT - AC and DC with KP active"

    ''' <summary>
    ''' The same pattern continues for stored functions, calibration, the user function and hardware
    ''' settings; the hardware titles pair by name with the WD, SP, SR, FW, SS and FR commands.
    ''' </summary>
    Public Const cnstCommandExample_DefaultFunction_Read As String = "DEFAULT FUNCTION - READ"
    Public Const cnstCommandExample_DefaultFunction_Write As String = "DEFAULT FUNCTION - WRITE"
    Public Const cnstCommandExample_Calibration_Read As String = "CALIBRATION - READ"
    Public Const cnstCommandExample_Calibration_Write As String = "CALIBRATION - WRITE"
    Public Const cnstCommandExample_UserFunction_Read_ASCII As String = "USER FUNCTION - READ - ASCII"
    Public Const cnstCommandExample_UserFunction_Read_BIN As String = "USER FUNCTION - READ - BIN"
    Public Const cnstCommandExample_UserFunction_Write As String = "USER FUNCTION - WRITE"
    Public Const cnstCommandExample_Hardware_Watchdog As String = "HARDWARE - WATCHDOG"
    Public Const cnstCommandExample_Hardware_PeriodLimit As String = "HARDWARE - PERIOD LIMIT"
    Public Const cnstCommandExample_Hardware_RampTime_Linear As String = "HARDWARE - RAMP TIME - LINEAR"
    Public Const cnstCommandExample_Hardware_RampTime_Exponential As String = "HARDWARE - RAMP TIME - EXPONENTIAL"
    Public Const cnstCommandExample_Hardware_Firmware As String = "HARDWARE - FIRMWARE"
    Public Const cnstCommandExample_Hardware_SerialNumber As String = "HARDWARE - SERIAL NUMBER"
    Public Const cnstCommandExample_Hardware_FactoryReset As String = "HARDWARE - FACTORY RESET"

    '     Define Nothing Combo Box
    Public Const cnstComboBoxNothing As String = "..."
    ''' <summary>
    ''' Placeholder texts for an empty combo box choice and an empty text field; as ordinary
    ''' strings, a real entry equal to one of them cannot be told apart from it.
    ''' </summary>
    Public Const cnstTextNothing As String = "-----"

    '     Define Administration
    Public Const cnstAdministration_Calibration_Reset_CoefMulti As SByte = 1
    ''' <summary>
    ''' Reset values equal the default calibration coefficients above (multiply by 1, add 0) but are
    ''' typed SByte, so each must stay within -128 to 127.
    ''' </summary>
    Public Const cnstAdministration_Calibration_Reset_CoefAdd As SByte = 0

    '     Define Ramp Configration Step Control
    Public Const cnstRampConfiguration_Basic_Step_MaxVisible As Integer = 3
    ''' <summary>
    ''' Basic ramps show up to 3 steps; advanced ramps show between 2 and 5, and 5 is also the
    ''' number of Step_ names above. A step value goes up to 10.
    ''' </summary>
    Public Const cnstRampConfiguration_Advanced_Step_MaxVisible As Integer = 5
    Public Const cnstRampConfiguration_Advanced_Step_MinVisible As Integer = 2
    Public Const cnstRampConfigration_Step_MaxValue As Integer = 10

    '     Define Ramp Configration
    Public Const cnstRampConfiguration_ModeSignal_RampValue As Integer = 10
    ''' <summary>
    ''' Ramp value per mode: 10 for signal and current, 3 for speed and 1 for both DC modes.
    ''' </summary>
    Public Const cnstRampConfiguration_ModeSignalDC_RampValue As Integer = 1
    Public Const cnstRampConfiguration_ModeSpeed_RampValue As Integer = 3
    Public Const cnstRampConfiguration_ModeCurrentDC_RampValue As Integer = 1
    Public Const cnstRampConfiguration_ModeCurrent_RampValue As Integer = 10

    '     Define Ramp Setup
    Public Const cnstRampSetup_Value = 5
    Public Const cnstRampSetup_ValueLimit = 4 '0,5,4 -> 0,Min,5,5,5 , 0,0,5,5,5 -> 0,0,5,Max,Max

    '     Define XML
    Public Const cnstXML_FGSetting As String = "FG320-SETTING"
    ''' <summary>
    ''' XML names for the settings file; besides FG320-SETTING and FG-SENSOR, they are lowercase and
    ''' joined by hyphens.
    ''' </summary>
    Public Const cnstXML_Date As String = "date"
    Public Const cnstXML_Time As String = "time"
    Public Const cnstXML_Version As String = "version"
    Public Const cnstXML_Language As String = "language"
    Public Const cnstXML_Units As String = "units"
    Public Const cnstXML_UpdateAutomatic As String = "updateautomatic"

    ''' <summary>
    ''' Configuration and sensor each have a default name and a file name.
    ''' </summary>
    Public Const cnstXML_FileName_Description As String = "description"
    Public Const cnstXML_Default_Configuration As String = "default-configuration"
    Public Const cnstXML_FileName_Configuration As String = "filename-configuration"
    Public Const cnstXML_Default_Sensor As String = "default-sensor"
    Public Const cnstXML_FileName_Sensor As String = "filename-sensor"
    Public Const cnstXML_COMPort As String = "comport"

    ''' <summary>
    ''' Hardware XML names pair with the hardware setting names above; the ramp time has a base name
    ''' and linear and exponential variants.
    ''' </summary>
    Public Const cnstXML_Hardware_WatchDog As String = "hardware-watchdog"
    Public Const cnstXML_Hardware_PeriodLimit As String = "hardware-periodlimit"
    Public Const cnstXML_Hardware_RampTime As String = "hardware-ramptime"
    Public Const cnstXML_Hardware_RampTime_Linear As String = "hardware-ramptime-linear"
    Public Const cnstXML_Hardware_RampTime_Exponential As String = "hardware-ramptime-exponential"

    Public Const cnstXML_ModeActive As String = "mode-active"

    ''' <summary>
    ''' Ramp timing is stored per mode under three names each, step total, total time and step time,
    ''' prefixed by the mode, e.g. speed-timetotal.
    ''' </summary>
    Public Const cnstXML_Ramp_Visible As String = "ramp-visible"
    Public Const cnstXML_Ramp_Advanced As String = "ramp-advanced"
    Public Const cnstXML_Ramp_Basic As String = "ramp-basic"
    Public Const cnstXML_Ramp_Cycle As String = "ramp-cycle"
    Public Const cnstXML_Ramp_StepMax As String = "ramp-stepmax"
    Public Const cnstXML_Ramp_ModeSignal_StepTotal As String = "signal-steptotal"
    Public Const cnstXML_Ramp_ModeSignal_TimeTotal As String = "signal-timetotal"
    Public Const cnstXML_Ramp_ModeSignal_TimeStep As String = "signal-timestep"
    Public Const cnstXML_Ramp_ModeSpeed_StepTotal As String = "speed-steptotal"
    Public Const cnstXML_Ramp_ModeSpeed_TimeTotal As String = "speed-timetotal"
    Public Const cnstXML_Ramp_ModeSpeed_TimeStep As String = "speed-timestep"
    Public Const cnstXML_Ramp_ModeCurrentDC_StepTotal As String = "currentdc-steptotal"
    Public Const cnstXML_Ramp_ModeCurrentDC_TimeTotal As String = "currentdc-timetotal"
    Public Const cnstXML_Ramp_ModeCurrentDC_TimeStep As String = "currentdc-timestep"
    'XML Ramp Mode Current
    Public Const cnstXML_Ramp_ModeCurrent_StepTotal As String = "current-steptotal"
    Public Const cnstXML_Ramp_ModeCurrent_TimeTotal As String = "current-timetotal"
    Public Const cnstXML_Ramp_ModeCurrent_TimeStep As String = "current-timestep"

    ''' <summary>
    ''' Ramp setup is stored separately for the advanced and the basic ramp.
    ''' </summary>
    Public Const cnstXML_Setup As String = "setup"
    Public Const cnstXML_SetupRamp_Advanced As String = "setup-ramp-advanced"
    Public Const cnstXML_SetupRamp_Basic As String = "setup-ramp-basic"

    ''' <summary>
    ''' "setting" and "id" are short generic names with no mode prefix.
    ''' </summary>
    Public Const cnstXML_Setting As String = "setting"
    Public Const cnstXML_ID As String = "id"
    '     Calculator
    Public Const cnstXML_CalculatorSignalInput As String = "calculator-signal-input"
    ''' <summary>
    ''' Signal calculator names cover input, output, their types and steps, and a sensor.
    ''' </summary>
    Public Const cnstXML_CalculatorSignalInputType As String = "calculator-signal-inputtype"
    Public Const cnstXML_CalculatorSignalInputStep As String = "calculator-signal-inputstep"
    Public Const cnstXML_CalculatorSignalOutput As String = "calculator-signal-output"
    Public Const cnstXML_CalculatorSignalOutputType As String = "calculator-signal-outputtype"
    Public Const cnstXML_CalculatorSignalOutputStep As String = "calculator-signal-outputstep"
    Public Const cnstXML_CalculatorSignalInputSensor As String = "calculator-signal-sensor"
    Public Const cnstXML_VibrationCalculatorUnit As String = "vibcalc-unit"
    Public Const cnstXML_VibrationCalculatorType As String = "vibcalc-type"
    Public Const cnstXML_VibrationCalculatorSpeed As String = "vibcalc-speed"
    Public Const cnstXML_VibrationCalculatorValue As String = "vibcalc-value"
    Public Const cnstXML_VibrationCalculatorSpeedValue As String = "vibcalc-speed-value"
    Public Const cnstXML_VibrationCalculatorValueValue As String = "vibcalc-value-value"
    '     Signal
    Public Const cnstXML_Signal As String = "signal"
    ''' <summary>
    ''' Signal values, their -step names and their -range names form three parallel sets with the
    ''' same eight fields in the same order.
    ''' </summary>
    Public Const cnstXML_SignalActive As String = "signal-active"
    Public Const cnstXML_SignalFrequency As String = "signal-frequency"
    Public Const cnstXML_SignalAmplitude As String = "signal-amplitude"
    Public Const cnstXML_SignalSignalShape As String = "signal-signalshape"
    Public Const cnstXML_SignalDCOffset As String = "signal-dcoffset"
    Public Const cnstXML_SignalKeyAngle As String = "signal-keyangle"
    Public Const cnstXML_SignalKeyPulseLength As String = "signal-keypulselength"
    Public Const cnstXML_SignalOrder As String = "signal-order"
    Public Const cnstXML_SignalKeyLevelHigh As String = "signal-keylevelhigh"
    Public Const cnstXML_SignalKeyLevelLow As String = "signal-keylevellow"
    'XML Signal Step
    Public Const cnstXML_SignalFrequencyStep As String = "signal-frequencystep"
    Public Const cnstXML_SignalAmplitudeStep As String = "signal-amplitudestep"
    Public Const cnstXML_SignalDCOffsetStep As String = "signal-dcoffsetstep"
    Public Const cnstXML_SignalKeyAngleStep As String = "signal-keyanglestep"
    Public Const cnstXML_SignalKeyPulseLengthStep As String = "signal-keypulselengthstep"
    Public Const cnstXML_SignalOrderStep As String = "signal-orderstep"
    Public Const cnstXML_SignalKeyLevelHighStep As String = "signal-keylevelhighstep"
    Public Const cnstXML_SignalKeyLevelLowStep As String = "signal-keylevellowstep"
    'XML Signal Range
    Public Const cnstXML_SignalFrequencyRange As String = "signal-frequencyrange"
    Public Const cnstXML_SignalAmplitudeRange As String = "signal-amplituderange"
    Public Const cnstXML_SignalDCOffsetRange As String = "signal-dcoffsetrange"
    Public Const cnstXML_SignalKeyAngleRange As String = "signal-keyanglerange"
    Public Const cnstXML_SignalKeyPulseLengthRange As String = "signal-keypulselengthrange"
    Public Const cnstXML_SignalOrderRange As String = "signal-orderrange"
    Public Const cnstXML_SignalKeyLevelHighRange As String = "signal-keylevelhighrange"
    Public Const cnstXML_SignalKeyLevelLowRange As String = "signal-keylevellowrange"

    '     Signal DC 
    Public Const cnstXML_CalculatorSignalDCInput As String = "calculator-signaldc-input"
    ''' <summary>
    ''' The signal DC calculator stores input and output limits, an output step and an inversion
    ''' name, while the signal DC mode itself stores only its offset.
    ''' </summary>
    Public Const cnstXML_CalculatorSignalDCInputMin As String = "calculator-signaldc-inputminimum"
    Public Const cnstXML_CalculatorSignalDCInputMax As String = "calculator-signaldc-inputmaximum"
    Public Const cnstXML_CalculatorSignalDCOutput As String = "calculator-signaldc-output"
    Public Const cnstXML_CalculatorSignalDCOutputMin As String = "calculator-signaldc-outputminimum"
    Public Const cnstXML_CalculatorSignalDCOutputMax As String = "calculator-signaldc-outputmaximum"
    Public Const cnstXML_CalculatorSignalDCOutputStep As String = "calculator-signaldc-outputstep"
    Public Const cnstXML_CalculatorSignalDCInversion As String = "calculator-signaldc-inversion"
    Public Const cnstXML_SignalDC As String = "signaldc"
    Public Const cnstXML_SignalDCActive As String = "signaldc-active"
    Public Const cnstXML_SignalDCDCOffset As String = "signaldc-dcoffset"
    'XML Signal DC Step
    Public Const cnstXML_SignalDCDCOffsetStep As String = "signaldc-dcoffsetstep"
    'XML Signal DC Range
    Public Const cnstXML_SignalDCDCOffsetRange As String = "signaldc-dcoffsetrange"

    '     Speed
    Public Const cnstXML_Speed As String = "speed"
    ''' <summary>
    ''' Speed names follow the same value, -step and -range pattern as the signal names, for
    ''' frequency, speed and teeth.
    ''' </summary>
    Public Const cnstXML_SpeedActive As String = "speed-active"
    Public Const cnstXML_SpeedFrequency As String = "speed-frequency"
    Public Const cnstXML_SpeedSpeed As String = "speed-speed"
    Public Const cnstXML_SpeedTeeth As String = "speed-teeth"
    'XML Speed Step
    Public Const cnstXML_SpeedFrequencyStep As String = "speed-frequencystep"
    Public Const cnstXML_SpeedSpeedStep As String = "speed-speedstep"
    Public Const cnstXML_SpeedTeethStep As String = "speed-teethstep"
    'XML Speed Range
    Public Const cnstXML_SpeedFrequencyRange As String = "speed-frequencyrange"
    Public Const cnstXML_SpeedSpeedRange As String = "speed-speedrange"
    Public Const cnstXML_SpeedTeethRange As String = "speed-teethrange"
    'XML Speed RadiobuttonMode
    Public Const cnstXML_SpeedTypeFrequency As String = "speed-rbtnfrequency"
    ''' <summary>
    ''' The two speed setting choices, frequency or speed with teeth, are stored under separate
    ''' names.
    ''' </summary>
    Public Const cnstXML_SpeedTypeSpeedTeeth As String = "speed-rbtnspeedteeth"
    'XML Speed Ramp
    Public Const cnstXML_SpeedRampTimeTotal As String = "speed-ramptimetotal"
    ''' <summary>
    ''' Speed ramp values: total time, acceleration and the start and stop speeds.
    ''' </summary>
    Public Const cnstXML_SpeedRampAcceleration As String = "speed-rampacceleration"
    Public Const cnstXML_SpeedRampSpeedStart As String = "speed-rampspeedstart"
    Public Const cnstXML_SpeedRampSpeedStop As String = "speed-rampspeedstop"

    '     Current DC
    Public Const cnstXML_CalculatorCurrentDCInput As String = "calculator-currentdc-input"
    ''' <summary>
    ''' The current DC calculator stores an output unit and output limits; the mode stores the
    ''' current value, its step and its range.
    ''' </summary>
    Public Const cnstXML_CalculatorCurrentDCOutput As String = "calculator-currentdc-output"
    Public Const cnstXML_CalculatorCurrentDCOutputUnit As String = "calculator-currentdc-outputunit"
    Public Const cnstXML_CalculatorCurrentDCOutputMin As String = "calculator-currentdc-outputminimum"
    Public Const cnstXML_CalculatorCurrentDCOutputMax As String = "calculator-currentdc-outputmaximum"
    Public Const cnstXML_CurrentDC As String = "currentdc"
    Public Const cnstXML_CurrentDCActive As String = "currentdc-active"
    Public Const cnstXML_CurrentDCCurrent As String = "currentdc-current"
    'XML Current DC Step
    Public Const cnstXML_CurrentDCCurrentStep As String = "currentdc-currentstep"
    'XML Current DC Range
    Public Const cnstXML_CurrentDCCurrentRange As String = "currentdc-currentrange"

    '     Current 
    Public Const cnstXML_Current As String = "current"
    ''' <summary>
    ''' Current mode names use the current- prefix. cnstXML_CurrentDCOffset is "current-dcoffset",
    ''' the current mode's offset, while every Current DC mode name starts with "currentdc-".
    ''' </summary>
    Public Const cnstXML_CurrentActive As String = "current-active"
    Public Const cnstXML_CurrentFrequency As String = "current-frequency"
    Public Const cnstXML_CurrentAmplitude As String = "current-amplitude"
    Public Const cnstXML_CurrentSignalShape As String = "current-signalshape"
    Public Const cnstXML_CurrentDCOffset As String = "current-dcoffset"
    Public Const cnstXML_CurrentKeyAngle As String = "current-keyangle"
    Public Const cnstXML_CurrentKeyPulseLength As String = "current-keypulselength"
    Public Const cnstXML_CurrentOrder As String = "current-order"
    Public Const cnstXML_CurrentKeyLevelHigh As String = "current-keylevelhigh"
    Public Const cnstXML_CurrentKeyLevelLow As String = "current-keylevellow"
    'XML Current Step
    Public Const cnstXML_CurrentFrequencyStep As String = "current-frequencystep"
    Public Const cnstXML_CurrentAmplitudeStep As String = "current-amplitudestep"
    Public Const cnstXML_CurrentDCOffsetStep As String = "current-dcoffsetstep"
    Public Const cnstXML_CurrentKeyAngleStep As String = "current-keyanglestep"
    Public Const cnstXML_CurrentKeyPulseLengthStep As String = "current-keypulselengthstep"
    Public Const cnstXML_CurrentOrderStep As String = "current-orderstep"
    Public Const cnstXML_CurrentKeyLevelHighStep As String = "current-keylevelhighstep"
    Public Const cnstXML_CurrentKeyLevelLowStep As String = "current-keylevellowstep"
    'XML Current Range
    Public Const cnstXML_CurrentFrequencyRange As String = "current-frequencyrange"
    Public Const cnstXML_CurrentAmplitudeRange As String = "current-amplituderange"
    Public Const cnstXML_CurrentDCOffsetRange As String = "current-dcoffsetrange"
    Public Const cnstXML_CurrentKeyAngleRange As String = "current-keyanglerange"
    Public Const cnstXML_CurrentKeyPulseLengthRange As String = "current-keypulselengthrange"
    Public Const cnstXML_CurrentOrderRange As String = "current-orderrange"
    Public Const cnstXML_CurrentKeyLevelHighRange As String = "current-keylevelhighrange"
    Public Const cnstXML_CurrentKeyLevelLowRange As String = "current-keylevellowrange"
    'XML Current RadiobuttonMode
    Public Const cnstXML_CurrentTypeDC As String = "current-rbtndc"
    ''' <summary>
    ''' Four current type choices, from DC only to AC and DC with the two key pulse variants, each
    ''' stored under its own name.
    ''' </summary>
    Public Const cnstXML_CurrentTypeDCAC As String = "current-rbtndcac"
    Public Const cnstXML_CurrentTypeDCACKPPassive As String = "current-rbtndcackppassive"
    Public Const cnstXML_CurrentTypeDCACKP As String = "current-rbtndcackp"

    '     Sensor
    Public Const cnstXML_FGSensor As String = "FG-SENSOR"
    ''' <summary>
    ''' FG-SENSOR is the sensor file's counterpart to FG320-SETTING; sensorcount holds a count,
    ''' "active" is short and unprefixed, and sensitivity is stored once for EU and once for US
    ''' units.
    ''' </summary>
    Public Const cnstXML_SensorCount As String = "sensorcount"
    Public Const cnstXML_SensorActive As String = "active"
    Public Const cnstXML_SensorName As String = "sensorname"
    Public Const cnstXML_SensorSensitivity_EU As String = "sensitivity_EU"
    Public Const cnstXML_SensorSensitivity_US As String = "sensitivity_US"
    Public Const cnstXML_SensorTypeInput As String = "typeinput"
    Public Const cnstXML_SensorTypeOutput As String = "typeoutput"
End Module
