Partial Module modProcFunc

#Region "Enum Structure"
    Private Enum enumDriveType As UInt16 'Represents the type of drive
        Unknown = 0 'The type of drive is unknown.
        NoRootDirectory = 1 'The drive does not have a root directory.
        RemovableDisk = 2 'The drive is removable. For example, a floppy drive, a thumb drive, or a flash card reader.
        Fixed_LocalDisk = 3 'The drive is fixed. For example, a hard disk drive or a flash drive.
        NetworkDrive = 4 'The drive is a network drive.
        CompactDisk = 5 'The drive is an optical disc device. For example, a CD or DVD-ROM drive.
        RamDisk = 6 'The drive is a RAM disk.
    End Enum

#End Region

    Public Function IsNumber(ByVal Value As String) As Boolean
        Try
            ' Nothing compares equal to an empty string here, so empty text is rejected. The Like
            ' test rejects text that has a separator and also ends with another one.
            Return IsNumeric(Value) And Value <> Nothing And Not Value Like "*" & strNumberDecimalSeparator & "*" & strNumberDecimalSeparator
        Catch ex As Exception
            ' Any exception is reported as not a number instead of being thrown.
            Return False
        End Try
    End Function
    Public Function fnNumberReplaceDecimalSeparator(ByVal sValue As String) As String
        ' Both "." and "," become the display separator. For example, with "," set, "1.5" becomes
        ' "1,5".
        Return sValue.Replace(".", CStr(strNumberDecimalSeparator)).Replace(",", CStr(strNumberDecimalSeparator))
    End Function
    ''' <summary>
    ''' Same mapping, but to the separator the device expects.
    ''' </summary>
    Public Function fnNumberReplaceDecimalSeparatorHardware(ByVal sValue As String) As String
        Return sValue.Replace(".", CStr(strNumberDecimalSeparatorHardware)).Replace(",", CStr(strNumberDecimalSeparatorHardware))
    End Function
End Module
