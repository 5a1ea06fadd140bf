' Drives the program as a user does: the real form, shown, and its own buttons clicked.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' A closed form's window is taken down by the events that follow; they are let through after each
' test, so that no window of one test stands over the next one's.
Public MustInherit Class FormTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Pump(200)
    End Sub
End Class

Friend Module Ui

    ' Creates and shows the main form as My.Application does; showing it runs its Load.
    Function Start() As Form
        Dim form As New Global.MusicTools.MusicTools()
        form.Show()
        Pump(100)
        Return form
    End Function

    Function Find(ByVal form As Form, ByVal name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

    ' Clicks the button with this text, or of this name; like a mouse click, nothing happens when
    ' the button or a panel around it is disabled or hidden.
    Sub Press(ByVal form As Form, ByVal text As String)
        Dim button = Buttons(form).FirstOrDefault(Function(b) b.Text = text)
        If button Is Nothing Then button = CType(Find(form, text), ButtonBase)
        If button.CanSelect Then
            If TypeOf button Is RadioButton Then CType(button, RadioButton).PerformClick() Else CType(button, Button).PerformClick()
        End If
        Pump(10)
    End Sub

    Function Buttons(ByVal parent As Control) As IEnumerable(Of ButtonBase)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) If(TypeOf c Is ButtonBase, {CType(c, ButtonBase)}, Buttons(c)))
    End Function

    ' Adds an item: a key, its beat parts, then 确认.
    Sub Add(ByVal form As Form, ByVal key As String, ByVal ParamArray parts() As String)
        Press(form, key)
        For Each part In parts
            Press(form, part)
        Next
        Press(form, "确认")
    End Sub

    Function Items(ByVal form As Form) As String()
        Return CType(Find(form, "displayinput"), ListBox).Items.Cast(Of Object)().Select(Function(item) item.ToString()).ToArray()
    End Function

    Function Status(ByVal form As Form, Optional ByVal label As String = "dynstatus") As String
        Return CType(Find(form, "StatusStrip1"), StatusStrip).Items(label).Text
    End Function

    Sub Pump(ByVal milliseconds As Integer)
        Dim until = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While Date.Now < until
    End Sub

    ' Runs xdotool and waits for it. Mono writes each X window's name as UTF-8 read as Latin-1, so
    ' a name to search for is written the same way.
    Function Xdotool(ByVal ParamArray args() As String) As String
        Dim info As New ProcessStartInfo("xdotool", String.Join(" ", args.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using tool = Process.Start(info)
            Dim output = tool.StandardOutput.ReadToEnd()
            tool.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    Function WindowNamed(ByVal text As String) As String
        Dim name = System.Text.Encoding.GetEncoding(28591).GetString(System.Text.Encoding.UTF8.GetBytes(text))
        Return Xdotool("search", "--name", "^" & name & "$").Split(CChar(vbLf)).First()
    End Function
End Module
