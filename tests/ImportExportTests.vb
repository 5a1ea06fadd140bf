' 导入 and 导出 (J11, J12 of ../shared/JOBS.md) and the import rules.
Public Class ImportExportTests
    Inherits FormTests

    ' Clicks 导入 and answers the file picker, a form of its own, as a user does: the path typed in
    ' the box that has the focus and Open pressed, or Cancel pressed when there is no path.
    Private Sub Import(ByVal form As Form, ByVal file As String)
        Using answer As New Timer() With {.Interval = 500}
            AddHandler answer.Tick, Sub()
                                        answer.Stop()
                                        Dim picker = Application.OpenForms.Cast(Of Form)().Last()
                                        picker.ActiveControl.Text = file
                                        Press(picker, If(file = "", "Cancel", "Open"))
                                    End Sub
            answer.Start()
            Press(form, "导入")
        End Using
    End Sub

    Private Function Song(ByVal name As String, ByVal text As String) As String
        Dim file = Path.Combine(Path.GetTempPath(), name)
        System.IO.File.WriteAllText(file, text)
        Return file
    End Function

    <Fact>
    Public Sub J11_ImportLoadsTheTxtLinesWithTheirTimes()
        Dim file = Song("song.txt", "1 1" & vbCrLf & "5 1/2+1/4" & vbCrLf & "bad line here" & vbCrLf & vbCrLf & "H1 1/16" & vbCrLf)
        ' The picker's page is written in the current folder, here one with a space in its name.
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "Music Tools")).FullName
        Using form = Start()
            Add(form, "7", "1拍")
            Import(form, file)
            Assert.Equal({"1 1 1000", "5 1/2+1/4 750", "H1 1/16 62.5"}, Items(form))
        End Using
    End Sub

    <Fact>
    Public Sub ImportSumsEachLinesPartsAtTheCurrentBeat()
        Dim file = Song("lf.txt", "1 1/8+1/16+0" & vbLf & "2 1+1" & vbLf & "3 1 3" & vbLf & "4" & vbLf)
        Using form = Start()
            Find(form, "defaultPai").Text = "2000"
            Import(form, file)
            Assert.Equal({"1 1/8+1/16+0 375", "2 1+1 4000"}, Items(form))
        End Using
    End Sub

    <Fact>
    Public Sub ImportKeepsTheListWhenCancelledAndLoadsNothingButTxt()
        Dim file = Song("song.csv", "1 1" & vbCrLf)
        Using form = Start()
            Add(form, "7", "1拍")
            Import(form, "")
            Assert.Equal({"7 1 1000"}, Items(form))
            Import(form, file)
            Assert.Equal({"7 1 1000"}, Items(form))
        End Using
    End Sub

    ' 导出 writes beside the running program, so the built MusicTools.exe itself is started, from a
    ' folder with a space in its name (a link to the build), and with an xdg-open that notes the file
    ' it is handed.
    <Fact>
    Public Sub J12_ExportWritesTheItemsToMusicTxtBesideTheProgram()
        Dim folder = Path.Combine(Path.GetTempPath(), "MusicTools build")
        Process.Start("ln", "-sfn """ & AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & """ """ & folder & """").WaitForExit()
        Dim music = Path.Combine(folder, "music.txt")
        Dim opened = Path.Combine(folder, "xdg-open.log")
        File.Delete(music)
        File.Delete(opened)
        File.WriteAllText(Path.Combine(folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > ""$0.log""" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(folder, "xdg-open") & """").WaitForExit()
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(folder, "MusicTools.exe") & """") With {.UseShellExecute = False}
        start.EnvironmentVariables("PATH") = folder & ":" & start.EnvironmentVariables("PATH")
        Using program = Process.Start(start)
            Try
                Dim window = ""
                For wait = 1 To 200
                    window = WindowNamed("MusicTool")
                    If window <> "" Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                ' Widened to reach 导出, again until the program has taken the size.
                For wait = 1 To 50
                    Xdotool("windowsize", window, "1000", "700")
                    Threading.Thread.Sleep(200)
                    If Xdotool("getwindowgeometry", window).Contains("1000x700") Then Exit For
                Next
                Click("导出")
                Threading.Thread.Sleep(500)
                Assert.False(File.Exists(music))
                For Each name In {"5", "1拍", "确认", "H1", "1/2拍", "确认", "导出"}
                    Click(name)
                Next
                For wait = 1 To 50
                    If File.Exists(music) Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                Assert.Equal({"5 1 1000", "H1 1/2 500"}, File.ReadAllLines(music))
                For wait = 1 To 50
                    If File.Exists(opened) Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                Assert.Equal(music, File.ReadAllText(opened).Trim())
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

    Private Sub Click(ByVal name As String)
        Xdotool("mousemove", "--window", WindowNamed(name), "5", "5", "click", "1")
        Threading.Thread.Sleep(300)
    End Sub
End Class
