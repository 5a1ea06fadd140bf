' Stand-in for Windows Script Host's WScript.Shell (COM, not on this machine): the members that
' MusicTools calls. Registry values go through Microsoft.Win32.Registry, which Mono keeps per user.
' There is no HTML Application host here either: Run plays the host's part for the .hta page that
' BrowseForFile writes, showing a file picker and writing the chosen path (or "" when cancelled)
' to the registry value that the page's RegWrite names. Any other command names a file, which is
' handed to the system's opener, xdg-open, as Windows opens a file with the program set for it.
' As on Windows, the file is the command line's first part, up to a space or within quotes.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports Microsoft.Win32

<ProgId("WScript.Shell")>
Public Class WshShell

    Public Function Run(ByVal command As String, Optional ByVal windowStyle As Integer = 1, _
                        Optional ByVal waitOnReturn As Boolean = False) As Integer
        Dim program = If(command.StartsWith(""""), command.Substring(1).Split(""""c)(0), command.Split(" "c)(0))
        Dim local = LocalPath(program)
        If Not File.Exists(local) Then Throw New FileNotFoundException("The system cannot find the file specified.", program)
        If program.EndsWith(".hta", StringComparison.OrdinalIgnoreCase) Then
            Dim target = Regex.Match(File.ReadAllText(local), "RegWrite\('([^']+)'").Groups(1).Value.Replace("\\", "\")
            Dim picked = ""
            Using picker As New OpenFileDialog()
                If picker.ShowDialog() = DialogResult.OK Then picked = picker.FileName
            End Using
            Dim cut = target.LastIndexOf("\")
            Registry.SetValue(target.Substring(0, cut), target.Substring(cut + 1), picked)
            Return 0
        End If
        Using opener = Process.Start("xdg-open", """" & local & """")
            If waitOnReturn Then
                opener.WaitForExit()
                Return opener.ExitCode
            End If
        End Using
        Return 0
    End Function

    Public Function RegRead(ByVal name As String) As Object
        Dim cut = name.LastIndexOf("\")
        Return Registry.GetValue(name.Substring(0, cut), name.Substring(cut + 1), Nothing)
    End Function

    ' Only values under HKEY_CURRENT_USER are deleted.
    Public Sub RegDelete(ByVal name As String)
        Dim cut = name.LastIndexOf("\")
        Using key = Registry.CurrentUser.OpenSubKey(name.Substring(0, cut).Replace("HKEY_CURRENT_USER\", ""), True)
            If key IsNot Nothing Then key.DeleteValue(name.Substring(cut + 1), False)
        End Using
    End Sub
End Class
