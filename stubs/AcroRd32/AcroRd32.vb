' Stand-in for Acrobat Reader (AcroRd32.exe), which BraroNia's HELP starts with the manual and its
' open parameters (frmMain.Menu.vb, mnuMenu_Help_Click): /A "zoom=Z&page=P=OpenActions" /n "FILE".
' It reports the file it opens (from its current folder, as BraroNia's), the page and the zoom, and
' whether the file exists, appends the report as a line to AcroRd32.log beside itself and prints it.
Imports System.IO
Imports System.Reflection

Module modAcroRd32

    Sub Main(ByVal args() As String)
        Dim strFile As String = ""
        Dim strPage As String = ""
        Dim strZoom As String = ""
        Dim i As Integer = 0
        Do While i < args.Length
            If args(i) = "/A" AndAlso i + 1 < args.Length Then
                ' open parameters: name=value pairs joined by &, the last one ending in =OpenActions
                i += 1
                For Each strParameter As String In args(i).Split("&"c)
                    Dim arrPair() As String = strParameter.Split("="c)
                    If arrPair(0) = "page" Then strPage = arrPair(1)
                    If arrPair(0) = "zoom" Then strZoom = arrPair(1)
                Next
            ElseIf Not args(i).StartsWith("/") Then
                strFile = Path.GetFullPath(args(i))
            End If
            i += 1
        Loop
        Dim strReport As String = Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " open " & strFile & " page " & strPage & " zoom " & strZoom & If(File.Exists(strFile), " (file exists)", " (no such file)")
        Console.WriteLine(strReport)
        File.AppendAllText(Path.ChangeExtension(Assembly.GetExecutingAssembly().Location, ".log"), strReport & Environment.NewLine)
    End Sub

End Module
