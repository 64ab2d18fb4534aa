' Limits the application to two running instances by taking one of two named mutexes at startup
' and cancelling startup when both names are already held.
Imports System.Threading

Namespace My
Partial Friend Class MyApplication

    ''' <summary>
    ''' Kept as a field so the mutex stays referenced while the application runs.
    ''' </summary>
    Public appMutex As System.Threading.Mutex
    Public appMutex_CreatedNew As Boolean


    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

        ' Detect the application is running.
        appMutex = New System.Threading.Mutex(False, "PROFESS_BraroNia_FG320_1", appMutex_CreatedNew)
        ' If the first name is taken, its handle is closed and the second name is tried, so a
        ' third instance finds both taken.
        If (appMutex_CreatedNew = False) Then appMutex.Close() : appMutex = New System.Threading.Mutex(False, "PROFESS_BraroNia_FG320_2", appMutex_CreatedNew)

        ' Show the message.
        If (appMutex_CreatedNew = False) Then

            ' A language setting other than EN or CZ shows no notice, but startup is still
            ' cancelled.
            If (My.Settings.cnstApplication_Language_Setting = "EN") Then MessageBox.Show("Application already runnig - already runnig twice.", My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If (My.Settings.cnstApplication_Language_Setting = "CZ") Then MessageBox.Show("Aplikace je již spuštěna - již běží dvakrát.", My.Settings.cnstApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Cancelling the startup event ends the application before its main form opens.
            e.Cancel = True
        End If

    End Sub

    Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shutdown
    End Sub

End Class
End Namespace
