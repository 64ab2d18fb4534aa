Imports BraroNia
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Starts BraroNia once per test run through its own entry point (My.Application, the two-copy
''' check, frmMain_Load) on an STA thread, and runs the tests' steps on that UI thread.
''' </summary>
Public Class BraroNiaApp
    Implements IDisposable
    Public ReadOnly Form As BraroNia.frmMain
    Private ReadOnly tProgram As Thread
    ''' <summary>The generator's stand-in: up before the program, whose registry scan reads it once.</summary>
    Public ReadOnly Device As New FG320Device
    ''' <summary>The sensor list's Active column as the start shows it, before a test rebuilds the list.</summary>
    Public ReadOnly SensorActiveAtStart As String()

    Public Sub New()
        BraroNia.My.Settings.Reset()                                                     'not the settings a former run saved on exit
        tProgram = New Thread(Sub() GetType(BraroNia.frmMain).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}}))
        tProgram.SetApartmentState(ApartmentState.STA)
        tProgram.IsBackground = True
        tProgram.Start()
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do While Form Is Nothing And sw.Elapsed.TotalSeconds < 120
            Thread.Sleep(200)
            Form = Application.OpenForms.OfType(Of BraroNia.frmMain)().FirstOrDefault()
        Loop
        Assert.NotNull(Form)
        Do Until Ui(Function() Form.Visible)
            Thread.Sleep(200)
        Loop
        SensorActiveAtStart = Ui(Function() lstviewSensor.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray())
    End Sub

    ''' <summary>Runs f on the UI thread; a step that blocks (a message box) fails the test.</summary>
    Public Function Ui(Of T)(f As Func(Of T)) As T
        Dim r As IAsyncResult = Form.BeginInvoke(f)
        Assert.True(r.AsyncWaitHandle.WaitOne(60000), "UI thread blocked")
        Return CType(Form.EndInvoke(r), T)
    End Function

    Public Sub Ui(a As Action)
        Ui(Function() As Object
               a()
               Return Nothing
           End Function)
    End Sub

    ''' <summary>As the user: Scan, pick the stand-in's port, Open; the timer then enables the inputs (status 5).</summary>
    Public Sub Connect(Optional tab As TabPage = Nothing)
        Ui(Sub()
               If tab IsNot Nothing Then Form.tabHardwareMode.SelectedTab = tab
               btnCOMPort_Scan.PerformClick()
               Assert.Contains(Device.Port, cboxCOMPort.Items.Cast(Of Object).Select(Function(o) o.ToString()))
               cboxCOMPort.Text = Device.Port
               Device.Mark()
               btnCOMPort_Open.PerformClick()
           End Sub)
        Assert.True(FG320Device.WaitFor(Function() Ui(Function() iHardwareStatus = 5)))
    End Sub

    ''' <summary>Answers the message box that the program shows and returns its text.</summary>
    Public Function Answer(r As DialogResult) As String
        Const flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim f As System.Windows.Forms.Form = Nothing
        Assert.True(FG320Device.WaitFor(Function()
                                            f = Ui(Function() Application.OpenForms.Cast(Of System.Windows.Forms.Form)().FirstOrDefault(Function(o) o.GetType().Name = "MessageBoxForm" And o.Visible))
                                            Return f IsNot Nothing
                                        End Function), "no message box")
        Return Ui(Function()
                      Dim s As String = f.GetType().GetField("msgbox_text", flags).GetValue(f)
                      CType(f.GetType().GetField("buttons", flags).GetValue(f), Button()).First(Function(b) b IsNot Nothing AndAlso b.Text.Replace("&", "") = r.ToString()).PerformClick()
                      Return s
                  End Function)
    End Function

    ''' <summary>
    ''' Closes the program at the end of the run, as its user would, so the runner's exit does not
    ''' abort its thread in the middle of a paint.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Form.BeginInvoke(New Action(Sub() Form.Close()))
        tProgram.Join(10000)
    End Sub

    Public ReadOnly Property AppDir As String
        Get
            Return Path.GetDirectoryName(GetType(BraroNia.frmMain).Assembly.Location)
        End Get
    End Property
End Class

<CollectionDefinition("BraroNia")>
Public Class BraroNiaCollection
    Implements ICollectionFixture(Of BraroNiaApp)
End Class
