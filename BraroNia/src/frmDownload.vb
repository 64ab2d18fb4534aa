Imports System.Net
Imports System.ComponentModel

Public Class frmDownload

#Region "Form"

    ''' <summary>
    ''' Load sets the radio and button defaults first, then calls prCheckNewUpdate, and reads
    ''' strUpdateVersion for the label only after that call.
    ''' </summary>
    Private Sub frmDownload_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            'Windows OS Download Folder
            prWindowsOS_DownloadFolder()

            'Download Option Radiobutton Init and Enable/Disable
            rbtnDownloadSetup.Enabled = True
            rbtnDownloadEXE.Enabled = True

            rbtnDownloadSetup.Checked = True
            rbtnDownloadEXE.Checked = False

            btnDownloadOK.Enabled = True
            btnDownloadCancel.Enabled = True

            'Check Update
            Call prCheckNewUpdate()

            'Available Update Infor
            lblVersionCurrent.Text = Application.ProductVersion
            lblVersionUpdate.Text = strUpdateVersion

            'Application Update Progress
            pbarUpdateProgress.Minimum = 0
            pbarUpdateProgress.Maximum = 100
            pbarUpdateProgress.Value = pbarUpdateProgress.Minimum
            lblDownloadUpdateProgress_Value.Text = ""

            'Update Detection - Update all the new version, any Administrator Mode and Special H/W Function detection
            Dim iVersionCompare As Integer = fnCompareVersion(strUpdateVersion, Application.ProductVersion)
            If (iVersionCompare > 0) Or _
               (blnAdministratorMode = True And iVersionCompare >= 0) Or _
               (blnHardware_SpecialFunction = True And iVersionCompare >= 0) Then
                'Options on
                gboxDownloadOption.Enabled = True
                btnDownloadOK.Enabled = True
                btnDownloadCancel.Enabled = True

                ' OK is turned off when neither download option can be chosen, since there would
                ' be nothing to download.
                If rbtnDownloadSetup.Enabled = False And rbtnDownloadEXE.Enabled = False Then
                    btnDownloadOK.Enabled = False
                End If
            Else
                'Options off
                gboxDownloadOption.Enabled = False
                btnDownloadOK.Enabled = False
                btnDownloadCancel.Enabled = True
            End If

        Catch ex As Exception
            prError_Information()
            prError_Message("frmDownload - frmDownload_Load", ex.Message & ex.StackTrace)
        End Try

    End Sub

#End Region

#Region "Button"

    ''' <summary>
    ''' OK is disabled at once so a second click cannot start another download while one runs.
    ''' _DownloadFileCompleted turns it back on in either outcome.
    ''' </summary>
    Private Sub btnDownloadOK_Click(sender As System.Object, e As System.EventArgs) Handles btnDownloadOK.Click
        btnDownloadOK.Enabled = False
        Call prApplicationUpdate_Prepare()

        ' strDownload_FileName and strDownload_Folder are read only after
        ' prApplicationUpdate_Prepare has run.
        Call prDownloadFile("https://downloads.example/dynamic/software/", strDownload_FileName, strDownload_Folder)
    End Sub

    Private Sub btnDownloadCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnDownloadCancel.Click
        Me.Close()
    End Sub

#End Region

#Region "Application Update"

    ''' <summary>
    ''' Reports the outcome in a message box rather than in the progress label.
    ''' </summary>
    Private Sub OnDownloadComplete__(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
        If e.Cancelled = False AndAlso e.Error Is Nothing Then
            MessageBox.Show("Download success")
        Else
            MessageBox.Show(e.Error.Message)
        End If
    End Sub

    ''' <summary>
    ''' Both branches re-enable OK so the user can retry. Only the label text, DONE or ERROR, tells
    ''' the outcomes apart.
    ''' </summary>
    Private Sub _DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)

        If (Not e.Cancelled AndAlso e.Error Is Nothing) Then
            lblDownloadUpdateProgress_Value.Text = "DONE"
            btnDownloadOK.Enabled = True
        Else
            lblDownloadUpdateProgress_Value.Text = "ERROR"
            btnDownloadOK.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The bar range was set to 0 through 100 in Load, which matches ProgressPercentage, so the
    ''' value can be assigned directly.
    ''' </summary>
    Private Sub _DownloadProgressChanged(sender As Object, e As System.Net.DownloadProgressChangedEventArgs)
        lblDownloadUpdateProgress_Value.Text = e.ProgressPercentage
        pbarUpdateProgress.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Returns a positive value when strA is higher, a negative value when lower, and zero when
    ''' equal. When both strings parse as Version, parts are compared numerically, so "1.10" beats
    ''' "1.9". If either fails to parse, an ordinal string comparison is used instead, where "1.10"
    ''' sorts before "1.9".
    ''' </summary>
    Private Function fnCompareVersion(ByVal strA As String, ByVal strB As String) As Integer
        Dim verA As Version = Nothing
        Dim verB As Version = Nothing
        If Version.TryParse(strA, verA) AndAlso Version.TryParse(strB, verB) Then
            Return verA.CompareTo(verB)
        End If
        Return String.Compare(strA, strB, StringComparison.Ordinal)
    End Function

#End Region

End Class
