Option Strict On
Option Explicit On


Namespace My

    'The program's settings: User scope is saved on exit (user.config), Application scope is read only.
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property


        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("BraroNia")>  _
        Public ReadOnly Property cnstApplicationName() As String
            Get
                Return CType(Me("cnstApplicationName"),String)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstApplication_Default_Configuration() As Integer
            Get
                Return CType(Me("cnstApplication_Default_Configuration"),Integer)
            End Get
            Set
                Me("cnstApplication_Default_Configuration") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstApplication_Default_Sensor() As Integer
            Get
                Return CType(Me("cnstApplication_Default_Sensor"),Integer)
            End Get
            Set
                Me("cnstApplication_Default_Sensor") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("FG320 firmware file (*.bin)|*.bin")>  _
        Public ReadOnly Property cnstApplication_FileNameFilter_Firmware() As String
            Get
                Return CType(Me("cnstApplication_FileNameFilter_Firmware"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("FG320 setting file (*.fgs)|*.fgs|All files (*.*)|*.*")>  _
        Public ReadOnly Property cnstApplication_FileNameFilter_Setting() As String
            Get
                Return CType(Me("cnstApplication_FileNameFilter_Setting"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("XML file (*.xml)|*.xml")>  _
        Public ReadOnly Property cnstApplication_FileNameFilter_XML() As String
            Get
                Return CType(Me("cnstApplication_FileNameFilter_XML"),String)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property cnstApplication_FileName_Configuration() As String
            Get
                Return CType(Me("cnstApplication_FileName_Configuration"),String)
            End Get
            Set
                Me("cnstApplication_FileName_Configuration") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property cnstApplication_FileName_Sensor() As String
            Get
                Return CType(Me("cnstApplication_FileName_Sensor"),String)
            End Get
            Set
                Me("cnstApplication_FileName_Sensor") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("FG320")>  _
        Public ReadOnly Property cnstApplication_HardwareType_FG() As String
            Get
                Return CType(Me("cnstApplication_HardwareType_FG"),String)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("320")>  _
        Public Property cnstApplication_HardwareVersion() As UShort
            Get
                Return CType(Me("cnstApplication_HardwareVersion"),UShort)
            End Get
            Set
                Me("cnstApplication_HardwareVersion") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("EN")>  _
        Public Property cnstApplication_Language_Setting() As String
            Get
                Return CType(Me("cnstApplication_Language_Setting"),String)
            End Get
            Set
                Me("cnstApplication_Language_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstApplication_RampActive_Setting() As Integer
            Get
                Return CType(Me("cnstApplication_RampActive_Setting"),Integer)
            End Get
            Set
                Me("cnstApplication_RampActive_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Metric")>  _
        Public Property cnstApplication_Unit_Setting() As String
            Get
                Return CType(Me("cnstApplication_Unit_Setting"),String)
            End Get
            Set
                Me("cnstApplication_Unit_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstApplication_UpdateAutomatic_Setting() As Integer
            Get
                Return CType(Me("cnstApplication_UpdateAutomatic_Setting"),Integer)
            End Get
            Set
                Me("cnstApplication_UpdateAutomatic_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public ReadOnly Property cnstCalculatorCurrentDCInput_1_Max() As Decimal
            Get
                Return CType(Me("cnstCalculatorCurrentDCInput_1_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public ReadOnly Property cnstCalculatorCurrentDCInput_1_Min() As Decimal
            Get
                Return CType(Me("cnstCalculatorCurrentDCInput_1_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public ReadOnly Property cnstCalculatorCurrentDCInput_2_Max() As Decimal
            Get
                Return CType(Me("cnstCalculatorCurrentDCInput_2_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstCalculatorCurrentDCInput_2_Min() As Decimal
            Get
                Return CType(Me("cnstCalculatorCurrentDCInput_2_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("24")>  _
        Public ReadOnly Property cnstCalculatorCurrentDCInput_3_Max() As Decimal
            Get
                Return CType(Me("cnstCalculatorCurrentDCInput_3_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstCalculatorCurrentDCInput_3_Min() As Decimal
            Get
                Return CType(Me("cnstCalculatorCurrentDCInput_3_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCalculatorCurrentDCInput_Setting() As Integer
            Get
                Return CType(Me("cnstCalculatorCurrentDCInput_Setting"),Integer)
            End Get
            Set
                Me("cnstCalculatorCurrentDCInput_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCalculatorCurrentDCMax_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalculatorCurrentDCMax_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public ReadOnly Property cnstCalculatorCurrentDCMax_Max() As Decimal
            Get
                Return CType(Me("cnstCalculatorCurrentDCMax_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1000")>  _
        Public ReadOnly Property cnstCalculatorCurrentDCMax_Min() As Decimal
            Get
                Return CType(Me("cnstCalculatorCurrentDCMax_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property cnstCalculatorCurrentDCMax_Setting() As Decimal
            Get
                Return CType(Me("cnstCalculatorCurrentDCMax_Setting"),Decimal)
            End Get
            Set
                Me("cnstCalculatorCurrentDCMax_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCalculatorCurrentDCMin_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalculatorCurrentDCMin_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public ReadOnly Property cnstCalculatorCurrentDCMin_Max() As Decimal
            Get
                Return CType(Me("cnstCalculatorCurrentDCMin_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1000")>  _
        Public ReadOnly Property cnstCalculatorCurrentDCMin_Min() As Decimal
            Get
                Return CType(Me("cnstCalculatorCurrentDCMin_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCalculatorCurrentDCMin_Setting() As Decimal
            Get
                Return CType(Me("cnstCalculatorCurrentDCMin_Setting"),Decimal)
            End Get
            Set
                Me("cnstCalculatorCurrentDCMin_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.01")>  _
        Public ReadOnly Property cnstCalculatorCurrentDCOutput_Step_1() As Decimal
            Get
                Return CType(Me("cnstCalculatorCurrentDCOutput_Step_1"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.1")>  _
        Public ReadOnly Property cnstCalculatorCurrentDCOutput_Step_2() As Decimal
            Get
                Return CType(Me("cnstCalculatorCurrentDCOutput_Step_2"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstCalculatorCurrentDCOutput_Step_3() As Decimal
            Get
                Return CType(Me("cnstCalculatorCurrentDCOutput_Step_3"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstCalculatorCurrentDCOutput_Step_Setting() As Integer
            Get
                Return CType(Me("cnstCalculatorCurrentDCOutput_Step_Setting"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCalculatorCurrentDCUnit_Setting() As Integer
            Get
                Return CType(Me("cnstCalculatorCurrentDCUnit_Setting"),Integer)
            End Get
            Set
                Me("cnstCalculatorCurrentDCUnit_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCalculatorCurrentDCValue_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalculatorCurrentDCValue_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCalculatorCurrentDCValue_Setting() As Decimal
            Get
                Return CType(Me("cnstCalculatorCurrentDCValue_Setting"),Decimal)
            End Get
            Set
                Me("cnstCalculatorCurrentDCValue_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCalculatorInputSensor_Setting() As Integer
            Get
                Return CType(Me("cnstCalculatorInputSensor_Setting"),Integer)
            End Get
            Set
                Me("cnstCalculatorInputSensor_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCalculatorInputType_Setting() As Integer
            Get
                Return CType(Me("cnstCalculatorInputType_Setting"),Integer)
            End Get
            Set
                Me("cnstCalculatorInputType_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCalculatorInput_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalculatorInput_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10000")>  _
        Public ReadOnly Property cnstCalculatorInput_Max() As Decimal
            Get
                Return CType(Me("cnstCalculatorInput_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.01")>  _
        Public ReadOnly Property cnstCalculatorInput_Min() As Decimal
            Get
                Return CType(Me("cnstCalculatorInput_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
        Public Property cnstCalculatorInput_Setting() As Decimal
            Get
                Return CType(Me("cnstCalculatorInput_Setting"),Decimal)
            End Get
            Set
                Me("cnstCalculatorInput_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.01")>  _
        Public ReadOnly Property cnstCalculatorInput_Step_1() As Decimal
            Get
                Return CType(Me("cnstCalculatorInput_Step_1"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.1")>  _
        Public ReadOnly Property cnstCalculatorInput_Step_2() As Decimal
            Get
                Return CType(Me("cnstCalculatorInput_Step_2"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstCalculatorInput_Step_3() As Decimal
            Get
                Return CType(Me("cnstCalculatorInput_Step_3"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstCalculatorInput_Step_4() As Decimal
            Get
                Return CType(Me("cnstCalculatorInput_Step_4"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property cnstCalculatorInput_Step_Setting() As Integer
            Get
                Return CType(Me("cnstCalculatorInput_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstCalculatorInput_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property cnstCalculatorOutputType_Setting() As Integer
            Get
                Return CType(Me("cnstCalculatorOutputType_Setting"),Integer)
            End Get
            Set
                Me("cnstCalculatorOutputType_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCalculatorOutput_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalculatorOutput_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100000")>  _
        Public ReadOnly Property cnstCalculatorOutput_Max() As Decimal
            Get
                Return CType(Me("cnstCalculatorOutput_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstCalculatorOutput_Min() As Decimal
            Get
                Return CType(Me("cnstCalculatorOutput_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property cnstCalculatorOutput_Setting() As Decimal
            Get
                Return CType(Me("cnstCalculatorOutput_Setting"),Decimal)
            End Get
            Set
                Me("cnstCalculatorOutput_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.01")>  _
        Public ReadOnly Property cnstCalculatorOutput_Step_1() As Decimal
            Get
                Return CType(Me("cnstCalculatorOutput_Step_1"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.1")>  _
        Public ReadOnly Property cnstCalculatorOutput_Step_2() As Decimal
            Get
                Return CType(Me("cnstCalculatorOutput_Step_2"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstCalculatorOutput_Step_3() As Decimal
            Get
                Return CType(Me("cnstCalculatorOutput_Step_3"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstCalculatorOutput_Step_4() As Decimal
            Get
                Return CType(Me("cnstCalculatorOutput_Step_4"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstCalculatorOutput_Step_5() As Decimal
            Get
                Return CType(Me("cnstCalculatorOutput_Step_5"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property cnstCalculatorOutput_Step_Setting() As Integer
            Get
                Return CType(Me("cnstCalculatorOutput_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstCalculatorOutput_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCalculatorSignalDCInputMax_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalculatorSignalDCInputMax_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("22")>  _
        Public ReadOnly Property cnstCalculatorSignalDCInputMax_Max() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCInputMax_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-22")>  _
        Public ReadOnly Property cnstCalculatorSignalDCInputMax_Min() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCInputMax_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-2")>  _
        Public Property cnstCalculatorSignalDCInputMax_Setting() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCInputMax_Setting"),Decimal)
            End Get
            Set
                Me("cnstCalculatorSignalDCInputMax_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCalculatorSignalDCInputMin_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalculatorSignalDCInputMin_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("22")>  _
        Public ReadOnly Property cnstCalculatorSignalDCInputMin_Max() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCInputMin_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-22")>  _
        Public ReadOnly Property cnstCalculatorSignalDCInputMin_Min() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCInputMin_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-18")>  _
        Public Property cnstCalculatorSignalDCInputMin_Setting() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCInputMin_Setting"),Decimal)
            End Get
            Set
                Me("cnstCalculatorSignalDCInputMin_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-2")>  _
        Public ReadOnly Property cnstCalculatorSignalDCInput_1_Max() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCInput_1_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-18")>  _
        Public ReadOnly Property cnstCalculatorSignalDCInput_1_Min() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCInput_1_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public ReadOnly Property cnstCalculatorSignalDCInput_2_Max() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCInput_2_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-9")>  _
        Public ReadOnly Property cnstCalculatorSignalDCInput_2_Min() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCInput_2_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCalculatorSignalDCInput_Setting() As Integer
            Get
                Return CType(Me("cnstCalculatorSignalDCInput_Setting"),Integer)
            End Get
            Set
                Me("cnstCalculatorSignalDCInput_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCalculatorSignalDCOutputMax_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalculatorSignalDCOutputMax_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstCalculatorSignalDCOutputMax_Max() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCOutputMax_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-100")>  _
        Public ReadOnly Property cnstCalculatorSignalDCOutputMax_Min() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCOutputMax_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property cnstCalculatorSignalDCOutputMax_Setting() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCOutputMax_Setting"),Decimal)
            End Get
            Set
                Me("cnstCalculatorSignalDCOutputMax_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCalculatorSignalDCOutputMin_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalculatorSignalDCOutputMin_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstCalculatorSignalDCOutputMin_Max() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCOutputMin_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-100")>  _
        Public ReadOnly Property cnstCalculatorSignalDCOutputMin_Min() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCOutputMin_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCalculatorSignalDCOutputMin_Setting() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCOutputMin_Setting"),Decimal)
            End Get
            Set
                Me("cnstCalculatorSignalDCOutputMin_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCalculatorSignalDCOutputValue_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalculatorSignalDCOutputValue_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCalculatorSignalDCOutputValue_Setting() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCOutputValue_Setting"),Decimal)
            End Get
            Set
                Me("cnstCalculatorSignalDCOutputValue_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.01")>  _
        Public ReadOnly Property cnstCalculatorSignalDCOutput_Step_1() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCOutput_Step_1"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.1")>  _
        Public ReadOnly Property cnstCalculatorSignalDCOutput_Step_2() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCOutput_Step_2"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstCalculatorSignalDCOutput_Step_3() As Decimal
            Get
                Return CType(Me("cnstCalculatorSignalDCOutput_Step_3"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstCalculatorSignalDCOutput_Step_Setting() As Integer
            Get
                Return CType(Me("cnstCalculatorSignalDCOutput_Step_Setting"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCalibrationAmplitudeAdd_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalibrationAmplitudeAdd_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.01")>  _
        Public ReadOnly Property cnstCalibrationAmplitudeAdd_Increment() As Decimal
            Get
                Return CType(Me("cnstCalibrationAmplitudeAdd_Increment"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstCalibrationAmplitudeAdd_Max() As Decimal
            Get
                Return CType(Me("cnstCalibrationAmplitudeAdd_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-100")>  _
        Public ReadOnly Property cnstCalibrationAmplitudeAdd_Min() As Decimal
            Get
                Return CType(Me("cnstCalibrationAmplitudeAdd_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstCalibrationAmplitudeAdd_Setting() As Decimal
            Get
                Return CType(Me("cnstCalibrationAmplitudeAdd_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
        Public ReadOnly Property cnstCalibrationAmplitudeMulti_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalibrationAmplitudeMulti_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1.5")>  _
        Public ReadOnly Property cnstCalibrationAmplitudeMulti_Max() As Decimal
            Get
                Return CType(Me("cnstCalibrationAmplitudeMulti_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public ReadOnly Property cnstCalibrationAmplitudeMulti_Min() As Decimal
            Get
                Return CType(Me("cnstCalibrationAmplitudeMulti_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstCalibrationAmplitudeMulti_Setting() As Decimal
            Get
                Return CType(Me("cnstCalibrationAmplitudeMulti_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCalibrationCurrentAdd_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalibrationCurrentAdd_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.01")>  _
        Public ReadOnly Property cnstCalibrationCurrentAdd_Increment() As Decimal
            Get
                Return CType(Me("cnstCalibrationCurrentAdd_Increment"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstCalibrationCurrentAdd_Max() As Decimal
            Get
                Return CType(Me("cnstCalibrationCurrentAdd_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-100")>  _
        Public ReadOnly Property cnstCalibrationCurrentAdd_Min() As Decimal
            Get
                Return CType(Me("cnstCalibrationCurrentAdd_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstCalibrationCurrentAdd_Setting() As Decimal
            Get
                Return CType(Me("cnstCalibrationCurrentAdd_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
        Public ReadOnly Property cnstCalibrationCurrentMulti_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalibrationCurrentMulti_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1.5")>  _
        Public ReadOnly Property cnstCalibrationCurrentMulti_Max() As Decimal
            Get
                Return CType(Me("cnstCalibrationCurrentMulti_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public ReadOnly Property cnstCalibrationCurrentMulti_Min() As Decimal
            Get
                Return CType(Me("cnstCalibrationCurrentMulti_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstCalibrationCurrentMulti_Setting() As Decimal
            Get
                Return CType(Me("cnstCalibrationCurrentMulti_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCalibrationDCOffsetAdd_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalibrationDCOffsetAdd_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.01")>  _
        Public ReadOnly Property cnstCalibrationDCOffsetAdd_Increment() As Decimal
            Get
                Return CType(Me("cnstCalibrationDCOffsetAdd_Increment"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstCalibrationDCOffsetAdd_Max() As Decimal
            Get
                Return CType(Me("cnstCalibrationDCOffsetAdd_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-100")>  _
        Public ReadOnly Property cnstCalibrationDCOffsetAdd_Min() As Decimal
            Get
                Return CType(Me("cnstCalibrationDCOffsetAdd_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstCalibrationDCOffsetAdd_Setting() As Decimal
            Get
                Return CType(Me("cnstCalibrationDCOffsetAdd_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
        Public ReadOnly Property cnstCalibrationDCOffsetMulti_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalibrationDCOffsetMulti_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1.5")>  _
        Public ReadOnly Property cnstCalibrationDCOffsetMulti_Max() As Decimal
            Get
                Return CType(Me("cnstCalibrationDCOffsetMulti_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public ReadOnly Property cnstCalibrationDCOffsetMulti_Min() As Decimal
            Get
                Return CType(Me("cnstCalibrationDCOffsetMulti_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstCalibrationDCOffsetMulti_Setting() As Decimal
            Get
                Return CType(Me("cnstCalibrationDCOffsetMulti_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCalibrationFrequencyAdd_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalibrationFrequencyAdd_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.01")>  _
        Public ReadOnly Property cnstCalibrationFrequencyAdd_Increment() As Decimal
            Get
                Return CType(Me("cnstCalibrationFrequencyAdd_Increment"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstCalibrationFrequencyAdd_Max() As Decimal
            Get
                Return CType(Me("cnstCalibrationFrequencyAdd_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-100")>  _
        Public ReadOnly Property cnstCalibrationFrequencyAdd_Min() As Decimal
            Get
                Return CType(Me("cnstCalibrationFrequencyAdd_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstCalibrationFrequencyAdd_Setting() As Decimal
            Get
                Return CType(Me("cnstCalibrationFrequencyAdd_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
        Public ReadOnly Property cnstCalibrationFrequencyMulti_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCalibrationFrequencyMulti_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1.5")>  _
        Public ReadOnly Property cnstCalibrationFrequencyMulti_Max() As Decimal
            Get
                Return CType(Me("cnstCalibrationFrequencyMulti_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public ReadOnly Property cnstCalibrationFrequencyMulti_Min() As Decimal
            Get
                Return CType(Me("cnstCalibrationFrequencyMulti_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstCalibrationFrequencyMulti_Setting() As Decimal
            Get
                Return CType(Me("cnstCalibrationFrequencyMulti_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("COM1")>  _
        Public Property cnstCOMPort() As String
            Get
                Return CType(Me("cnstCOMPort"),String)
            End Get
            Set
                Me("cnstCOMPort") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCurrentAmplitude_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCurrentAmplitude_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstCurrentAmplitude_Max() As Decimal
            Get
                Return CType(Me("cnstCurrentAmplitude_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstCurrentAmplitude_Min() As Decimal
            Get
                Return CType(Me("cnstCurrentAmplitude_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstCurrentAmplitude_Multiplier() As Integer
            Get
                Return CType(Me("cnstCurrentAmplitude_Multiplier"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCurrentAmplitude_Range_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentAmplitude_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstCurrentAmplitude_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property cnstCurrentAmplitude_Setting() As Decimal
            Get
                Return CType(Me("cnstCurrentAmplitude_Setting"),Decimal)
            End Get
            Set
                Me("cnstCurrentAmplitude_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCurrentAmplitude_Step_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentAmplitude_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstCurrentAmplitude_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCurrentDCCurrent_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCurrentDCCurrent_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("24")>  _
        Public ReadOnly Property cnstCurrentDCCurrent_Max() As Decimal
            Get
                Return CType(Me("cnstCurrentDCCurrent_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstCurrentDCCurrent_Min() As Decimal
            Get
                Return CType(Me("cnstCurrentDCCurrent_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstCurrentDCCurrent_Multiplier() As Integer
            Get
                Return CType(Me("cnstCurrentDCCurrent_Multiplier"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstCurrentDCCurrent_Range_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentDCCurrent_Range_Setting"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property cnstCurrentDCCurrent_Setting() As Decimal
            Get
                Return CType(Me("cnstCurrentDCCurrent_Setting"),Decimal)
            End Get
            Set
                Me("cnstCurrentDCCurrent_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.01")>  _
        Public ReadOnly Property cnstCurrentDCCurrent_Step_1() As Decimal
            Get
                Return CType(Me("cnstCurrentDCCurrent_Step_1"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.1")>  _
        Public ReadOnly Property cnstCurrentDCCurrent_Step_2() As Decimal
            Get
                Return CType(Me("cnstCurrentDCCurrent_Step_2"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstCurrentDCCurrent_Step_3() As Decimal
            Get
                Return CType(Me("cnstCurrentDCCurrent_Step_3"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstCurrentDCCurrent_Step_4() As Decimal
            Get
                Return CType(Me("cnstCurrentDCCurrent_Step_4"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property cnstCurrentDCCurrent_Step_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentDCCurrent_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstCurrentDCCurrent_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCurrentDCOffset_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCurrentDCOffset_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("24")>  _
        Public ReadOnly Property cnstCurrentDCOffset_Max() As Decimal
            Get
                Return CType(Me("cnstCurrentDCOffset_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstCurrentDCOffset_Min() As Decimal
            Get
                Return CType(Me("cnstCurrentDCOffset_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstCurrentDCOffset_Multiplier() As Integer
            Get
                Return CType(Me("cnstCurrentDCOffset_Multiplier"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCurrentDCOffset_Range_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentDCOffset_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstCurrentDCOffset_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property cnstCurrentDCOffset_Setting() As Decimal
            Get
                Return CType(Me("cnstCurrentDCOffset_Setting"),Decimal)
            End Get
            Set
                Me("cnstCurrentDCOffset_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property cnstCurrentDCOffset_Step_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentDCOffset_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstCurrentDCOffset_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstCurrentFrequency_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstCurrentFrequency_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20000")>  _
        Public ReadOnly Property cnstCurrentFrequency_Max() As Decimal
            Get
                Return CType(Me("cnstCurrentFrequency_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.01")>  _
        Public ReadOnly Property cnstCurrentFrequency_Min() As Decimal
            Get
                Return CType(Me("cnstCurrentFrequency_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstCurrentFrequency_Multiplier() As Integer
            Get
                Return CType(Me("cnstCurrentFrequency_Multiplier"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCurrentFrequency_Range_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentFrequency_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstCurrentFrequency_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property cnstCurrentFrequency_Setting() As Decimal
            Get
                Return CType(Me("cnstCurrentFrequency_Setting"),Decimal)
            End Get
            Set
                Me("cnstCurrentFrequency_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property cnstCurrentFrequency_Step_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentFrequency_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstCurrentFrequency_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCurrentKeyAngle_Range_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentKeyAngle_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstCurrentKeyAngle_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("45")>  _
        Public Property cnstCurrentKeyAngle_Setting() As Decimal
            Get
                Return CType(Me("cnstCurrentKeyAngle_Setting"),Decimal)
            End Get
            Set
                Me("cnstCurrentKeyAngle_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCurrentKeyAngle_Step_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentKeyAngle_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstCurrentKeyAngle_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCurrentKeyLevelHigh_Range_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentKeyLevelHigh_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstCurrentKeyLevelHigh_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property cnstCurrentKeyLevelHigh_Setting() As Decimal
            Get
                Return CType(Me("cnstCurrentKeyLevelHigh_Setting"),Decimal)
            End Get
            Set
                Me("cnstCurrentKeyLevelHigh_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property cnstCurrentKeyLevelHigh_Step_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentKeyLevelHigh_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstCurrentKeyLevelHigh_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCurrentKeyLevelLow_Range_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentKeyLevelLow_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstCurrentKeyLevelLow_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-4")>  _
        Public Property cnstCurrentKeyLevelLow_Setting() As Decimal
            Get
                Return CType(Me("cnstCurrentKeyLevelLow_Setting"),Decimal)
            End Get
            Set
                Me("cnstCurrentKeyLevelLow_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property cnstCurrentKeyLevelLow_Step_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentKeyLevelLow_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstCurrentKeyLevelLow_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCurrentKeyPulseLength_Range_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentKeyPulseLength_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstCurrentKeyPulseLength_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("25")>  _
        Public Property cnstCurrentKeyPulseLength_Setting() As Decimal
            Get
                Return CType(Me("cnstCurrentKeyPulseLength_Setting"),Decimal)
            End Get
            Set
                Me("cnstCurrentKeyPulseLength_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCurrentKeyPulseLength_Step_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentKeyPulseLength_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstCurrentKeyPulseLength_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCurrentOrder_Range_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentOrder_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstCurrentOrder_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property cnstCurrentOrder_Setting() As Decimal
            Get
                Return CType(Me("cnstCurrentOrder_Setting"),Decimal)
            End Get
            Set
                Me("cnstCurrentOrder_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCurrentOrder_Step_Setting() As Integer
            Get
                Return CType(Me("cnstCurrentOrder_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstCurrentOrder_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCurrentOutputDC() As Integer
            Get
                Return CType(Me("cnstCurrentOutputDC"),Integer)
            End Get
            Set
                Me("cnstCurrentOutputDC") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCurrentOutputDCAC() As Integer
            Get
                Return CType(Me("cnstCurrentOutputDCAC"),Integer)
            End Get
            Set
                Me("cnstCurrentOutputDCAC") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstCurrentOutputDCACKP() As Integer
            Get
                Return CType(Me("cnstCurrentOutputDCACKP"),Integer)
            End Get
            Set
                Me("cnstCurrentOutputDCACKP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property cnstCurrentOutputDCACKPPassive() As Integer
            Get
                Return CType(Me("cnstCurrentOutputDCACKPPassive"),Integer)
            End Get
            Set
                Me("cnstCurrentOutputDCACKPPassive") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SINE")>  _
        Public Property cnstCurrentSignalShape_Setting() As String
            Get
                Return CType(Me("cnstCurrentSignalShape_Setting"),String)
            End Get
            Set
                Me("cnstCurrentSignalShape_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstHardwarePeriodLimit_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstHardwarePeriodLimit_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("600")>  _
        Public ReadOnly Property cnstHardwarePeriodLimit_Max() As Integer
            Get
                Return CType(Me("cnstHardwarePeriodLimit_Max"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstHardwarePeriodLimit_Min() As Integer
            Get
                Return CType(Me("cnstHardwarePeriodLimit_Min"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public ReadOnly Property cnstHardwarePeriodLimit_Multiplier() As Integer
            Get
                Return CType(Me("cnstHardwarePeriodLimit_Multiplier"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstHardwarePeriodLimit_Setting() As Integer
            Get
                Return CType(Me("cnstHardwarePeriodLimit_Setting"),Integer)
            End Get
            Set
                Me("cnstHardwarePeriodLimit_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstHardwareRampTimeExponential() As Integer
            Get
                Return CType(Me("cnstHardwareRampTimeExponential"),Integer)
            End Get
            Set
                Me("cnstHardwareRampTimeExponential") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property cnstHardwareRampTimeLinear() As Integer
            Get
                Return CType(Me("cnstHardwareRampTimeLinear"),Integer)
            End Get
            Set
                Me("cnstHardwareRampTimeLinear") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstHardwareRampTime_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstHardwareRampTime_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("600")>  _
        Public ReadOnly Property cnstHardwareRampTime_Max() As Integer
            Get
                Return CType(Me("cnstHardwareRampTime_Max"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstHardwareRampTime_Min() As Integer
            Get
                Return CType(Me("cnstHardwareRampTime_Min"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public ReadOnly Property cnstHardwareRampTime_Multiplier() As Integer
            Get
                Return CType(Me("cnstHardwareRampTime_Multiplier"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstHardwareRampTime_Setting() As Integer
            Get
                Return CType(Me("cnstHardwareRampTime_Setting"),Integer)
            End Get
            Set
                Me("cnstHardwareRampTime_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstHardwareWatchDog_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstHardwareWatchDog_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("600")>  _
        Public ReadOnly Property cnstHardwareWatchDog_Max() As Integer
            Get
                Return CType(Me("cnstHardwareWatchDog_Max"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstHardwareWatchDog_Min() As Integer
            Get
                Return CType(Me("cnstHardwareWatchDog_Min"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public ReadOnly Property cnstHardwareWatchDog_Multiplier() As Integer
            Get
                Return CType(Me("cnstHardwareWatchDog_Multiplier"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstHardwareWatchDog_Setting() As Integer
            Get
                Return CType(Me("cnstHardwareWatchDog_Setting"),Integer)
            End Get
            Set
                Me("cnstHardwareWatchDog_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstRampConfiguration_Mode_Advanced() As Integer
            Get
                Return CType(Me("cnstRampConfiguration_Mode_Advanced"),Integer)
            End Get
            Set
                Me("cnstRampConfiguration_Mode_Advanced") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property cnstRampConfiguration_Mode_Basic() As Integer
            Get
                Return CType(Me("cnstRampConfiguration_Mode_Basic"),Integer)
            End Get
            Set
                Me("cnstRampConfiguration_Mode_Basic") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property cnstRampConfiguration_Mode_Cycle() As Integer
            Get
                Return CType(Me("cnstRampConfiguration_Mode_Cycle"),Integer)
            End Get
            Set
                Me("cnstRampConfiguration_Mode_Cycle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstRampConfiguration_Mode_NormalReverse() As Integer
            Get
                Return CType(Me("cnstRampConfiguration_Mode_NormalReverse"),Integer)
            End Get
            Set
                Me("cnstRampConfiguration_Mode_NormalReverse") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstRampConfiguration_StepTotal_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstRampConfiguration_StepTotal_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstRampConfiguration_StepTotal_Max() As Integer
            Get
                Return CType(Me("cnstRampConfiguration_StepTotal_Max"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstRampConfiguration_StepTotal_Min() As Integer
            Get
                Return CType(Me("cnstRampConfiguration_StepTotal_Min"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstRampConfiguration_StepTotal_MinVisible() As Integer
            Get
                Return CType(Me("cnstRampConfiguration_StepTotal_MinVisible"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstRampConfiguration_StepTotal_Setting() As Integer
            Get
                Return CType(Me("cnstRampConfiguration_StepTotal_Setting"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstRampConfiguration_TimeStep_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstRampConfiguration_TimeStep_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3600")>  _
        Public ReadOnly Property cnstRampConfiguration_TimeStep_Max() As Integer
            Get
                Return CType(Me("cnstRampConfiguration_TimeStep_Max"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstRampConfiguration_TimeStep_Min() As Decimal
            Get
                Return CType(Me("cnstRampConfiguration_TimeStep_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property cnstRampConfiguration_TimeStep_Setting() As Decimal
            Get
                Return CType(Me("cnstRampConfiguration_TimeStep_Setting"),Decimal)
            End Get
            Set
                Me("cnstRampConfiguration_TimeStep_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstRampConfiguration_TimeTotal_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstRampConfiguration_TimeTotal_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("36000")>  _
        Public ReadOnly Property cnstRampConfiguration_TimeTotal_Max() As Integer
            Get
                Return CType(Me("cnstRampConfiguration_TimeTotal_Max"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstRampConfiguration_TimeTotal_Min() As Integer
            Get
                Return CType(Me("cnstRampConfiguration_TimeTotal_Min"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstRampConfiguration_TimeTotal_Setting() As Integer
            Get
                Return CType(Me("cnstRampConfiguration_TimeTotal_Setting"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public ReadOnly Property cnstRampSetupInversion_CheckSetting() As Boolean
            Get
                Return CType(Me("cnstRampSetupInversion_CheckSetting"),Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public ReadOnly Property cnstRampSetupTolerance_CheckSetting() As Boolean
            Get
                Return CType(Me("cnstRampSetupTolerance_CheckSetting"),Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstRampSetupTolerance_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstRampSetupTolerance_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstRampSetupTolerance_Max() As Decimal
            Get
                Return CType(Me("cnstRampSetupTolerance_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstRampSetupTolerance_Min() As Decimal
            Get
                Return CType(Me("cnstRampSetupTolerance_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public ReadOnly Property cnstRampSetupTolerance_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetupTolerance_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0011")>  _
        Public ReadOnly Property cnstRampSetupUserLimitAlerDanger_Setting() As String
            Get
                Return CType(Me("cnstRampSetupUserLimitAlerDanger_Setting"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11111")>  _
        Public ReadOnly Property cnstRampSetupUserLimitPercent_Setting() As String
            Get
                Return CType(Me("cnstRampSetupUserLimitPercent_Setting"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstRampSetupValueLimitBVAlertNeg_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetupValueLimitBVAlertNeg_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4.5")>  _
        Public ReadOnly Property cnstRampSetupValueLimitBVAlertPos_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetupValueLimitBVAlertPos_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstRampSetupValueLimitBVDangerNeg_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetupValueLimitBVDangerNeg_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7.1")>  _
        Public ReadOnly Property cnstRampSetupValueLimitBVDangerPos_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetupValueLimitBVDangerPos_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-0.5")>  _
        Public ReadOnly Property cnstRampSetupValueLimitDisplacementAlertNeg_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetupValueLimitDisplacementAlertNeg_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public ReadOnly Property cnstRampSetupValueLimitDisplacementAlertPos_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetupValueLimitDisplacementAlertPos_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public ReadOnly Property cnstRampSetupValueLimitDisplacementDangerNeg_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetupValueLimitDisplacementDangerNeg_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstRampSetupValueLimitDisplacementDangerPos_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetupValueLimitDisplacementDangerPos_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstRampSetupValueLimitSVAlertNeg_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetupValueLimitSVAlertNeg_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("80")>  _
        Public ReadOnly Property cnstRampSetupValueLimitSVAlertPos_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetupValueLimitSVAlertPos_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstRampSetupValueLimitSVDangerNeg_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetupValueLimitSVDangerNeg_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("120")>  _
        Public ReadOnly Property cnstRampSetupValueLimitSVDangerPos_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetupValueLimitSVDangerPos_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("250")>  _
        Public ReadOnly Property cnstRampSetupValueMax_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetupValueMax_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstRampSetupValueMin_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetupValueMin_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstRampSetupValue_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstRampSetupValue_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public ReadOnly Property cnstRampSetupValue_Max() As Decimal
            Get
                Return CType(Me("cnstRampSetupValue_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1000")>  _
        Public ReadOnly Property cnstRampSetupValue_Min() As Decimal
            Get
                Return CType(Me("cnstRampSetupValue_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-18")>  _
        Public ReadOnly Property cnstRampSetupVoltageMax_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetupVoltageMax_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-2")>  _
        Public ReadOnly Property cnstRampSetupVoltageMin_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetupVoltageMin_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstRampSetupVoltage_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstRampSetupVoltage_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("22")>  _
        Public ReadOnly Property cnstRampSetupVoltage_Max() As Decimal
            Get
                Return CType(Me("cnstRampSetupVoltage_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-22")>  _
        Public ReadOnly Property cnstRampSetupVoltage_Min() As Decimal
            Get
                Return CType(Me("cnstRampSetupVoltage_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstRampSetup_Displacement_Value_Max() As Decimal
            Get
                Return CType(Me("cnstRampSetup_Displacement_Value_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-10")>  _
        Public ReadOnly Property cnstRampSetup_Displacement_Value_Min() As Decimal
            Get
                Return CType(Me("cnstRampSetup_Displacement_Value_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public ReadOnly Property cnstRampSetup_Vibration_ValuePP_Max() As Decimal
            Get
                Return CType(Me("cnstRampSetup_Vibration_ValuePP_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstRampSetup_Vibration_ValuePP_Min() As Decimal
            Get
                Return CType(Me("cnstRampSetup_Vibration_ValuePP_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("250")>  _
        Public ReadOnly Property cnstRampSetup_Vibration_ValuePP_Setting() As Decimal
            Get
                Return CType(Me("cnstRampSetup_Vibration_ValuePP_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSignalAmplitude_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstSignalAmplitude_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4000")>  _
        Public ReadOnly Property cnstSignalAmplitude_Max() As Decimal
            Get
                Return CType(Me("cnstSignalAmplitude_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstSignalAmplitude_Min() As Decimal
            Get
                Return CType(Me("cnstSignalAmplitude_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstSignalAmplitude_Multiplier() As Integer
            Get
                Return CType(Me("cnstSignalAmplitude_Multiplier"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstSignalAmplitude_Range_Setting() As Integer
            Get
                Return CType(Me("cnstSignalAmplitude_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstSignalAmplitude_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public Property cnstSignalAmplitude_Setting() As Decimal
            Get
                Return CType(Me("cnstSignalAmplitude_Setting"),Decimal)
            End Get
            Set
                Me("cnstSignalAmplitude_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.1")>  _
        Public ReadOnly Property cnstSignalAmplitude_Step_1() As Decimal
            Get
                Return CType(Me("cnstSignalAmplitude_Step_1"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSignalAmplitude_Step_2() As Decimal
            Get
                Return CType(Me("cnstSignalAmplitude_Step_2"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstSignalAmplitude_Step_3() As Decimal
            Get
                Return CType(Me("cnstSignalAmplitude_Step_3"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstSignalAmplitude_Step_4() As Decimal
            Get
                Return CType(Me("cnstSignalAmplitude_Step_4"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public ReadOnly Property cnstSignalAmplitude_Step_5() As Decimal
            Get
                Return CType(Me("cnstSignalAmplitude_Step_5"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property cnstSignalAmplitude_Step_Setting() As Integer
            Get
                Return CType(Me("cnstSignalAmplitude_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstSignalAmplitude_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstSignalDCDCOffset_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstSignalDCDCOffset_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("22")>  _
        Public ReadOnly Property cnstSignalDCDCOffset_Max() As Decimal
            Get
                Return CType(Me("cnstSignalDCDCOffset_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-22")>  _
        Public ReadOnly Property cnstSignalDCDCOffset_Min() As Decimal
            Get
                Return CType(Me("cnstSignalDCDCOffset_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstSignalDCDCOffset_Multiplier() As Integer
            Get
                Return CType(Me("cnstSignalDCDCOffset_Multiplier"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstSignalDCDCOffset_Range_Setting() As Integer
            Get
                Return CType(Me("cnstSignalDCDCOffset_Range_Setting"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-10")>  _
        Public ReadOnly Property cnstSignalDCDCOffset_Setting() As Decimal
            Get
                Return CType(Me("cnstSignalDCDCOffset_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.01")>  _
        Public ReadOnly Property cnstSignalDCDCOffset_Step_1() As Decimal
            Get
                Return CType(Me("cnstSignalDCDCOffset_Step_1"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.1")>  _
        Public ReadOnly Property cnstSignalDCDCOffset_Step_2() As Decimal
            Get
                Return CType(Me("cnstSignalDCDCOffset_Step_2"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSignalDCDCOffset_Step_3() As Decimal
            Get
                Return CType(Me("cnstSignalDCDCOffset_Step_3"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstSignalDCDCOffset_Step_4() As Decimal
            Get
                Return CType(Me("cnstSignalDCDCOffset_Step_4"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstSignalDCDCOffset_Step_Setting() As Integer
            Get
                Return CType(Me("cnstSignalDCDCOffset_Step_Setting"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstSignalDCOffset_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstSignalDCOffset_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("22")>  _
        Public ReadOnly Property cnstSignalDCOffset_Max() As Decimal
            Get
                Return CType(Me("cnstSignalDCOffset_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-22")>  _
        Public ReadOnly Property cnstSignalDCOffset_Min() As Decimal
            Get
                Return CType(Me("cnstSignalDCOffset_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstSignalDCOffset_Multiplier() As Integer
            Get
                Return CType(Me("cnstSignalDCOffset_Multiplier"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstSignalDCOffset_Range_Setting() As Integer
            Get
                Return CType(Me("cnstSignalDCOffset_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstSignalDCOffset_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-10")>  _
        Public Property cnstSignalDCOffset_Setting() As Decimal
            Get
                Return CType(Me("cnstSignalDCOffset_Setting"),Decimal)
            End Get
            Set
                Me("cnstSignalDCOffset_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.01")>  _
        Public ReadOnly Property cnstSignalDCOffset_Step_1() As Decimal
            Get
                Return CType(Me("cnstSignalDCOffset_Step_1"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.1")>  _
        Public ReadOnly Property cnstSignalDCOffset_Step_2() As Decimal
            Get
                Return CType(Me("cnstSignalDCOffset_Step_2"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSignalDCOffset_Step_3() As Decimal
            Get
                Return CType(Me("cnstSignalDCOffset_Step_3"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstSignalDCOffset_Step_4() As Decimal
            Get
                Return CType(Me("cnstSignalDCOffset_Step_4"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property cnstSignalDCOffset_Step_Setting() As Integer
            Get
                Return CType(Me("cnstSignalDCOffset_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstSignalDCOffset_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstSignalFrequency_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstSignalFrequency_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20000")>  _
        Public ReadOnly Property cnstSignalFrequency_Max() As Decimal
            Get
                Return CType(Me("cnstSignalFrequency_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.01")>  _
        Public ReadOnly Property cnstSignalFrequency_Min() As Decimal
            Get
                Return CType(Me("cnstSignalFrequency_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstSignalFrequency_Multiplier() As Integer
            Get
                Return CType(Me("cnstSignalFrequency_Multiplier"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstSignalFrequency_Range_Setting() As Integer
            Get
                Return CType(Me("cnstSignalFrequency_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstSignalFrequency_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property cnstSignalFrequency_Setting() As Decimal
            Get
                Return CType(Me("cnstSignalFrequency_Setting"),Decimal)
            End Get
            Set
                Me("cnstSignalFrequency_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.01")>  _
        Public ReadOnly Property cnstSignalFrequency_Step_1() As Decimal
            Get
                Return CType(Me("cnstSignalFrequency_Step_1"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.1")>  _
        Public ReadOnly Property cnstSignalFrequency_Step_2() As Decimal
            Get
                Return CType(Me("cnstSignalFrequency_Step_2"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSignalFrequency_Step_3() As Decimal
            Get
                Return CType(Me("cnstSignalFrequency_Step_3"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstSignalFrequency_Step_4() As Decimal
            Get
                Return CType(Me("cnstSignalFrequency_Step_4"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstSignalFrequency_Step_5() As Decimal
            Get
                Return CType(Me("cnstSignalFrequency_Step_5"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property cnstSignalFrequency_Step_Setting() As Integer
            Get
                Return CType(Me("cnstSignalFrequency_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstSignalFrequency_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstSignalKeyAngle_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstSignalKeyAngle_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("360")>  _
        Public ReadOnly Property cnstSignalKeyAngle_Max() As Integer
            Get
                Return CType(Me("cnstSignalKeyAngle_Max"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstSignalKeyAngle_Min() As Integer
            Get
                Return CType(Me("cnstSignalKeyAngle_Min"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSignalKeyAngle_Multiplier() As Integer
            Get
                Return CType(Me("cnstSignalKeyAngle_Multiplier"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstSignalKeyAngle_Range_Setting() As Integer
            Get
                Return CType(Me("cnstSignalKeyAngle_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstSignalKeyAngle_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("45")>  _
        Public Property cnstSignalKeyAngle_Setting() As Decimal
            Get
                Return CType(Me("cnstSignalKeyAngle_Setting"),Decimal)
            End Get
            Set
                Me("cnstSignalKeyAngle_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSignalKeyAngle_Step_1() As Decimal
            Get
                Return CType(Me("cnstSignalKeyAngle_Step_1"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public ReadOnly Property cnstSignalKeyAngle_Step_2() As Decimal
            Get
                Return CType(Me("cnstSignalKeyAngle_Step_2"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("15")>  _
        Public ReadOnly Property cnstSignalKeyAngle_Step_3() As Decimal
            Get
                Return CType(Me("cnstSignalKeyAngle_Step_3"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("45")>  _
        Public ReadOnly Property cnstSignalKeyAngle_Step_4() As Decimal
            Get
                Return CType(Me("cnstSignalKeyAngle_Step_4"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstSignalKeyAngle_Step_Setting() As Integer
            Get
                Return CType(Me("cnstSignalKeyAngle_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstSignalKeyAngle_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSignalKeyLevelHigh_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstSignalKeyLevelHigh_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("22")>  _
        Public ReadOnly Property cnstSignalKeyLevelHigh_Max() As Decimal
            Get
                Return CType(Me("cnstSignalKeyLevelHigh_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-22")>  _
        Public ReadOnly Property cnstSignalKeyLevelHigh_Min() As Decimal
            Get
                Return CType(Me("cnstSignalKeyLevelHigh_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstSignalKeyLevelHigh_Multiplier() As Integer
            Get
                Return CType(Me("cnstSignalKeyLevelHigh_Multiplier"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstSignalKeyLevelHigh_Range_Setting() As Integer
            Get
                Return CType(Me("cnstSignalKeyLevelHigh_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstSignalKeyLevelHigh_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property cnstSignalKeyLevelHigh_Setting() As Decimal
            Get
                Return CType(Me("cnstSignalKeyLevelHigh_Setting"),Decimal)
            End Get
            Set
                Me("cnstSignalKeyLevelHigh_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.1")>  _
        Public ReadOnly Property cnstSignalKeyLevelHigh_Step_1() As Decimal
            Get
                Return CType(Me("cnstSignalKeyLevelHigh_Step_1"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSignalKeyLevelHigh_Step_2() As Decimal
            Get
                Return CType(Me("cnstSignalKeyLevelHigh_Step_2"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstSignalKeyLevelHigh_Step_3() As Decimal
            Get
                Return CType(Me("cnstSignalKeyLevelHigh_Step_3"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property cnstSignalKeyLevelHigh_Step_Setting() As Integer
            Get
                Return CType(Me("cnstSignalKeyLevelHigh_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstSignalKeyLevelHigh_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSignalKeyLevelLow_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstSignalKeyLevelLow_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("22")>  _
        Public ReadOnly Property cnstSignalKeyLevelLow_Max() As Decimal
            Get
                Return CType(Me("cnstSignalKeyLevelLow_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-22")>  _
        Public ReadOnly Property cnstSignalKeyLevelLow_Min() As Decimal
            Get
                Return CType(Me("cnstSignalKeyLevelLow_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstSignalKeyLevelLow_Multiplier() As Integer
            Get
                Return CType(Me("cnstSignalKeyLevelLow_Multiplier"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstSignalKeyLevelLow_Range_Setting() As Integer
            Get
                Return CType(Me("cnstSignalKeyLevelLow_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstSignalKeyLevelLow_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-4")>  _
        Public Property cnstSignalKeyLevelLow_Setting() As Decimal
            Get
                Return CType(Me("cnstSignalKeyLevelLow_Setting"),Decimal)
            End Get
            Set
                Me("cnstSignalKeyLevelLow_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.1")>  _
        Public ReadOnly Property cnstSignalKeyLevelLow_Step_1() As Decimal
            Get
                Return CType(Me("cnstSignalKeyLevelLow_Step_1"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSignalKeyLevelLow_Step_2() As Decimal
            Get
                Return CType(Me("cnstSignalKeyLevelLow_Step_2"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstSignalKeyLevelLow_Step_3() As Decimal
            Get
                Return CType(Me("cnstSignalKeyLevelLow_Step_3"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property cnstSignalKeyLevelLow_Step_Setting() As Integer
            Get
                Return CType(Me("cnstSignalKeyLevelLow_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstSignalKeyLevelLow_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstSignalKeyPulseLength_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstSignalKeyPulseLength_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstSignalKeyPulseLength_Max() As Integer
            Get
                Return CType(Me("cnstSignalKeyPulseLength_Max"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstSignalKeyPulseLength_Min() As Integer
            Get
                Return CType(Me("cnstSignalKeyPulseLength_Min"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSignalKeyPulseLength_Multiplier() As Integer
            Get
                Return CType(Me("cnstSignalKeyPulseLength_Multiplier"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstSignalKeyPulseLength_Range_Setting() As Integer
            Get
                Return CType(Me("cnstSignalKeyPulseLength_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstSignalKeyPulseLength_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("25")>  _
        Public Property cnstSignalKeyPulseLength_Setting() As Decimal
            Get
                Return CType(Me("cnstSignalKeyPulseLength_Setting"),Decimal)
            End Get
            Set
                Me("cnstSignalKeyPulseLength_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSignalKeyPulseLength_Step_1() As Decimal
            Get
                Return CType(Me("cnstSignalKeyPulseLength_Step_1"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public ReadOnly Property cnstSignalKeyPulseLength_Step_2() As Decimal
            Get
                Return CType(Me("cnstSignalKeyPulseLength_Step_2"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstSignalKeyPulseLength_Step_3() As Decimal
            Get
                Return CType(Me("cnstSignalKeyPulseLength_Step_3"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("25")>  _
        Public ReadOnly Property cnstSignalKeyPulseLength_Step_4() As Decimal
            Get
                Return CType(Me("cnstSignalKeyPulseLength_Step_4"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstSignalKeyPulseLength_Step_Setting() As Integer
            Get
                Return CType(Me("cnstSignalKeyPulseLength_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstSignalKeyPulseLength_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstSignalOrder_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstSignalOrder_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstSignalOrder_Max() As Integer
            Get
                Return CType(Me("cnstSignalOrder_Max"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstSignalOrder_Min() As Integer
            Get
                Return CType(Me("cnstSignalOrder_Min"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSignalOrder_Multiplier() As Integer
            Get
                Return CType(Me("cnstSignalOrder_Multiplier"),Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstSignalOrder_Range_Setting() As Integer
            Get
                Return CType(Me("cnstSignalOrder_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstSignalOrder_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property cnstSignalOrder_Setting() As Decimal
            Get
                Return CType(Me("cnstSignalOrder_Setting"),Decimal)
            End Get
            Set
                Me("cnstSignalOrder_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSignalOrder_Step_1() As Decimal
            Get
                Return CType(Me("cnstSignalOrder_Step_1"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public ReadOnly Property cnstSignalOrder_Step_2() As Decimal
            Get
                Return CType(Me("cnstSignalOrder_Step_2"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public ReadOnly Property cnstSignalOrder_Step_3() As Decimal
            Get
                Return CType(Me("cnstSignalOrder_Step_3"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstSignalOrder_Step_4() As Decimal
            Get
                Return CType(Me("cnstSignalOrder_Step_4"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstSignalOrder_Step_Setting() As Integer
            Get
                Return CType(Me("cnstSignalOrder_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstSignalOrder_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("OFF")>  _
        Public ReadOnly Property cnstSignalShape_Off() As String
            Get
                Return CType(Me("cnstSignalShape_Off"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SAW")>  _
        Public ReadOnly Property cnstSignalShape_Saw() As String
            Get
                Return CType(Me("cnstSignalShape_Saw"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SINE")>  _
        Public ReadOnly Property cnstSignalShape_Sine() As String
            Get
                Return CType(Me("cnstSignalShape_Sine"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SQUARE")>  _
        Public ReadOnly Property cnstSignalShape_Square() As String
            Get
                Return CType(Me("cnstSignalShape_Square"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("TRIANGLE")>  _
        Public ReadOnly Property cnstSignalShape_Triangle() As String
            Get
                Return CType(Me("cnstSignalShape_Triangle"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("USER")>  _
        Public ReadOnly Property cnstSignalShape_UserSignal() As String
            Get
                Return CType(Me("cnstSignalShape_UserSignal"),String)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SINE")>  _
        Public Property cnstSignalSignalShape_Setting() As String
            Get
                Return CType(Me("cnstSignalSignalShape_Setting"),String)
            End Get
            Set
                Me("cnstSignalSignalShape_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstSpeedFrequency_Range_Setting() As Integer
            Get
                Return CType(Me("cnstSpeedFrequency_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstSpeedFrequency_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property cnstSpeedFrequency_Setting() As Decimal
            Get
                Return CType(Me("cnstSpeedFrequency_Setting"),Decimal)
            End Get
            Set
                Me("cnstSpeedFrequency_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property cnstSpeedFrequency_Step_Setting() As Integer
            Get
                Return CType(Me("cnstSpeedFrequency_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstSpeedFrequency_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property cnstSpeedInputFrequency() As Integer
            Get
                Return CType(Me("cnstSpeedInputFrequency"),Integer)
            End Get
            Set
                Me("cnstSpeedInputFrequency") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstSpeedInputSpeedTeeth() As Integer
            Get
                Return CType(Me("cnstSpeedInputSpeedTeeth"),Integer)
            End Get
            Set
                Me("cnstSpeedInputSpeedTeeth") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstSpeedRampAcceleration_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstSpeedRampAcceleration_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100000")>  _
        Public ReadOnly Property cnstSpeedRampAcceleration_Max() As Decimal
            Get
                Return CType(Me("cnstSpeedRampAcceleration_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSpeedRampAcceleration_Min() As Decimal
            Get
                Return CType(Me("cnstSpeedRampAcceleration_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public ReadOnly Property cnstSpeedRampAcceleration_Setting() As Decimal
            Get
                Return CType(Me("cnstSpeedRampAcceleration_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("600")>  _
        Public ReadOnly Property cnstSpeedRampSpeedStart_Setting() As Decimal
            Get
                Return CType(Me("cnstSpeedRampSpeedStart_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3000")>  _
        Public ReadOnly Property cnstSpeedRampSpeedStop_Setting() As Decimal
            Get
                Return CType(Me("cnstSpeedRampSpeedStop_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstSpeedRampTimeTotal_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstSpeedRampTimeTotal_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3600")>  _
        Public ReadOnly Property cnstSpeedRampTimeTotal_Max() As Integer
            Get
                Return CType(Me("cnstSpeedRampTimeTotal_Max"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSpeedRampTimeTotal_Min() As Integer
            Get
                Return CType(Me("cnstSpeedRampTimeTotal_Min"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("60")>  _
        Public ReadOnly Property cnstSpeedRampTimeTotal_Setting() As Decimal
            Get
                Return CType(Me("cnstSpeedRampTimeTotal_Setting"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstSpeedSpeed_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstSpeedSpeed_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100000")>  _
        Public ReadOnly Property cnstSpeedSpeed_Max() As Decimal
            Get
                Return CType(Me("cnstSpeedSpeed_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSpeedSpeed_Min() As Decimal
            Get
                Return CType(Me("cnstSpeedSpeed_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstSpeedSpeed_Range_Setting() As Integer
            Get
                Return CType(Me("cnstSpeedSpeed_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstSpeedSpeed_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("600")>  _
        Public Property cnstSpeedSpeed_Setting() As Decimal
            Get
                Return CType(Me("cnstSpeedSpeed_Setting"),Decimal)
            End Get
            Set
                Me("cnstSpeedSpeed_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSpeedSpeed_Step_1() As Decimal
            Get
                Return CType(Me("cnstSpeedSpeed_Step_1"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstSpeedSpeed_Step_2() As Decimal
            Get
                Return CType(Me("cnstSpeedSpeed_Step_2"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstSpeedSpeed_Step_3() As Decimal
            Get
                Return CType(Me("cnstSpeedSpeed_Step_3"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public ReadOnly Property cnstSpeedSpeed_Step_4() As Decimal
            Get
                Return CType(Me("cnstSpeedSpeed_Step_4"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10000")>  _
        Public ReadOnly Property cnstSpeedSpeed_Step_5() As Decimal
            Get
                Return CType(Me("cnstSpeedSpeed_Step_5"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property cnstSpeedSpeed_Step_Setting() As Integer
            Get
                Return CType(Me("cnstSpeedSpeed_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstSpeedSpeed_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public ReadOnly Property cnstSpeedTeeth_DecimalPlaces() As Integer
            Get
                Return CType(Me("cnstSpeedTeeth_DecimalPlaces"),Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>  _
        Public ReadOnly Property cnstSpeedTeeth_Max() As Decimal
            Get
                Return CType(Me("cnstSpeedTeeth_Max"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSpeedTeeth_Min() As Decimal
            Get
                Return CType(Me("cnstSpeedTeeth_Min"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstSpeedTeeth_Range_Setting() As Integer
            Get
                Return CType(Me("cnstSpeedTeeth_Range_Setting"),Integer)
            End Get
            Set
                Me("cnstSpeedTeeth_Range_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property cnstSpeedTeeth_Setting() As Decimal
            Get
                Return CType(Me("cnstSpeedTeeth_Setting"),Decimal)
            End Get
            Set
                Me("cnstSpeedTeeth_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public ReadOnly Property cnstSpeedTeeth_Step_1() As Decimal
            Get
                Return CType(Me("cnstSpeedTeeth_Step_1"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public ReadOnly Property cnstSpeedTeeth_Step_2() As Decimal
            Get
                Return CType(Me("cnstSpeedTeeth_Step_2"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public ReadOnly Property cnstSpeedTeeth_Step_3() As Decimal
            Get
                Return CType(Me("cnstSpeedTeeth_Step_3"),Decimal)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstSpeedTeeth_Step_Setting() As Integer
            Get
                Return CType(Me("cnstSpeedTeeth_Step_Setting"),Integer)
            End Get
            Set
                Me("cnstSpeedTeeth_Step_Setting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstVibrationCalculatorSpeed() As Integer
            Get
                Return CType(Me("cnstVibrationCalculatorSpeed"),Integer)
            End Get
            Set
                Me("cnstVibrationCalculatorSpeed") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3000")>  _
        Public Property cnstVibrationCalculatorSpeed_Value() As Decimal
            Get
                Return CType(Me("cnstVibrationCalculatorSpeed_Value"),Decimal)
            End Get
            Set
                Me("cnstVibrationCalculatorSpeed_Value") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property cnstVibrationCalculatorType() As Integer
            Get
                Return CType(Me("cnstVibrationCalculatorType"),Integer)
            End Get
            Set
                Me("cnstVibrationCalculatorType") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstVibrationCalculatorUnit() As Integer
            Get
                Return CType(Me("cnstVibrationCalculatorUnit"),Integer)
            End Get
            Set
                Me("cnstVibrationCalculatorUnit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property cnstVibrationCalculatorValue() As Integer
            Get
                Return CType(Me("cnstVibrationCalculatorValue"),Integer)
            End Get
            Set
                Me("cnstVibrationCalculatorValue") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property cnstVibrationCalculatorValue_Value() As Decimal
            Get
                Return CType(Me("cnstVibrationCalculatorValue_Value"),Decimal)
            End Get
            Set
                Me("cnstVibrationCalculatorValue_Value") = value
            End Set
        End Property


        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("203.0.113.10")>  _
        Public ReadOnly Property cnstFTPConnection_Host() As String
            Get
                Return CType(Me("cnstFTPConnection_Host"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public ReadOnly Property cnstFTPConnection_Credentials_UserName() As String
            Get
                Return CType(Me("cnstFTPConnection_Credentials_UserName"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public ReadOnly Property cnstFTPConnection_Credentials_Password() As String
            Get
                Return CType(Me("cnstFTPConnection_Credentials_Password"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.BraroNia.My.MySettings
            Get
                Return Global.BraroNia.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
