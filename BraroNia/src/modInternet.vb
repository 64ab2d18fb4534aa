Option Explicit On
Imports Ionic.Zip

Module modInternet

    'variable
    Public WithEvents ZipArchiveFile As ZipFile
    Public WithEvents webclientDownload As New System.Net.WebClient   'download class

    'procedure
    Public Sub prWindowsOS_DownloadFolder()
        'description - Windows OS download folder
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2022-01-08-07:25

        Try
            Dim strWindowsOS_UserFolder As String   'windows - user folder root

            'windows - user folder root definiton
            strWindowsOS_UserFolder = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData)

            'download folder definition
            strDownload_Folder = strWindowsOS_UserFolder & "\VENDOR"

            'logging - write
            If strLanguage = "EN" Then prLogging(fnDT() & " - folder ... " & strDownload_Folder)
            If strLanguage = "CZ" Then prLogging(fnDT() & " - slozka ... " & strDownload_Folder)


            'folder exist
            If My.Computer.FileSystem.DirectoryExists(strDownload_Folder) = False Then My.Computer.FileSystem.CreateDirectory(strDownload_Folder)

            'folder ... read-only ... remove
            Dim diDownload_Folder As New System.IO.DirectoryInfo(strDownload_Folder)
            'file ... read-only ... remove
            If diDownload_Folder.Exists Then
                If (diDownload_Folder.Attributes And System.IO.FileAttributes.ReadOnly) = System.IO.FileAttributes.ReadOnly Then diDownload_Folder.Attributes = diDownload_Folder.Attributes Xor System.IO.FileAttributes.ReadOnly
            End If

        Catch ex As Exception
            'procedure - error - information definition
            prError_Information()

            'logging - write
            prError_Message("modInternet - prWindowsOS_DownloadFolder", ex.Message & ex.StackTrace)
        End Try

    End Sub

    Public Sub prXML_Load()
        'description - XML version file ... load
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2021-08-31-07:33

        Dim strFileName As String = ""           'filename
        Dim strFileTEXT As String = ""           'file - text
        Dim srReadFile As IO.StreamReader        'file - read

        Try
            'dialog - file - initial folder
            frmMain.dlgOpenFile.InitialDirectory = strDownload_Folder

            'dialog - file - filter
            frmMain.dlgOpenFile.Filter = My.Settings.cnstApplication_FileNameFilter_XML

            'dialog - file - filename clear
            frmMain.dlgOpenFile.FileName = ""

            'dialog - file - show
            frmMain.dlgOpenFile.ShowDialog()

            'dialog - file - confirm
            strFileName = frmMain.dlgOpenFile.FileName

            'file - content - load
            If strFileName <> "" Then
                'file - read
                srReadFile = New IO.StreamReader(strFileName)
                'file - read - all
                txtAdministration_XML.Text = srReadFile.ReadToEnd()
                'file - read - close
                srReadFile.Close()
                'file - read - clear
                srReadFile = Nothing
            End If

        Catch ex As Exception
            'procedure - error - information definition
            prError_Information()

            'logging - write
            prError_Message("modInternet - prXML_Load", ex.Message & ex.StackTrace)
        End Try

    End Sub

    Public Sub prXML_Save()
        'description - XML version file ... save
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2021-08-31-07:35

        Dim swSaveFile As IO.StreamWriter     'file - xml - save

        Try
            'file - xml - save
            swSaveFile = New IO.StreamWriter(strDownload_Folder & "\version.xml")
            swSaveFile.Write(txtAdministration_XML.Text)
            swSaveFile.Close()
            swSaveFile = Nothing

        Catch ex As Exception
            prError_Information()
            prError_Message("modInternet - prXML_Save", ex.Message & ex.StackTrace)
        End Try

    End Sub

    Public Sub prXML_Upload()
        'description - version.xml file ... upload - FTP
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2024-06-17-07:51

        Dim wcVersion As New System.Net.WebClient   'weclient - get files

        Try
            'file - save
            prXML_Save()

            'file - xml local
            If My.Computer.FileSystem.FileExists(strDownload_Folder & "\version.xml") Then
                'FTP upload - file
                prFTP_UploadFile(My.Settings.cnstFTPConnection_Host, 990, My.Settings.cnstFTPConnection_Credentials_UserName, My.Settings.cnstFTPConnection_Credentials_Password, strDownload_Folder, "version.xml", "/data/_software/SW", "version.xml")
                'logging - write
                If strLanguage = "EN" Then prLogging(fnDT() & " - XML file - update - upload FTP")
                If strLanguage = "CZ" Then prLogging(fnDT() & " - XML soubor - aktualizace - FTP")
            End If

        Catch ex As Exception
            'procedure - error - information definition
            prError_Information()

            'logging - write
            prError_Message("modInternet - prXML_Upload", ex.Message & ex.StackTrace)
        End Try

    End Sub

    Public Sub prFirmware_GetFileList_Local()
        'description - firmware file list ... get - local
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2022-02-21-13:31

        Try
            'file - information
            Dim diDirectoryInfo As IO.DirectoryInfo   'file - information - dirctory
            Dim fiFileInfo As IO.FileInfo             'file - information - file
            'variable
            Dim iIndex As Integer                     'variable - index
            Dim strVersion_File As String             'variable - file - description
            Dim strVersion_Version As String          'variable - file - version
            'liswiew - list items
            Dim lvItem As ListViewItem                'listview - item

            'folder - existing
            If My.Computer.FileSystem.DirectoryExists(strDownload_Folder) = False Then My.Computer.FileSystem.CreateDirectory(strDownload_Folder)
            If My.Computer.FileSystem.DirectoryExists(strDownload_Folder & "\Firmware") = False Then My.Computer.FileSystem.CreateDirectory(strDownload_Folder & "\Firmware")

            'firmware - subfolader ... files - listview clear
            lstviewAdministration_Firmware.Items.Clear()

            'file - information - definition
            diDirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(strDownload_Folder & "\Firmware")

            'file - information - list - add into listview
            For Each fiFileInfo In diDirectoryInfo.GetFiles()

                'listview - item - new item
                lvItem = New ListViewItem
                lvItem.Text = (lstviewAdministration_Firmware.Items.Count + 1).ToString

                'listview - item - description
                lvItem.SubItems.Add(fiFileInfo.Name)
                strVersion_File = ""
                strVersion_Version = ""

                'listview - item - info
                iIndex = InStr(fiFileInfo.Name, "-", CompareMethod.Text)
                If iIndex > 0 AndAlso fiFileInfo.Name.Length >= iIndex + 8 Then strVersion_File = fiFileInfo.Name.Substring(iIndex, 8)
                iIndex = InStr(iIndex + 1, fiFileInfo.Name, "-", CompareMethod.Text)
                If iIndex > 0 AndAlso fiFileInfo.Name.Length >= iIndex + 3 Then strVersion_Version = fiFileInfo.Name.Substring(iIndex, 3)

                lvItem.SubItems.Add(strVersion_Version)
                lvItem.SubItems.Add(strVersion_File)

                lvItem.SubItems.Add(strText_True)
                'listview - item - add into listview
                lstviewAdministration_Firmware.Items.Add(lvItem)
            Next

        Catch ex As Exception
            'procedure - error - information definition
            prError_Information()

            'logging - write
            prError_Message("modInternet - prFirmware_GetList_Local", ex.Message & ex.StackTrace)
        End Try

    End Sub

    Public Sub prFirmware_GetFileList_FTP()
        'description - firmware file list ... get - using FTP
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2024-11-22-12:17

        Try
            Dim dlResults As WinSCP.RemoteDirectoryInfo   'FTP information - directory list
            Dim fiFileinfo As WinSCP.RemoteFileInfo       'FTP information - file list

            'variables
            Dim iIndex As Integer               'variable - index
            Dim strVersion_File As String       'variable - file - description
            Dim strVersion_Version As String    'variable - file - version

            'folder - existing
            If My.Computer.FileSystem.DirectoryExists(strDownload_Folder) = False Then My.Computer.FileSystem.CreateDirectory(strDownload_Folder)
            If My.Computer.FileSystem.DirectoryExists(strDownload_Folder & "\Firmware") = False Then My.Computer.FileSystem.CreateDirectory(strDownload_Folder & "\Firmware")

            'firmware - subfolader ... files - listview clear
            lstviewAdministration_Firmware.Items.Clear()


            ' Setup session options
            Dim soFTP As New WinSCP.SessionOptions
            With soFTP
                .Protocol = WinSCP.Protocol.Ftp
                .HostName = My.Settings.cnstFTPConnection_Host
                .PortNumber = 990
                .UserName = My.Settings.cnstFTPConnection_Credentials_UserName
                .Password = My.Settings.cnstFTPConnection_Credentials_Password
                .FtpMode = WinSCP.FtpMode.Passive
                .FtpSecure = WinSCP.FtpSecure.Implicit
            End With

            Using sessionFTP As New WinSCP.Session
                ' Connect
                sessionFTP.Open(soFTP)

                ' Setup Transfer Options
                Dim toFTP As New WinSCP.TransferOptions()
                toFTP.TransferMode = WinSCP.TransferMode.Ascii

                'FTP list of files
                dlResults = sessionFTP.ListDirectory("/data/_software/FW")

                'file - information - list - add into listview
                For Each fiFileinfo In dlResults.Files
                    'condition - file - directory
                    If Not fiFileinfo.IsDirectory Then

                        'listview - item - new item
                        'listview - item - description
                        Dim lvItem1 As New ListViewItem
                        lvItem1.Text = (lstviewAdministration_Firmware.Items.Count + 1).ToString
                        lvItem1.SubItems.Add(fiFileinfo.Name)
                        strVersion_File = ""
                        strVersion_Version = ""

                        'listview - item - info
                        iIndex = InStr(fiFileinfo.Name, "-", CompareMethod.Text)
                        If iIndex > 0 AndAlso fiFileinfo.Name.Length >= iIndex + 8 Then strVersion_File = fiFileinfo.Name.Substring(iIndex, 8)
                        iIndex = InStr(iIndex + 1, fiFileinfo.Name, "-", CompareMethod.Text)
                        If iIndex > 0 AndAlso fiFileinfo.Name.Length >= iIndex + 3 Then strVersion_Version = fiFileinfo.Name.Substring(iIndex, 3)

                        lvItem1.SubItems.Add(strVersion_Version)
                        lvItem1.SubItems.Add(strVersion_File)

                        If My.Computer.FileSystem.FileExists(strDownload_Folder & "\Firmware\" & lvItem1.SubItems(1).Text) Then
                            lvItem1.SubItems.Add(strText_True)
                        Else
                            lvItem1.SubItems.Add(strText_False)
                        End If

                        'listview - item - add into listview
                        lstviewAdministration_Firmware.Items.Add(lvItem1)
                    End If
                Next
            End Using

            'button - firmware file - enabled
            btnAdministration_Firmware_GetFile.Enabled = True

        Catch ex As Exception
            'procedure - error - information definition
            prError_Information()

            'logging - write
            prError_Message("modInternet - prFirmware_GetList_FTP", ex.Message & ex.StackTrace)
        End Try

    End Sub

    Public Sub prFirmware_GetFile()
        'description - firmware file ... get - using FTP
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2022-02-11-08:13

        Try
            Dim lvitem_selected As ListViewItem = New ListViewItem()  'selected - item

            'selected - item
            lvitem_selected = lstviewAdministration_Firmware.SelectedItems(0)

            'file - get - firmware
            strDownload_FileName = lvitem_selected.SubItems(1).Text

            'FTP - download - file
            prFTP_DownloadFile(My.Settings.cnstFTPConnection_Host, 990, My.Settings.cnstFTPConnection_Credentials_UserName, My.Settings.cnstFTPConnection_Credentials_Password, "/data/_software/FW", strDownload_FileName, strDownload_Folder & "\Firmware", strDownload_FileName)

            'file - download - confirm
            If My.Computer.FileSystem.FileExists(strDownload_Folder & "\Firmware\" & strDownload_FileName) Then

                'listview - item - update
                lvitem_selected.SubItems(4).Text = strText_True
                lstviewAdministration_Firmware.Items(lstviewAdministration_Firmware.SelectedItems(0).Index) = lvitem_selected

                'button - firmware file - enabled
                btnAdministration_Firmware.Enabled = True
            End If

        Catch ex As Exception
            'procedure - error - information definition
            prError_Information()

            'logging - write
            prError_Message("modInternet - prFirmware_GetFile", ex.Message & ex.StackTrace)
        End Try

    End Sub

    Public Sub prUpdate_GetFile()
        'description - software update file ... get - using FTP
        '            - software update version - using HTTP request
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2024-08-20-08:20

    End Sub

    Public Sub prFTP_DownloadFile(ByVal sHost As String, ByVal iPort As Integer, ByVal sUser As String, ByVal sPassword As String, ByVal sFolderRemote As String, ByVal sFileRemote As String, ByVal sFolderLocal As String, ByVal sFileLocal As String)
        'description - FTP download file
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2022-11-21-09:31

        Try
            Dim soSFTP As New WinSCP.SessionOptions

            'session options - define
            With soSFTP
                .Protocol = WinSCP.Protocol.Ftp
                .HostName = sHost
                .PortNumber = iPort
                .UserName = sUser
                .Password = sPassword
                .FtpMode = WinSCP.FtpMode.Passive
                .FtpSecure = WinSCP.FtpSecure.Implicit
            End With

            ' Set up session
            Using sessionWinSCP As New WinSCP.Session
                ' Connect
                sessionWinSCP.Open(soSFTP)

                ' Download files
                Dim toTransferOptions As New WinSCP.TransferOptions()
                toTransferOptions.TransferMode = WinSCP.TransferMode.Automatic

                'get file
                Dim trSource As WinSCP.TransferOperationResult
                trSource = sessionWinSCP.GetFiles(sFolderRemote & "/" & sFileRemote, sFolderLocal & "\" & sFileLocal, False, toTransferOptions)

                ' Throw on any error
                trSource.Check()
            End Using

        Catch ex As Exception
            'procedure - error - information definition
            prError_Information()

            'logging - write
            prError_Message("modInternet - prFTP_DowloadFile", ex.Message & ex.StackTrace)
        End Try

    End Sub

    Public Sub prFTP_UploadFile(ByVal sHost As String, ByVal iPort As Integer, ByVal sUser As String, ByVal sPassword As String, ByVal sFolderLocal As String, ByVal sFileLocal As String, ByVal sFolderRemote As String, ByVal sFileRemote As String)
        'description - FTP upload file
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2022-02-08-15:03

        Try
            Dim soSFTP As New WinSCP.SessionOptions

            'session options - define
            With soSFTP
                .Protocol = WinSCP.Protocol.Ftp
                .HostName = sHost
                .PortNumber = iPort
                .UserName = sUser
                .Password = sPassword
                .FtpMode = WinSCP.FtpMode.Passive
                .FtpSecure = WinSCP.FtpSecure.Implicit
            End With

            ' Set up session
            Using sessionWinSCP As New WinSCP.Session
                ' Connect
                sessionWinSCP.Open(soSFTP)

                ' Upload files
                Dim toTransferOptions As New WinSCP.TransferOptions()
                toTransferOptions.TransferMode = WinSCP.TransferMode.Automatic

                'put file
                Dim trSource As WinSCP.TransferOperationResult
                trSource = sessionWinSCP.PutFiles(sFolderLocal & "\" & sFileLocal, sFolderRemote & "/" & sFileRemote, False, toTransferOptions)

                ' Throw on any error
                trSource.Check()
            End Using

        Catch ex As Exception
            'procedure - error - information definition
            prError_Information()

            'logging - write
            prError_Message("modInternet - prFTP_UploadFile", ex.Message & ex.StackTrace)
        End Try

    End Sub

    Public Sub prCheckNewUpdate()
        'description - check for new version
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2024-06-14-08:32

        webclientDownload = New System.Net.WebClient

        Try
            'form update - type - empty
            frmDownload.lblDownloadUpdateProgress_Type.Text = ""

            'check - download folder
            If My.Computer.FileSystem.DirectoryExists(strDownload_Folder) = False Then My.Computer.FileSystem.CreateDirectory(strDownload_Folder)

            'file - xml ... delete
            If My.Computer.FileSystem.FileExists(strDownload_Folder & "\version.xml") Then My.Computer.FileSystem.DeleteFile(strDownload_Folder & "\version.xml")

            'check - version file
            If fnURLExist("https://www.vendor-site.example/dynamic/software//SW/version.xml", 1000, "", "") Then
                'file - xml - download - version
                webclientDownload.DownloadFile(New Uri("https://www.vendor-site.example/dynamic/software//SW/version.xml"), strDownload_Folder & "\version.xml")
                webclientDownload.Dispose()

                'file - exist
                If My.Computer.FileSystem.FileExists(strDownload_Folder & "\version.xml") Then
                    'XML file - load - update
                    prLoadXMLfile_Update(strDownload_Folder & "\version.xml")
                End If

                'logging - write
                If strLanguage = "EN" Then prLogging(fnDT() & " - update check ... " & Application.ProductVersion & " / " & strUpdateVersion)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - aktualizace kontrola ... " & Application.ProductVersion & " / " & strUpdateVersion)

                'file - URL - exists
                Dim blnURLSetup_Zip As Boolean = fnURLExist("https://www.vendor-site.example/dynamic/software/setup_BraroNia_FG320.zip", 1000, "", "")
                Dim blnURLSetup_EXE As Boolean = fnURLExist("https://www.vendor-site.example/dynamic/software/setup_BraroNia_FG320.exe", 1000, "", "")
                Dim blnUrlEXE_ZIP As Boolean = fnURLExist("https://www.vendor-site.example/dynamic/software/EXE_BraroNia_FG320.zip", 1000, "", "")
                Dim blnUrlEXE_EXE As Boolean = fnURLExist("https://www.vendor-site.example/dynamic/software/EXE_BraroNia_FG320.exe", 1000, "", "")

                'update - set - download
                If Not blnURLSetup_Zip And Not blnURLSetup_EXE And Not blnUrlEXE_ZIP And Not blnUrlEXE_EXE Then
                    frmDownload.rbtnDownloadSetup.Enabled = False
                    frmDownload.rbtnDownloadEXE.Enabled = False
                    frmDownload.rbtnDownloadSetup.Checked = False
                    frmDownload.rbtnDownloadEXE.Checked = False
                Else
                    'setup - exist
                    If Not blnURLSetup_Zip And Not blnURLSetup_EXE Then
                        frmDownload.rbtnDownloadSetup.Enabled = False
                        frmDownload.rbtnDownloadSetup.Checked = False
                        frmDownload.rbtnDownloadEXE.Checked = True
                    End If
                    'exe - exist
                    If Not blnUrlEXE_ZIP And Not blnUrlEXE_EXE Then
                        frmDownload.rbtnDownloadEXE.Enabled = False
                        frmDownload.rbtnDownloadEXE.Checked = False
                        frmDownload.rbtnDownloadSetup.Checked = True
                    End If
                End If
            Else
                frmDownload.lblDownloadUpdateProgress_Type.Text = "NO UPDATES"
            End If

        Catch ex As Exception
            'procedure - error - information definition
            prError_Information()

            'logging - write
            prError_Message("modInternet - prCheckNewUpdate", ex.Message & ex.StackTrace)
        End Try

    End Sub

    Public Sub prApplicationUpdate_Prepare()
        'description - update dwonnload and install
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2022-12-09-08:33

        Dim strMessage As String = ""         'message - label

        Try
            blnApplicationUpdate_ResultDownload = False
            blnApplicationUpdate_ResultUnZIP = False

            'setup / exe - select
            If My.Computer.FileSystem.FileExists(cnstApplicationPath & "\DotNetZip.dll") Then
                'setup - DLLs
                If frmDownload.rbtnDownloadSetup.Checked = True Then strDownload_FileName = "setup_BraroNia_FG320.zip"
                If frmDownload.rbtnDownloadEXE.Checked = True Then strDownload_FileName = "EXE_BraroNia_FG320.zip"
            Else
                'setup - no DLLs
                If frmDownload.rbtnDownloadSetup.Checked = True Then strDownload_FileName = "setup_BraroNia_FG320.exe"
                If frmDownload.rbtnDownloadEXE.Checked = True Then strDownload_FileName = "EXE_BraroNia_FG320.exe"
            End If

            'file exist
            strMessage = strDownload_FileName & " (" & strUpdateVersion & ")"

            'file update - exist - remove
            If My.Computer.FileSystem.FileExists(strDownload_Folder & "\setup_BraroNia_FG320.zip") Then My.Computer.FileSystem.DeleteFile(strDownload_Folder & "\setup_BraroNia_FG320.zip")
            If My.Computer.FileSystem.FileExists(strDownload_Folder & "\setup_BraroNia_FG320.exe") Then My.Computer.FileSystem.DeleteFile(strDownload_Folder & "\setup_BraroNia_FG320.exe")
            If My.Computer.FileSystem.FileExists(strDownload_Folder & "\EXE_BraroNia_FG320.zip") Then My.Computer.FileSystem.DeleteFile(strDownload_Folder & "\EXE_BraroNia_FG320.zip")
            If My.Computer.FileSystem.FileExists(strDownload_Folder & "\EXE_BraroNia_FG320.exe") Then My.Computer.FileSystem.DeleteFile(strDownload_Folder & "\EXE_BraroNia_FG320.exe")

        Catch ex As Exception
            'procedure - error - information definition
            prError_Information()

            'logging - write
            prError_Message("modInternet - prApplicationUpdate_Prepare", ex.Message & ex.StackTrace)
        End Try

    End Sub

    Public Sub prDownloadFile(ByVal sWebPage As String, ByVal sFileName As String, ByVal sFolder As String)
        'description - file download
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2021-08-31-07:24

        Dim strMessage As String = ""        'message

        Try
            'logging - write
            If strLanguage = "EN" Then prLogging(fnDT() & " - download start ... " & sFileName)
            If strLanguage = "CZ" Then prLogging(fnDT() & " - stahovani zahajeno ... " & sFileName)

            'control - update
            frmDownload.lblDownloadUpdateProgress_Type.Text = "DOWNLOAD"

            ' download
            Using wcDownload As New System.Net.WebClient()
                wcDownload.Headers.Add("User-Agent", "Mozilla/4.0 (compatible; MSIE 8.0)")

                AddHandler wcDownload.DownloadProgressChanged, AddressOf downloadFile_ProgressChanged
                AddHandler wcDownload.DownloadFileCompleted, AddressOf downloadFile_Completed

                wcDownload.DownloadFileAsync(New Uri(sWebPage & sFileName), sFolder & "\" & sFileName)
                wcDownload.Dispose()
            End Using

        Catch ex As Exception
            'logging - write
            If strLanguage = "EN" Then prLogging(fnDT() & " - download error")
            If strLanguage = "CZ" Then prLogging(fnDT() & " - stahovani chyba")

            prError_Information()
            prError_Message("modInternet - prDownloadFile", ex.Message & ex.StackTrace)
        End Try

    End Sub

    Public Sub prUnZIPFile(ByVal sFolder As String, ByVal sFileName As String)
        'description - zip file unzip
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2021-08-31-07:24

        Dim strMessage As String = ""   'message

        Try
            'logging - write
            If strLanguage = "EN" Then prLogging(fnDT() & " - unzip start ... " & sFileName)
            If strLanguage = "CZ" Then prLogging(fnDT() & " - unzip zahajeno ... " & sFileName)

            'control - update
            frmDownload.lblDownloadUpdateProgress_Type.Text = "UNZIP"

            ' unzip
            Using oZIPfileArchive As Ionic.Zip.ZipFile = ZipFile.Read(sFolder & "\" & sFileName)
                AddHandler oZIPfileArchive.ExtractProgress, AddressOf unzipFile_ProgressChanged

                oZIPfileArchive.Password = "ZIP_PASSWORD_PLACEHOLDER"

                For Each oZipEntry As ZipEntry In oZIPfileArchive
                    oZipEntry.Extract(sFolder, ExtractExistingFileAction.OverwriteSilently)
                    System.Threading.Thread.Sleep(50)
                Next
            End Using

            'file - rename
            strMessage = sFileName
            If frmDownload.rbtnDownloadSetup.Checked = True Then sFileName = "setup_BraroNia_FG320.exe"
            If frmDownload.rbtnDownloadEXE.Checked = True Then sFileName = "EXE_BraroNia_FG320.exe"
            strMessage = strMessage & " - " & sFileName

            'file exist
            If My.Computer.FileSystem.FileExists(sFolder & "\" & sFileName) Then

                blnApplicationUpdate_ResultUnZIP = True

                'variable
                blnApplicationUpdate_ResultUnZIP = True

                'loggin - write
                If strLanguage = "EN" Then prLogging(fnDT() & " - unzip complete")
                If strLanguage = "CZ" Then prLogging(fnDT() & " - unzip dokonceno")

                'form - update - close
                frmDownload.Close()

                'COM port - close
                prCOMPort_Close()

                'update install - procedure
                prInstallUpdateFile()
            End If

        Catch ex As Exception
            'logging - write
            If strLanguage = "EN" Then prLogging(fnDT() & " - unzip error")
            If strLanguage = "CZ" Then prLogging(fnDT() & " - unzip chyba")

            'procedure - error - information definition
            prError_Information()
            'procedure - logging - error messge
            prError_Message("modInternet - prUnZIPFile", ex.Message & ex.StackTrace)
        End Try

    End Sub

    Private Sub downloadFile_ProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        'description - download progress
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2021-08-31-07:24

        'progress bar - value
        frmDownload.pbarUpdateProgress.Value = e.ProgressPercentage
        'label - value
        frmDownload.lblDownloadUpdateProgress_Value.Text = CStr(e.ProgressPercentage)

    End Sub

    Private Sub downloadFile_Completed(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        'description - download completed
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2021-08-31-07:24

        'condition - download - error / cancelled
        If e.Cancelled OrElse e.Error IsNot Nothing Then
            'logging - write
            If strLanguage = "EN" Then prLogging(fnDT() & " - download error")
            If strLanguage = "CZ" Then prLogging(fnDT() & " - stahovani chyba")
            Exit Sub
        End If

        'label - value
        frmDownload.lblDownloadUpdateProgress_Value.Text = "DONE"

        'variable
        blnApplicationUpdate_ResultDownload = True

        'logging - write
        If strLanguage = "EN" Then prLogging(fnDT() & " - download complete")
        If strLanguage = "CZ" Then prLogging(fnDT() & " - stahovani dokonceno")

        'procedure - unzip
        If strDownload_FileName.EndsWith(".zip", StringComparison.OrdinalIgnoreCase) Then
            prUnZIPFile(strDownload_Folder, strDownload_FileName)
        Else
            'form - update - close
            frmDownload.Close()

            'COM port - close
            prCOMPort_Close()

            'update install - procedure
            prInstallUpdateFile()
        End If

    End Sub

    Public Sub unzipFile_ProgressChanged(ByVal sender As Object, ByVal e As Ionic.Zip.ExtractProgressEventArgs)
        'description - unzip progress
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2022-01-08-07:25

        'label - update - value and type
        frmDownload.lblDownloadUpdateProgress_Type.Text = "UNZIP"

        'condition - extracting - entry bytes written
        If (e.EventType = ZipProgressEventType.Extracting_EntryBytesWritten) Then
            Dim intPercentOfThisEntry As Integer = 0        'percent

            'variable
            intPercentOfThisEntry = CInt(Math.Round(e.BytesTransferred / e.TotalBytesToTransfer * 100, 0))

            'progress bar - value
            frmDownload.pbarUpdateProgress.Value = intPercentOfThisEntry
            frmDownload.pbarUpdateProgress.Refresh()
            'label - value
            frmDownload.lblDownloadUpdateProgress_Type.Text = intPercentOfThisEntry & " %"
        End If

    End Sub

    Public Function fnURLExist(ByVal sURL As String, ByVal iTimeOut As Integer, Optional ByVal sUser As String = "", Optional ByVal sPassword As String = "") As Boolean
        'description - HTTP exist check
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2024-10-03-08:37

        Try
            'condition - URL - exists
            Dim _credential As New System.Net.NetworkCredential(sUser, sPassword)
            Dim _request As System.Net.WebRequest
            Dim _response As System.Net.WebResponse

            _request = System.Net.WebRequest.Create(sURL)
            _request.Timeout = iTimeOut
            _response = _request.GetResponse()
            _response.Close()

            _request = Nothing
            _response = Nothing

            'logging - write
            If strLanguage = "EN" Then prLogging(fnDT() & " - url exist ... " & sURL)
            If strLanguage = "CZ" Then prLogging(fnDT() & " - url existuje ... " & sURL)

            fnURLExist = True

        Catch exex As System.Net.WebException
            'logging - write
            If strLanguage = "EN" Then prLogging(fnDT() & " - url not exist ... " & sURL)
            If strLanguage = "CZ" Then prLogging(fnDT() & " - url neexistuje ... " & sURL)

            fnURLExist = False

        Catch ex As Exception
            'procedure - error - information definition
            prError_Information()
            'procedure - logging - error messge
            prError_Message("modInternet - fnUrlExists", ex.Message & ex.StackTrace)

            fnURLExist = False
        End Try

    End Function

    Public Function fnConnectionCheck(ByVal sType As UShort, Optional ByVal sURL As String = Nothing, Optional ByVal iTimeout As UShort = 500) As Boolean
        'description - check connection to network - or specific PC
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2021-08-31-07:32
        '
        'types
        '       1 - network - availabilyt
        '       2 - network - connection status
        '       3 - network - pcing
        '       4 - newtork - ping pc ... local PC
        '       5 - network - & PC IP - ping (My.Computer.Network.Ping(IP address))
        '       6 - network - & PC IP - HTTP request access
        '       7 - network - & PC IP - WebClient
        '       8 - network - & PC IP - DNS check

        Dim oPing As System.Net.NetworkInformation.Ping  'PING object
        Dim ipReply As System.Net.NetworkInformation.PingReply   'PING reply
        Dim oWebResponse As System.Net.WebResponse      'web response
        Dim oRequest As System.Net.WebRequest           'web request

        If sType = 1 Then
            'network - available check
            Try
                Dim interfaces As System.Net.NetworkInformation.NetworkInterface() = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()

                For Each check As System.Net.NetworkInformation.NetworkInterface In interfaces
                    If check.OperationalStatus = System.Net.NetworkInformation.OperationalStatus.Up And check.NetworkInterfaceType <> System.Net.NetworkInformation.NetworkInterfaceType.Loopback Then
                        'there is at least one active network card.
                        fnConnectionCheck = True
                        Exit Function
                    End If
                Next
                ' No active network card found.
                fnConnectionCheck = False
                Exit Function
            Catch ex As Exception
                'procedure - error - information definition
                prError_Information()
                'procedure - logging - error messge
                prError_Message("modInternet - fnConnectionCheck ... Type = 1", ex.Message & ex.StackTrace)

                fnConnectionCheck = False
            End Try

        ElseIf sType = 2 Then
            'Network - connection status check
            Try
                fnConnectionCheck = System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable
            Catch ex As Exception
                'procedure - error - information definition
                prError_Information()
                'procedure - logging - error messge
                prError_Message("modInternet - fnConnectionCheck ... Type = 2", ex.Message & ex.StackTrace)

                fnConnectionCheck = False
            End Try

        ElseIf sType = 3 Then
            'Network pinging check
            Try
                fnConnectionCheck = My.Computer.Network.IsAvailable
            Catch ex As Exception
                'procedure - error - information definition
                prError_Information()
                'procedure - logging - error messge
                prError_Message("modInternet - fnConnectionCheck ... Type = 3", ex.Message & ex.StackTrace)

                fnConnectionCheck = False
            End Try

        ElseIf sType = 4 Then
            'Network ping check
            Try
                oPing = New System.Net.NetworkInformation.Ping
                ipReply = oPing.Send(sURL, iTimeout)

                If ipReply.Status = System.Net.NetworkInformation.IPStatus.Success Then
                    fnConnectionCheck = True
                Else
                    fnConnectionCheck = False
                End If

            Catch ex As Exception
                'procedure - error - information definition
                prError_Information()
                'procedure - logging - error messge
                prError_Message("modInternet - fnConnectionCheck ... Type = 4", ex.Message & ex.StackTrace)

                fnConnectionCheck = False
            End Try

        ElseIf sType = 5 Then
            'Network and IP address - ping
            Try
                fnConnectionCheck = My.Computer.Network.Ping(sURL, iTimeout)
            Catch ex As Exception
                'procedure - error - information definition
                prError_Information()
                'procedure - logging - error messge
                prError_Message("modInternet - fnConnectionCheck ... Type = 5", ex.Message & ex.StackTrace)

                fnConnectionCheck = False
            End Try

        ElseIf sType = 6 Then
            'Network and IP address - HTTP request access
            Try
                'URL - edit
                If Not sURL.StartsWith("http://") And Not sURL.StartsWith("https://") Then sURL = "https://" & sURL
                If Not sURL.EndsWith("/") Then sURL = sURL & "/"

                'HTTP request
                oRequest = System.Net.WebRequest.Create(sURL)
                oRequest.Timeout = iTimeout
                oWebResponse = oRequest.GetResponse
                oWebResponse.Close()

                'variable - clear
                oRequest = Nothing

                'function - true
                fnConnectionCheck = True
            Catch ex As Exception
                'procedure - error - information definition
                prError_Information()
                'procedure - logging - error messge
                prError_Message("modInternet - fnConnectionCheck ... Type = 6", ex.Message & ex.StackTrace)

                'variable - clear
                oRequest = Nothing
                fnConnectionCheck = False
            End Try

        ElseIf sType = 7 Then
            'Network and IP address - WebClient
            Try
                'URL - edit
                If Not sURL.StartsWith("http://") And Not sURL.StartsWith("https://") Then sURL = "https://" & sURL
                If Not sURL.EndsWith("/") Then sURL = sURL & "/"

                'WebClient - open
                Using Client As New System.Net.WebClient()
                    Using Stream As IO.Stream = Client.OpenRead(sURL)
                        'webclient - open - true
                        fnConnectionCheck = True
                    End Using
                End Using
            Catch ex As Exception
                'procedure - error - information definition
                prError_Information()
                'procedure - logging - error messge
                prError_Message("modInternet - fnConnectionCheck ... Type = 7", ex.Message & ex.StackTrace)

                'function - false
                fnConnectionCheck = False
            End Try

        ElseIf sType = 8 Then
            'Network and IP address - DNS check
            Try
                Dim dnsCheck As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(sURL)
                fnConnectionCheck = True
            Catch ex As Exception
                'procedure - error - information definition
                prError_Information()
                'procedure - logging - error messge
                prError_Message("modInternet - fnConnectionCheck ... Type = 8", ex.Message & ex.StackTrace)

                fnConnectionCheck = False
            End Try
        End If

    End Function

    Public Sub prInstallUpdateFile()
        'description - update MSI/EXE file install
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2024-11-13-15:28

        'variable local
        Dim strPath_Current As String = ""    'variable text - path ... current
        Dim strFileName As String = ""        'variable text - filename
        Dim strNewVersion_Temp As String = ""    'variable text - new version - temp

        Try
            'folder - update downloaded
            With My.Computer.FileSystem
                If .DirectoryExists(strDownload_Folder) Then
                    'condition - file
                    If .FileExists(strDownload_Folder & "\setup_BraroNia_FG320.exe") Then
                        'variable
                        strFileName = "setup_BraroNia_FG320.exe"
                        'logging - write
                        If strLanguage = "EN" Then prLogging(fnDT() & " - update start ... SETUP")
                        If strLanguage = "CZ" Then prLogging(fnDT() & " - aktualizace start ... SETUP")

                        'COMPort - close
                        frmMain.COMPort.Close()
                        'application - close ... start setup file - update
                        Process.Start(strDownload_Folder & "\" & strFileName)
                        'application - close
                        frmMain.Close()
                    End If

                    If .FileExists(strDownload_Folder & "\EXE_BraroNia_FG320.exe") Then
                        'variable - file name
                        strFileName = "EXE_BraroNia_FG320.exe"

                        'file - actualization - filename
                        strPath_Current = System.IO.Path.GetFileName(Application.ExecutablePath)
                        'file - actualization - new version
                        strNewVersion_Temp = My.Application.Info.Version.ToString.Replace(".", "")

                        'logging - write
                        If strLanguage = "EN" Then prLogging(fnDT() & " - update start ... EXE")
                        If strLanguage = "CZ" Then prLogging(fnDT() & " - aktualizace start ... EXE")
                        'variable - parameters
                        'PRM_1 = Path_Application
                        'PRM_2 = FileName_Application
                        'PRM_3 = FileName_Actualizace (in Path_Application\Update)
                        'PRM_4 = Name_Application

                        'application - ... download application update
                        If .FileExists(cnstApplicationPath & "\AutoUpdate.exe") Then
                            frmMain.COMPort.Close()
                            'application - update file ... into folder update, AutoUpdate takes it from there
                            .CopyFile(strDownload_Folder & "\" & strFileName, cnstApplicationPath & "\update\" & strFileName, True)
                            'application - updater start
                            Process.Start(cnstApplicationPath & "\AutoUpdate.exe", """DIR=" & cnstApplicationPath & """" & " """ & "APP=" & strPath_Current & """" & " """ & "UPDATE=" & strFileName & """" & " """ & "NAME=" & My.Application.Info.AssemblyName & """")        'application - close
                            frmMain.Close()
                        Else
                            'logging - write
                            If strLanguage = "EN" Then prLogging(fnDT() & " - update start ... EE")
                            If strLanguage = "CZ" Then prLogging(fnDT() & " - aktualizace start ... EXE")
                        End If
                    End If
                End If
            End With

        Catch ex As Exception
            'procedure - error - information definition
            prError_Information()
            'procedure - logging - error messge
            prError_Message("modInternet - prInstallUpdateFile", ex.Message & ex.StackTrace)
        End Try

    End Sub

    Public Sub prError_Reporting()
        'description - error reporting - FTP
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2024-11-27-08:55

        Dim strDate_Log_File As String   'log file name date
        Dim strTime_Log_File As String   'log file name time
        Dim srLogFile As IO.StreamReader    'read file
        Dim strLogFile As String            'read file - text
        Dim iLogFile_Start As Integer       'read file - start
        Dim swSaveFile As IO.StreamWriter   'error.log - save file

        'error log - file - read
        srLogFile = New IO.StreamReader(cnstApplicationPath & "\log\Programmer_log_" & Format(DateTime.Today, "yyyyMMdd") & ".txt", True)

        Try
            'error log - load
            strLogFile = srLogFile.ReadToEnd
            iLogFile_Start = InStrRev(strLogFile, "###   START   ###", , CompareMethod.Text)
            strLogFile = strLogFile.Substring(iLogFile_Start, strLogFile.Length - iLogFile_Start)

            'error log - file - close
            srLogFile.Close()

            'error log - create file
            swSaveFile = New IO.StreamWriter(cnstApplicationPath & "\log\error.log", False)
            swSaveFile.WriteLine(strLogFile)
            swSaveFile.Close()

            'variable - clear
            strLogFile = Nothing
            swSaveFile = Nothing

            'variable - file name - date and time
            strDate_Log_File = Format(DateTime.Today, "yyyyMMdd")
            strTime_Log_File = Format(DateTime.Now, "HHmmss")

            'FTP upload - file
            prFTP_UploadFile(My.Settings.cnstFTPConnection_Host, 990, My.Settings.cnstFTPConnection_Credentials_UserName, My.Settings.cnstFTPConnection_Credentials_Password, cnstApplicationPath & "\Log", "error.log", "/data/_software", "error.log")
        Catch ex As Exception
            'procedure - error - information definition
            prError_Information()
            'procedure - logging - error messge
            prError_Message("modInternet - prError_Reporting", ex.Message & ex.StackTrace)
        End Try

    End Sub

    'function
    Public Async Sub prXML_Download()
        'description - XML version file ... download
        '
        'changelog - insert-update-beginning / yyyy-MM-dd-HH:mm
        '          - update-update-beginning   / 2024-04-17-08:33

        'dwonload - web-client
        Dim wcVersion As New System.Net.WebClient   'weclient - get files
        'file - read - XML file
        Dim srReadFile As IO.StreamReader  'XML file - read
        Dim strText As String              'XML file - text
        Dim swException As Exception       'exception

        Try
            'folder - existing
            If My.Computer.FileSystem.DirectoryExists(strDownload_Folder) = False Then My.Computer.FileSystem.CreateDirectory(strDownload_Folder)

            'file - delete
            If My.Computer.FileSystem.FileExists(strDownload_Folder & "\version.xml") Then My.Computer.FileSystem.DeleteFile(strDownload_Folder & "\version.xml")

            'conndition - download
            If fnURLExist("https://www.vendor-site.example/dynamic/software//SW/version.xml", 1000, "", "") Then

                'library - exist
                If Not blnLibraryExist_NET Then
                    'file - version.xml - download
                    wcVersion.DownloadFile(New Uri("https://www.vendor-site.example/dynamic/software//SW/version.xml"), strDownload_Folder & "\version.xml")
                    wcVersion.Dispose()

                Else
                    'file - version.xml - download - FTP
                    prFTP_DownloadFile(My.Settings.cnstFTPConnection_Host, 990, My.Settings.cnstFTPConnection_Credentials_UserName, My.Settings.cnstFTPConnection_Credentials_Password, "/data/_software/SW", "version.xml", strDownload_Folder, "version.xml")

                End If

                'file - version.xml - exist ... load
                If My.Computer.FileSystem.FileExists(strDownload_Folder & "\version.xml") Then

                    'XML file - load - update
                    prLoadXMLfile_Update(strDownload_Folder & "\version.xml")

                    'screen - update
                    'file - open - XML
                    srReadFile = New System.IO.StreamReader(strDownload_Folder & "\version.xml")
                    'file - open - read ... all
                    strText = srReadFile.ReadToEnd()
                    'object - XML
                    txtAdministration_XML.AppendText(strText)
                    'file - open - close
                    srReadFile.Close()

                    'variable - clear
                    srReadFile = Nothing
                End If

                'logging - write
                If strLanguage = "EN" Then prLogging(fnDT() & " - XML file - update ... " & Application.ProductVersion & " / " & strUpdateVersion)
                If strLanguage = "CZ" Then prLogging(fnDT() & " - XML soubor - aktualizace ... " & Application.ProductVersion & " / " & strUpdateVersion)
            End If

        Catch ex As Exception
            swException = ex

            'procedure - error - information definition
            prError_Information()
            'procedure - logging - error messge
            prError_Message("modInternet - prXML_Download", swException.Message & swException.StackTrace)

            'error - library - WinSCP
            If InStr(swException.Message, "WinSCP", CompareMethod.Text) <> 0 Then
                blnLibraryExist_NET = False

                'procedure - autoupdate - check connection to internet - autoupdate
                prXML_Download()
            End If
        End Try

    End Sub

End Module
