' Formats second counts as duration text, appends lines to a per-day log file, and switches the
' interface language. The module-level strLanguage, set by prLanguage, picks Czech or English
' wording in fnSecToTime, so a language change alters later duration text. Logging failures go to
' the error routines rather than being thrown to the caller.
Imports System
Imports System.IO
Imports System.Net.Sockets
Imports System.Drawing.Color
Imports System.Security.Cryptography
Imports WinSCP

Partial Module modProcFunc

    ''' <summary>
    ''' Splits the seconds into days, hours, minutes and seconds by successive integer division and
    ''' Mod, so 90061 gives 1 day, 1 hour, 1 minute and 1 second.
    ''' </summary>
    Function fnSecToTime(ByVal iNumber As Integer) As String
        Dim iHours As Long
        Dim iMinutes As Long
        Dim iSeconds As Long
        Dim iDays As Long
        Dim strTime As String

        Dim sekundy = CType(iNumber, Long)

        iDays = sekundy \ (24 * 3600)
        sekundy = sekundy Mod (24 * 3600)

        iHours = sekundy \ 3600
        sekundy = sekundy Mod 3600

        iMinutes = sekundy \ 60
        sekundy = sekundy Mod 60

        iSeconds = sekundy

        strTime = ""
        If iDays = 0 Then
        
        Else
            ' An exact number of days prints only the count and word; otherwise the padded time
            ' follows, as in "1 day   01 : 01 : 01". Only day counts 1 to 14 are given a label.
            If iHours = 0 And iMinutes = 0 And iSeconds = 0 Then
                ' Every language other than CZ, including DE and ES, gets the English words.
                If strLanguage <> "CZ" Then
                    Select Case iDays
                        Case 1
                            strTime = CStr(iDays) + " day"
                        Case 2 To 14
                            strTime = CStr(iDays) + " days"
                    End Select
                End If
                If strLanguage = "CZ" Then
                    Select Case iDays
                        Case 1
                            strTime = CStr(iDays) + " den"
                        ' Czech uses dny for 2 to 4 days and dni from 5 days on.
                        Case 2 To 4
                            strTime = CStr(iDays) + " dny"
                        Case 5 To 14
                            strTime = CStr(iDays) + " dni"
                    End Select
                End If
            Else
                If strLanguage <> "CZ" Then
                    Select Case iDays
                        Case 1
                            strTime = CStr(iDays) + " day   " + Right("00" + CStr(iHours), 2) + " : " + Right("00" + CStr(iMinutes), 2) + " : " + Right("00" + CStr(iSeconds), 2)
                        Case 2 To 14
                            strTime = CStr(iDays) + " days   " + Right("00" + CStr(iHours), 2) + " : " + Right("00" + CStr(iMinutes), 2) + " : " + Right("00" + CStr(iSeconds), 2)
                    End Select
                End If
                If strLanguage = "CZ" Then
                    Select Case iDays
                        Case 1
                            strTime = CStr(iDays) + " den   " + Right("00" + CStr(iHours), 2) + " : " + Right("00" + CStr(iMinutes), 2) + " : " + Right("00" + CStr(iSeconds), 2)
                        Case 2 To 4
                            strTime = CStr(iDays) + " dny   " + Right("00" + CStr(iHours), 2) + " : " + Right("00" + CStr(iMinutes), 2) + " : " + Right("00" + CStr(iSeconds), 2)
                        Case 5 To 14
                            strTime = CStr(iDays) + " dni   " + Right("00" + CStr(iHours), 2) + " : " + Right("00" + CStr(iMinutes), 2) + " : " + Right("00" + CStr(iSeconds), 2)
                    End Select
                End If
            End If
        End If
        ' Under one day the result is a plain hh:mm:ss, so 3725 seconds gives 01:02:05. Taking
        ' Right of a "00"-prefixed string pads each part to two digits.
        If iDays = 0 Then
            strTime = Right("00" + CStr(iHours), 2) + ":" + Right("00" + CStr(iMinutes), 2) + ":" + Right("00" + CStr(iSeconds), 2)
        End If

        Return strTime
    End Function

    Sub prLogging(ByVal strLogRecord As String)
        Dim strDirectory As String
        Dim objLogStream As StreamWriter

        Try
            If Not System.IO.Directory.Exists(cnstApplicationPath + "\Log") Then System.IO.Directory.CreateDirectory(cnstApplicationPath + "\Log")

            strDirectory = cnstApplicationPath + "\Log"
            ' The True argument opens the file for appending, and the date in the name starts a
            ' new file each day.
            objLogStream = New StreamWriter(strDirectory + "\BraroNia_log_" + Format(Date.Today, "yyyyMMdd") + ".txt", True)
            With objLogStream
                .WriteLine(strLogRecord)
                .Close()
            End With
            strLogRecord = Nothing
            objLogStream = Nothing
        Catch any As Exception
            ' Errors here, such as an unwritable folder, are reported through the error routines
            ' instead of reaching the caller.
            Call prError_Information()
            Call prError_Message("modProcFunc - prLogging", any.Message + any.StackTrace)
        End Try
    End Sub

    Sub prLanguage(ByVal sLang As String)
        Select Case sLang
            Case "EN" : strLanguage = "EN" : My.Application.ChangeUICulture("en-US")
            Case "CZ" : strLanguage = "CZ" : My.Application.ChangeUICulture("cs-CZ")
            Case "DE" : strLanguage = "DE" : My.Application.ChangeUICulture("de-DE")
            Case "ES" : strLanguage = "ES" : My.Application.ChangeUICulture("es-ES")
            ' Any unknown code falls back to English.
            Case Else : strLanguage = "EN" : My.Application.ChangeUICulture("en-US")
        End Select
        ' The status bar and the text and tooltip refresh run only after strLanguage and the UI
        ' culture have been set.
        frmMain.sbarStatusInfo_Language.Text = strLanguage
        Call prLanguageChange()
        Call prToolTip_Change()
    End Sub

End Module
