''' <summary>
''' Sets up the download folder when the form loads, and on each tab change logs the selected tab's
''' caption, then reloads the local firmware file list when the firmware tab is chosen.
''' </summary>
Public Class frmAdministration

    Private Sub frmAdministration_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        Call prWindowsOS_DownloadFolder()

    End Sub

    Private Sub tabAdministration_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabAdministration.SelectedIndexChanged

        ' Only an exact "EN" or "CZ" value in strLanguage writes a log entry; any other value logs
        ' nothing.
        If strLanguage = "EN" Then Call prLogging(fnDT() & " - administration ... " & tabAdministration.SelectedTab.Text)
        If strLanguage = "CZ" Then Call prLogging(fnDT() & " - administrace ... " & tabAdministration.SelectedTab.Text)

        ' Dispatches on the tab's Tag rather than its visible caption; only "FIRMWARE" triggers
        ' any work.
        Select Case tabAdministration.SelectedTab.Tag
            Case "HARDWARE"

            Case "CALIBRATION"

            Case "USER_FUNCTION"

            Case "FIRMWARE"

                Call prFirmware_GetFileList_Local()

            Case "COMMAND"

            Case "XML"


        End Select

    End Sub
End Class
