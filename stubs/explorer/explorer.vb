' Stand-in for the Windows file browser (explorer.exe), which BraroNia starts with a folder
' (modProcFunc.Calculations.vb, prConfiguration_FolderOpen). It reports the folder and the names of its files,
' appends the report as a line to explorer.log beside itself and prints it.
' Usage: mono explorer.exe FOLDER
Imports System.IO
Imports System.Reflection

Module modExplorer

    Sub Main(ByVal args() As String)
        Dim strFolder As String = String.Join(" ", args)
        Dim strReport As String = Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " folder " & strFolder
        If Directory.Exists(strFolder) Then
            strReport &= ": " & String.Join(", ", Directory.GetFiles(strFolder).Select(Function(f) Path.GetFileName(f)))
        Else
            strReport &= ": no such folder"
        End If
        Console.WriteLine(strReport)
        File.AppendAllText(Path.ChangeExtension(Assembly.GetExecutingAssembly().Location, ".log"), strReport & Environment.NewLine)
    End Sub

End Module
