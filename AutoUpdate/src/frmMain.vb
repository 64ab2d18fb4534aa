' Replaces an application's executable with a copy from its "update" subfolder and then relaunches
' it, all inside the form's Load handler. Command-line values fill the public fields, and those
' fields drive each later step in order: check folders and files, close running instances, rename
' the exe to a .bck backup, copy the update in, and roll back if the copy fails. Successful and
' reported-failure paths alike end by starting the application and closing this form.
Imports VB = Microsoft.VisualBasic
Imports System.Diagnostics.FileVersionInfo

Public Class frmMain

#Region "DECLARATIONS"

    '+'
    'DECLARATIONS
    '+'
    Public Const cnstCommandLineArgs As Integer = 4

    Public Const cnstApplicationDirectory As String = "DIR" 'folder directory (argument=parameter)
    Public Const cnstApplication As String = "APP" 'application file (argument=parameter)
    Public Const cnstApplicationUpdate As String = "UPDATE" 'update file (argument=parameter)
    Public Const cnstApplicationAssemlyName As String = "NAME" 'name of application for process control (argument=parameter)

    ''' <summary>
    ''' The backup name is the application file name with ".exe" swapped for this extension, kept
    ''' beside the application.
    ''' </summary>
    Public Const cnstFileExtensionEXE As String = ".exe"
    Public Const cnstFileExtensionBCK As String = ".bck"

    ''' <summary>
    ''' Filled only by the Load handler from KEY=value arguments, and left Nothing when no argument
    ''' supplies that key.
    ''' </summary>
    Public strApplicationDirectory As String
    Public strApplication As String
    Public strApplicationUpdate As String
    Public strApplicationAssemlyName


#End Region

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'number of required args
            If My.Application.CommandLineArgs.Count = cnstCommandLineArgs Then
                'get required args
                Dim iain As Integer

                For Each line As String In My.Application.CommandLineArgs
                    ' Only the first "=" splits the argument. For example, "DIR=C:\App" gives 3,
                    ' so the key is "DIR" and the value is "C:\App", and a value may itself
                    ' contain "=".
                    iain = line.IndexOf("=")

                    ' Arguments with no "=" or an empty key are skipped, unknown keys are ignored,
                    ' and a repeated key overwrites the earlier value. Four arguments can
                    ' therefore still leave a field Nothing.
                    If iain > 0 Then
                        Select Case line.Substring(0, iain)
                            Case Is = cnstApplicationDirectory
                                strApplicationDirectory = line.Substring(iain + 1)
                            Case Is = cnstApplication
                                strApplication = line.Substring(iain + 1)
                            Case Is = cnstApplicationUpdate
                                strApplicationUpdate = line.Substring(iain + 1)
                            Case Is = cnstApplicationAssemlyName
                                strApplicationAssemlyName = line.Substring(iain + 1)
                        End Select
                    End If
                Next

                'check folders & files
                If _
                My.Computer.FileSystem.DirectoryExists(strApplicationDirectory) And My.Computer.FileSystem.DirectoryExists(strApplicationDirectory & "\update") And _
                My.Computer.FileSystem.FileExists(strApplicationDirectory & "\" & strApplication) And My.Computer.FileSystem.FileExists(strApplicationDirectory & "\update\" & strApplicationUpdate) Then

                    '1] kill app
                    Dim oProcess As Process
                    ' GetProcessesByName matches the process name without ".exe", so NAME must be
                    ' given in that form.
                    For Each oProcess In Process.GetProcessesByName(strApplicationAssemlyName)
                        Try
                            ' Requiring the main module to equal APP limits this to instances of
                            ' this executable. WaitForExit has no timeout, so the updater blocks
                            ' until the app has exited and the exe file is free to rename.
                            If (oProcess.ProcessName = strApplicationAssemlyName And oProcess.MainModule.ModuleName = strApplication = True) Then oProcess.CloseMainWindow() : oProcess.WaitForExit() : oProcess.Close()
                        Catch ex As Exception
                            ' Reading MainModule or waiting can throw. The update is then
                            ' abandoned, the old application is restarted and the form closes.
                            MessageBox.Show("Error during update (processes)." & vbCrLf & vbCrLf & _
                                            "Chyba v prubehu aktualizace (procesy).", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Process.Start(strApplicationDirectory & "\" & strApplication)
                            Me.Close()
                            Exit Sub
                        End Try
                    Next

                    '2] replace files (and rename app)
                    Dim strFileMask As String = strApplication
                    ' Records whether the original exe has been moved aside, so the rollback below
                    ' runs only when there is something to restore.
                    Dim blnRenamed As Boolean = False
                    Try
                        'replace mask
                        ' InStr is 1-based and ignores case, so "Prog.EXE" gives 5 and
                        ' Substring(0, 4) yields "Prog.bck"; a name without ".exe" gives 0,
                        ' Substring throws and the catch below reports it.
                        Dim ia As Integer = InStr(strFileMask, cnstFileExtensionEXE, CompareMethod.Text)
                        strFileMask = strFileMask.Substring(0, ia - 1) & cnstFileExtensionBCK

                        'replace BCK
                        If My.Computer.FileSystem.FileExists(strApplicationDirectory & "\" & strFileMask) Then
                            ' The old backup is removed first so the rename onto that name is not
                            ' blocked by an existing file.
                            My.Computer.FileSystem.DeleteFile(strApplicationDirectory & "\" & strFileMask)
                        End If

                        'replace EXE -> BCK
                        My.Computer.FileSystem.RenameFile(strApplicationDirectory & "\" & strApplication, strFileMask)
                        ' Set straight after the rename: a failure before this point leaves the
                        ' exe untouched, and a failure after it triggers the restore.
                        blnRenamed = True

                        'replace update file
                        My.Computer.FileSystem.CopyFile(strApplicationDirectory & "\update\" & strApplicationUpdate, strApplicationDirectory & "\" & strApplication, True)

                    Catch ex As Exception
                        MessageBox.Show("Error during update (copy file)." & vbCrLf & vbCrLf & _
                                        "Chyba v prubehu aktualizace (kopirovani souboru).", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        MsgBox(ex.ToString)
                        ' A partly copied exe is deleted so the backup can be renamed back to the
                        ' application name.
                        If blnRenamed Then
                            If My.Computer.FileSystem.FileExists(strApplicationDirectory & "\" & strApplication) Then
                                My.Computer.FileSystem.DeleteFile(strApplicationDirectory & "\" & strApplication)
                            End If
                            ' If this restore throws, the outer handler reports it and still
                            ' relaunches.
                            My.Computer.FileSystem.RenameFile(strApplicationDirectory & "\" & strFileMask, strApplication)
                        End If
                    End Try

                Else
                    MessageBox.Show("Error during update (folders & files)." & vbCrLf & vbCrLf & _
                                    "Chyba v prubehu aktualizace (soubory & slozky).", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

            Else
                MessageBox.Show("Error during update (parameters)." & vbCrLf & vbCrLf & _
                                "Chyba v prubehu aktualizace (parametry).", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            'load app end=close me
            ' Path.Combine, not "\": Mono reads no .config (binding redirects) of an exe started by a "\" path.
            Process.Start(IO.Path.Combine(strApplicationDirectory, strApplication))
            ' Reached after success and after each reported failure, so the application is started
            ' in every one of these cases.
            Me.Close()

        Catch ex As Exception
            ' Any unexpected exception shows its full text, then the application is started and
            ' the updater closes, as on the normal path.
            MessageBox.Show(ex.ToString, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Process.Start(strApplicationDirectory & "\" & strApplication)
            Me.Close()
        End Try
    End Sub

End Class
