' Stand-in for WinSCP's .NET assembly (WinSCPnet.dll): only the members BraroNia calls,
' transferring through FluentFTP's FtpClient (FTP / implicit FTPS, passive mode).
Imports FluentFTP

Public Enum Protocol
    Ftp
End Enum

Public Enum FtpMode
    Passive
End Enum

Public Enum FtpSecure
    Implicit
End Enum

Public Enum TransferMode
    Binary
    Ascii
    Automatic
End Enum

Public Class SessionOptions
    Public Property Protocol As Protocol
    Public Property HostName As String
    Public Property PortNumber As Integer
    Public Property UserName As String
    Public Property Password As String
    Public Property FtpMode As FtpMode
    Public Property FtpSecure As FtpSecure
End Class

Public Class TransferOptions
    Public Property TransferMode As TransferMode
End Class

Public Class RemoteFileInfo
    Public Property Name As String
    Public Property IsDirectory As Boolean
End Class

Public Class RemoteDirectoryInfo
    Public ReadOnly Property Files As New List(Of RemoteFileInfo)
End Class

Public Class TransferOperationResult
    Friend exFailure As Exception

    Public Sub Check()
        If exFailure IsNot Nothing Then Throw New Exception(exFailure.Message, exFailure)
    End Sub
End Class

Public Class Session
    Implements IDisposable

    Private ftpClient As FtpClient

    Public Sub Open(ByVal soOptions As SessionOptions)
        ftpClient = New FtpClient(soOptions.HostName, soOptions.UserName, soOptions.Password, soOptions.PortNumber)
        ' Implicit encryption and passive mode are fixed: Protocol, FtpMode and FtpSecure are
        ' never read, whereas WinSCP connects as they say.
        ftpClient.Config.EncryptionMode = FtpEncryptionMode.Implicit
        ftpClient.Config.DataConnectionType = FtpDataConnectionType.PASV
        ftpClient.Connect()
    End Sub

    Public Function ListDirectory(ByVal sPath As String) As RemoteDirectoryInfo
        Dim dlResult As New RemoteDirectoryInfo
        For Each fiItem As FtpListItem In ftpClient.GetListing(sPath)
            dlResult.Files.Add(New RemoteFileInfo With {.Name = fiItem.Name, .IsDirectory = fiItem.Type = FtpObjectType.Directory})
        Next
        Return dlResult
    End Function

    'Automatic - no ASCII file mask here: such files go as binary
    Private Function fnDataType(ByVal toOptions As TransferOptions) As FtpDataType
        If toOptions IsNot Nothing AndAlso toOptions.TransferMode = TransferMode.Ascii Then Return FtpDataType.ASCII
        Return FtpDataType.Binary
    End Function

    Public Function GetFiles(ByVal sRemotePath As String, ByVal sLocalPath As String, Optional ByVal blnRemove As Boolean = False, Optional ByVal toOptions As TransferOptions = Nothing) As TransferOperationResult
        Dim trResult As New TransferOperationResult
        Try
            ftpClient.Config.DownloadDataType = fnDataType(toOptions)
            ' One file per call: the remote path is not taken as a mask and the local path must
            ' name the file, while WinSCP expands wildcards and accepts a target folder.
            If ftpClient.DownloadFile(sLocalPath, sRemotePath) <> FtpStatus.Success Then Throw New Exception("Download failed: " & sRemotePath)
            If blnRemove Then ftpClient.DeleteFile(sRemotePath)
        Catch ex As Exception
            trResult.exFailure = ex
        End Try
        Return trResult
    End Function

    Public Function PutFiles(ByVal sLocalPath As String, ByVal sRemotePath As String, Optional ByVal blnRemove As Boolean = False, Optional ByVal toOptions As TransferOptions = Nothing) As TransferOperationResult
        Dim trResult As New TransferOperationResult
        Try
            ftpClient.Config.UploadDataType = fnDataType(toOptions)
            If ftpClient.UploadFile(sLocalPath, sRemotePath) <> FtpStatus.Success Then Throw New Exception("Upload failed: " & sRemotePath)
            If blnRemove Then IO.File.Delete(sLocalPath)
        Catch ex As Exception
            trResult.exFailure = ex
        End Try
        Return trResult
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If ftpClient IsNot Nothing Then ftpClient.Dispose()
    End Sub
End Class
