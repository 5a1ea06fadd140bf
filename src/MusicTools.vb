''' <summary>
''' Builds a list of notes with durations, from button clicks or a text file, and turns that list
''' into a bracketed sequence of key numbers and start times. A note button stores its label in
''' btnStr, the beat buttons append fractions to selPaiStr and add usrPai times each fraction to
''' TotalTime, and btn_ok writes "note beats total" into displayinput, either appended or, in edit
''' mode, replacing the selected item. AutoRun reads those three-field items back, maps each note to
''' a key number for the checked instrument and accumulates start times from the stored totals.
''' MusicTools_Load must fill pianoArr and bellArr before ini_UI runs, and btn_ok and btn_cancel
''' reset the shared pending-note fields so the next choice starts empty.
''' </summary>
Public Class MusicTools
    ''' <summary>
    ''' Labels for btn1 to btn15 in piano mode, and the table AutoRun searches to turn a piano note
    ''' into its 1-based key number; filled in MusicTools_Load.
    ''' </summary>
    Private pianoArr
    ''' <summary>
    ''' Labels for btn1 to btn15 in bell mode, and the table AutoRun searches when rbtn02 is
    ''' checked.
    ''' </summary>
    Private bellArr
    ''' <summary>
    ''' Note of the pending entry: a button label, or "1" to "8" from a drum button; an empty string
    ''' means no note has been chosen yet.
    ''' </summary>
    Private btnStr
    ''' <summary>
    ''' Beat values chosen for the pending note, joined by "+", for example "1+1/2"; an empty string
    ''' means no beat yet.
    ''' </summary>
    Private selPaiStr
    ''' <summary>
    ''' List item built by btn_ok from btnStr, selPaiStr and TotalTime, cleared again once the item
    ''' is stored.
    ''' </summary>
    Private InsertStr
    ''' <summary>
    ''' Sum of usrPai times each fraction chosen for the pending note; it becomes the third field of
    ''' the item.
    ''' </summary>
    Private TotalTime
    ''' <summary>
    ''' Length of one beat, 1000 at start and then taken from defaultPai; every beat button and the
    ''' import scale their fractions by it.
    ''' </summary>
    Private usrPai
    ''' <summary>
    ''' winMh and winMw are the compact form size set at load; winw1 is the wider width AutoRun sets
    ''' to show the result.
    ''' </summary>
    Private winMh
    Private winMw
    Private winw1
    ''' <summary>
    ''' 0 means btn_ok appends a new item, 1 means it replaces the selected item; btn_edit sets 1,
    ''' and btn_ok, btn_cancel and ini_UI set it back to 0.
    ''' </summary>
    Private editmode
    ''' <summary>
    ''' Result text built by AutoRun and shown in displayoutput.
    ''' </summary>
    Private outputstring

    ' BrowseForFile   : 浏览文件函数
    ' Return          : 文件路径

    Function BrowseForFile()
        ' Picks a file through a temporary HTA page in the current directory: the page opens a
        ' file input, clicks it and stores the chosen path in a registry value, which this
        ' function reads back and then deletes.
        Dim Wsh, Fso, file, objFile
        Wsh         = CreateObject("WScript.Shell")
        Fso         = CreateObject("Scripting.FileSystemObject")
        ' GetTempName gives a random name so the page doesn't clash with an existing file, and the
        ' .hta extension makes Windows run it as an HTML application, whose script may create
        ' ActiveX objects such as WScript.Shell.
        file        = My.Computer.FileSystem.CurrentDirectory & "\" & Fso.GetTempName & ".hta"
        ' The second argument 1 lets createTextfile overwrite a file of the same name.
        objFile     = Fso.createTextfile(file, 1)
        ' The script runs as the page loads: it clicks the input, writes the input's value to
        ' HKCU\Volatile Environment\MsgResp and closes the window, which ends the Run call below.
        objFile.Write("<html><head><title>Browse</title></head><body><input type='file' id='f' />" & _
            "<script type='text/javascript'>var f = document.getElementById('f');f.click();" & _
            "var shell = new ActiveXObject('WScript.Shell');shell.RegWrite" & _
            "('HKEY_CURRENT_USER\\Volatile Environment\\MsgResp', f.value);" & _
            "window.close();</script></body></html>")

        objFile.Close()
        objFile = Nothing
        ' Window style 0 hides the host window, and True waits for the page to close. Without the
        ' wait, the registry value would be read before it is written.
        ' The path is quoted, as a folder name may hold a space.
        Wsh.Run("""" & file & """", 0, True)
        ' The value read here is the path the page wrote; btn_import treats an empty result as no
        ' choice.
        BrowseForFile      = Wsh.RegRead("HKEY_CURRENT_USER\Volatile Environment\MsgResp")
        ' Both the registry value and the temporary page are removed, so nothing from this call is
        ' left for the next one.
        Wsh.RegDelete("HKEY_CURRENT_USER\Volatile Environment\MsgResp")
        Fso.deletefile(file)
        Fso       = Nothing
    End Function
    ''' <summary>
    ''' Puts the form in its starting state: empty list and output, no pending note, a beat of 1000,
    ''' piano checked with Panel4 enabled for note choice, and Panel3 beat choice and btn_ok
    ''' disabled until a note is chosen.
    ''' </summary>
    Sub ini_UI()
        Panel2.Visible = True
        Panel2.Enabled = True
        Panel1.Visible = False
        Panel3.Enabled = False
        Panel4.Enabled = True
        btn_ok.Enabled = False
        Call resetBtnBackColor()
        editmode       = 0
        dynstatus.Text = ""
        onlinestatus.Text = ""
        btnStr         = ""
        selPaiStr      = ""
        InsertStr      = ""
        TotalTime      = 0
        ' If the text changes, defaultPai_TextChanged also runs and sets usrPai from it; the next
        ' line sets usrPai directly in any case.
        defaultPai.Text = 1000
        usrPai         = 1000
        displayinput.Items.Clear()
        displayoutput.Text = ""

        ' If this changes the check, rbtn01_CheckedChanged also fills the labels; the assignments
        ' below still cover the case where piano was already checked.
        rbtn01.Checked = True '默认调为钢琴
        '设置按钮内容
        btn1.Text      = pianoArr(0)
        btn2.Text      = pianoArr(1)
        btn3.Text      = pianoArr(2)
        btn4.Text      = pianoArr(3)
        btn5.Text      = pianoArr(4)
        btn6.Text      = pianoArr(5)
        btn7.Text      = pianoArr(6)
        btn8.Text      = pianoArr(7)
        btn9.Text      = pianoArr(8)
        btn10.Text     = pianoArr(9)
        btn11.Text     = pianoArr(10)
        btn12.Text     = pianoArr(11)
        btn13.Text     = pianoArr(12)
        btn14.Text     = pianoArr(13)
        btn15.Text     = pianoArr(14)
    End Sub
    ''' <summary>
    ''' Removes the yellow marker the note handlers set: btn0 to btn15 go back to Gainsboro and the
    ''' drum buttons btnB1 to btnB8 back to White, so only the next chosen note is highlighted.
    ''' </summary>
    Sub resetBtnBackColor()
        btn0.BackColor = Color.Gainsboro
        btn1.BackColor = Color.Gainsboro
        btn2.BackColor = Color.Gainsboro
        btn3.BackColor = Color.Gainsboro
        btn4.BackColor = Color.Gainsboro
        btn5.BackColor = Color.Gainsboro
        btn6.BackColor = Color.Gainsboro
        btn7.BackColor = Color.Gainsboro
        btn8.BackColor = Color.Gainsboro
        btn9.BackColor = Color.Gainsboro
        btn10.BackColor = Color.Gainsboro
        btn11.BackColor = Color.Gainsboro
        btn12.BackColor = Color.Gainsboro
        btn13.BackColor = Color.Gainsboro
        btn14.BackColor = Color.Gainsboro
        btn15.BackColor = Color.Gainsboro

        btnB1.BackColor = Color.White
        btnB2.BackColor = Color.White
        btnB3.BackColor = Color.White
        btnB4.BackColor = Color.White
        btnB5.BackColor = Color.White
        btnB6.BackColor = Color.White
        btnB7.BackColor = Color.White
        btnB8.BackColor = Color.White
    End Sub
    Private Sub rbtn01_CheckedChanged(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) _
                                      Handles rbtn01.CheckedChanged
        ' CheckedChanged fires both when a button is checked and when it is unchecked, so the If
        ' limits the work to the newly checked one. Only the labels change; items already in
        ' displayinput keep their note text, and AutoRun maps them through whichever array is
        ' checked when it runs.
        If rbtn01.Checked = True Then
            ' Shows the 15-key panel and hides the drum panel Panel5, which rbtn03 shows.
            Panel4.Visible = True
            Panel5.Visible = False
            Panel4.BringToFront()
            '设置按钮内容
            btn1.Text      = pianoArr(0)
            btn2.Text      = pianoArr(1)
            btn3.Text      = pianoArr(2)
            btn4.Text      = pianoArr(3)
            btn5.Text      = pianoArr(4)
            btn6.Text      = pianoArr(5)
            btn7.Text      = pianoArr(6)
            btn8.Text      = pianoArr(7)
            btn9.Text      = pianoArr(8)
            btn10.Text     = pianoArr(9)
            btn11.Text     = pianoArr(10)
            btn12.Text     = pianoArr(11)
            btn13.Text     = pianoArr(12)
            btn14.Text     = pianoArr(13)
            btn15.Text     = pianoArr(14)
        End If
    End Sub

    Private Sub rbtn02_CheckedChanged(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) _
                                      Handles rbtn02.CheckedChanged

        ' Same as the piano handler, but labels btn1 to btn15 from bellArr, which runs from L5 to
        ' H5 instead of L1 to H1.
        If rbtn02.Checked = True Then
            Panel4.Visible = True
            Panel5.Visible = False
            Panel4.BringToFront()
            '设置按钮内容
            btn1.Text      = bellArr(0)
            btn2.Text      = bellArr(1)
            btn3.Text      = bellArr(2)
            btn4.Text      = bellArr(3)
            btn5.Text      = bellArr(4)
            btn6.Text      = bellArr(5)
            btn7.Text      = bellArr(6)
            btn8.Text      = bellArr(7)
            btn9.Text      = bellArr(8)
            btn10.Text     = bellArr(9)
            btn11.Text     = bellArr(10)
            btn12.Text     = bellArr(11)
            btn13.Text     = bellArr(12)
            btn14.Text     = bellArr(13)
            btn15.Text     = bellArr(14)
        End If
    End Sub

    Private Sub defaultPai_TextChanged_1(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) _
                                         Handles defaultPai.TextChanged
        ' Clears any red marking left by defaultPai_LostFocus each time the text changes.
        defaultPai.BackColor = Color.White
        ' An empty value disables Panel2 and asks for a beat length, so no note can be entered
        ' without one.
        If defaultPai.Text = "" Then
            Panel2.Enabled  = False
            dynstatus.Text  = "请设置一拍的时长"
        ElseIf IsNumeric(defaultPai.Text) Then
            ' usrPai affects only durations computed from now on; totals already stored in
            ' displayinput items are not recomputed.
            usrPai          = CDbl(defaultPai.Text)
            Panel2.Enabled  = True
        End If

    End Sub
    Private Sub defaultPai_LostFocus(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
                                     Handles defaultPai.LostFocus
        ' Stores the text itself, not a Double; later products such as usrPai * 0.5 convert it, so
        ' it must stay numeric.
        If IsNumeric(defaultPai.Text) Then
            usrPai          = defaultPai.Text
        Else
            dynstatus.Text  = "设置的格式不正确"
            defaultPai.BackColor = Color.Red
        End If
    End Sub
    Private Sub btn1_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
                           Handles btn1.Click
        ' Starts a pending note: Panel4 is locked so only one note is picked, the beat choices in
        ' Panel3 open, the button turns yellow and btnStr keeps its current label, which depends
        ' on the checked instrument. btn2 to btn15 do the same for their own button.
        Panel4.Enabled      = False
        Panel3.Enabled      = True
        btn1.BackColor      = Color.Yellow
        btnStr              = btn1.Text
    End Sub
    '1拍
    Private Sub Type01_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                             Handles Type01.Click
        ' The first beat starts selPaiStr and TotalTime afresh; later clicks append "+1" and add
        ' another beat, so one note can join several values. Example: with usrPai 1000, clicking 1
        ' then 1/2 gives "1+1/2" and 1500.
        If selPaiStr = "" Then
            selPaiStr       = "1"
            TotalTime       = usrPai * 1  'type01是1拍，现在可以是自定义的时长
        Else
            selPaiStr       = selPaiStr & "+1"
            TotalTime       = TotalTime + usrPai * 1 'type01是1拍，现在可以是自定义的时长
        End If
        ' btn_ok becomes usable only once at least one beat has been chosen.
        btn_ok.Enabled      = True
        onlinestatus.Text   = selPaiStr
    End Sub
    '1/2
    Private Sub Type02_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                             Handles Type02.Click
        ' Adds half a beat; with usrPai 1000 that is 500.
        If selPaiStr = "" Then
            selPaiStr       = "1/2"
            TotalTime       = usrPai * 0.5  'type02是1/2拍
        Else
            selPaiStr       = selPaiStr & "+1/2"
            TotalTime       = TotalTime + usrPai * 0.5 'type02是1/2拍，现在可以是自定义的时长
        End If
        btn_ok.Enabled      = True
        onlinestatus.Text   = selPaiStr
    End Sub
    '1/4
    Private Sub Type03_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                             Handles Type03.Click
        ' Adds a quarter beat; with usrPai 1000 that is 250.
        If selPaiStr = "" Then
            selPaiStr       = "1/4"
            TotalTime       = usrPai * 0.25  'type03是1/4拍
        Else
            selPaiStr       = selPaiStr & "+1/4"
            TotalTime       = TotalTime + usrPai * 0.25 'type03是1/4拍，现在可以是自定义的时长
        End If
        btn_ok.Enabled      = True
        onlinestatus.Text   = selPaiStr
    End Sub
    '1/8
    Private Sub Type04_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                             Handles Type04.Click

        ' Adds an eighth of a beat; with usrPai 1000 that is 125.
        If selPaiStr = "" Then
            selPaiStr       = "1/8"
            TotalTime       = usrPai * 0.125  'type04是1/8拍
        Else
            selPaiStr       = selPaiStr & "+1/8"
            TotalTime       = TotalTime + usrPai * 0.125 'type04是1/8拍，现在可以是自定义的时长
        End If
        btn_ok.Enabled      = True
        onlinestatus.Text   = selPaiStr
    End Sub
    '1/16
    Private Sub Type05_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                             Handles Type05.Click

        ' Adds a sixteenth of a beat; with usrPai 1000 that is 62.5, so the total and the item's
        ' third field can hold a fraction.
        If selPaiStr = "" Then
            selPaiStr       = "1/16"
            TotalTime       = usrPai * 0.0625  'type05是1/16拍
        Else
            selPaiStr       = selPaiStr & "+1/16"
            TotalTime       = TotalTime + usrPai * 0.0625 'type05是1/16拍，现在可以是自定义的时长
        End If
        btn_ok.Enabled      = True
        onlinestatus.Text   = selPaiStr
    End Sub
    Private Sub btn_ok_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                             Handles btn_ok.Click
        ' Both a note and at least one beat are needed; otherwise the click does nothing. The item
        ' is note, beats and total separated by single spaces, for example "L1 1+1/2 1500", and
        ' AutoRun relies on exactly three such fields.
        If btnStr <> "" And selPaiStr <> "" Then
            'InsertStr为插入列表的最终字符串
            InsertStr   = btnStr & " " & selPaiStr & " " & TotalTime
            '如果是新添加则为 0,如果是编辑则为 1
            If editmode = 0 Then
                displayinput.Items.Add(InsertStr)
                displayinput.SelectedIndex = displayinput.Items.Count - 1 '插入过新选项时，索引指向最近插入的项目
            End If
            ' btn_edit entered edit mode with the list disabled, so SelectedIndex still points at
            ' the item being edited.
            If editmode = 1 Then
                ' The index is taken before RemoveAt, because removing the item changes
                ' SelectedIndex.
                Dim index = displayinput.SelectedIndex
                displayinput.Items.RemoveAt(index)
                displayinput.Items.Insert(index, InsertStr) '除了在最后添加，还可以添加到指定行，倒数第二行是count-2
                editmode = 0    '编辑模式关闭，如果下次是新加则改为0
                displayinput.Enabled = True
            End If
            '添加所选按键说明（按下几，选择的拍子说明之类）到列表框
            btnStr     = ""
            selPaiStr  = ""
            InsertStr  = ""
            TotalTime  = 0
            onlinestatus.Text = ""  '清空状态栏
            btn_ok.Enabled  = False '确认按钮设置灰色
            Panel3.Enabled  = False 'Panel3是设置拍的类型
            ' Re-enables the note panel of the checked instrument so another note can be picked.
            If rbtn01.Checked Then
                Panel4.Enabled    = True
            End If
            If rbtn02.Checked Then
                Panel4.Enabled    = True
            End If
            If rbtn03.Checked Then
                Panel5.Enabled    = True
            End If
            Call resetBtnBackColor()
        End If
    End Sub
    Private Sub btn2_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
                           Handles btn2.Click
        Panel4.Enabled  = False
        Panel3.Enabled  = True
        btn2.BackColor  = Color.Yellow
        btnStr          = btn2.Text
    End Sub
    Private Sub btn3_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
                           Handles btn3.Click
        Panel4.Enabled  = False
        Panel3.Enabled  = True
        btn3.BackColor  = Color.Yellow
        btnStr          = btn3.Text
    End Sub
    Private Sub btn4_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
                           Handles btn4.Click
        Panel4.Enabled  = False
        Panel3.Enabled  = True
        btn4.BackColor  = Color.Yellow
        btnStr          = btn4.Text
    End Sub
    Private Sub btn5_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btn5.Click
        Panel4.Enabled  = False
        Panel3.Enabled  = True
        btn5.BackColor  = Color.Yellow
        btnStr          = btn5.Text
    End Sub
    Private Sub btn6_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
                           Handles btn6.Click
        Panel4.Enabled  = False
        Panel3.Enabled  = True
        btn6.BackColor  = Color.Yellow
        btnStr          = btn6.Text
    End Sub

    Private Sub btn7_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
                           Handles btn7.Click
        Panel4.Enabled  = False
        Panel3.Enabled  = True
        btn7.BackColor  = Color.Yellow
        btnStr          = btn7.Text
    End Sub
    Private Sub btn8_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
                           Handles btn8.Click
        Panel4.Enabled  = False
        Panel3.Enabled  = True
        btn8.BackColor  = Color.Yellow
        btnStr          = btn8.Text
    End Sub
    Private Sub btn9_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
                           Handles btn9.Click
        Panel4.Enabled  = False
        Panel3.Enabled  = True
        btn9.BackColor  = Color.Yellow
        btnStr          = btn9.Text
    End Sub
    Private Sub btn10_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btn10.Click
        Panel4.Enabled  = False
        Panel3.Enabled  = True
        btn10.BackColor = Color.Yellow
        btnStr          = btn10.Text
    End Sub
    Private Sub btn11_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btn11.Click
        Panel4.Enabled  = False
        Panel3.Enabled  = True
        btn11.BackColor = Color.Yellow
        btnStr          = btn11.Text
    End Sub
    Private Sub btn12_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btn12.Click
        Panel4.Enabled  = False
        Panel3.Enabled  = True
        btn12.BackColor = Color.Yellow
        btnStr          = btn12.Text
    End Sub
    Private Sub btn13_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btn13.Click
        Panel4.Enabled  = False
        Panel3.Enabled  = True
        btn13.BackColor = Color.Yellow
        btnStr          = btn13.Text
    End Sub
    Private Sub btn14_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btn14.Click
        Panel4.Enabled  = False
        Panel3.Enabled  = True
        btn14.BackColor = Color.Yellow
        btnStr          = btn14.Text
    End Sub
    Private Sub btn15_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btn15.Click
        Panel4.Enabled  = False
        Panel3.Enabled  = True
        btn15.BackColor = Color.Yellow
        btnStr          = btn15.Text
    End Sub
    Private Sub ClearAll_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles ClearAll.Click
        ' Removes every item; an empty list is left as it is.
        If displayinput.Items.Count <> 0 Then
            displayinput.Items.Clear()  '清空def中的全部项目

        End If
    End Sub
    '删除所选行
    '2,注意已选择状态的位置是索引位置，而不是数字
    Private Sub DelSel_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                             Handles Delsel.Click
        Delsel.BackColor = Color.Yellow
        ' Deleting needs a selected item; with none, SelectedIndex is -1 and nothing is removed.
        If Not (displayinput.Items.Count = 0) And Not (displayinput.SelectedIndex = -1) Then
            displayinput.Items.RemoveAt(displayinput.SelectedIndex) '直接将所选项目移除，所选项自动递补
        End If

        Delsel.BackColor = Color.Gainsboro
    End Sub
    'defaultpai下方的列表的表头是列表项
    Private Sub DisplayInput_SelectedIndexChanged(ByVal sender As System.Object, _
                                                  ByVal e As System.EventArgs) _
                                                  Handles displayinput.SelectedIndexChanged
    End Sub

    Private Sub btn_edit_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles btn_edit.Click
        '1,定位要编辑的项
        '2,按下编辑,列表项被拆分，弹出编辑区，手动修改
        '3,点击确认修改列表内容并添加，编辑区收起
        btn_edit.BackColor = Color.Yellow
        ' Edit mode needs a selected item. It opens note choice again and disables the list, so
        ' the selection that btn_ok will replace can't move until btn_ok or btn_cancel enables the
        ' list.
        If Not (displayinput.Items.Count = 0) And Not (displayinput.SelectedIndex = -1) Then
            editmode = 1
            Panel4.Enabled = True
            Panel3.Enabled = False
            displayinput.Enabled = False
        End If
        btn_edit.BackColor = Color.Gainsboro

    End Sub

    Private Sub MusicTools_Load(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles MyBase.Load

        'Panel1处于屏幕外,以下= 大小 + 屏幕外大小
        winMw           = 502
        winMh           = 472
        winw1           = 798
        Me.Width        = winMw
        Me.Height       = winMh
        ' Each array has 16 slots, 0 to 15, but only 0 to 14 are filled and read, one per button
        ' btn1 to btn15.
        pianoArr        = New Object(0 To 15) {}
        '钢琴类型
        bellArr         = New Object(0 To 15) {}
        '编钟
        'Panel4是钢琴/编钟按钮面板
        Panel4.BringToFront()
        '索引:下标
        pianoArr(0)     = "L1"
        pianoArr(1)     = "L2"
        pianoArr(2)     = "L3"
        pianoArr(3)     = "L4"
        pianoArr(4)     = "L5"
        pianoArr(5)     = "L6"
        pianoArr(6)     = "L7"
        pianoArr(7)     = "1"
        pianoArr(8)     = "2"
        pianoArr(9)     = "3"
        pianoArr(10)    = "4"
        pianoArr(11)    = "5"
        pianoArr(12)    = "6"
        pianoArr(13)    = "7"
        pianoArr(14)    = "H1"


        ' The bell set runs from L5 to H5, so a label shared with the piano sits at a different
        ' index and gives a different key number.
        bellArr(0)      = "L5"
        bellArr(1)      = "L6"
        bellArr(2)      = "L7"
        bellArr(3)      = "1"
        bellArr(4)      = "2"
        bellArr(5)      = "3"
        bellArr(6)      = "4"
        bellArr(7)      = "5"
        bellArr(8)      = "6"
        bellArr(9)      = "7"
        bellArr(10)     = "H1"
        bellArr(11)     = "H2"
        bellArr(12)     = "H3"
        bellArr(13)     = "H4"
        bellArr(14)     = "H5"
        ' ini_UI reads pianoArr, so it must run after the arrays are filled.
        Call ini_UI()
    End Sub
    Private Sub btn_cancel_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles btn_cancel.Click
        ' Drops the pending note without adding it and opens note choice again.
        btnStr          = ""
        selPaiStr       = ""
        InsertStr       = ""
        TotalTime       = 0
        onlinestatus.Text = ""
        btn_ok.Enabled  = False '确认按钮设置灰色
        Panel3.Enabled  = False 'Panel3是设置拍的类型
        Panel4.Enabled  = True
        If rbtn03.Checked Then
            Panel5.Enabled    = True
        End If
        ' Cancel also ends an edit begun by btn_edit, so the next note is added again.
        editmode        = 0
        displayinput.Enabled = True
        Call resetBtnBackColor()
    End Sub
    '运行 （生成的编码既：已选阵列编号 + 长度用拍拆分） 编码1
    Private Sub AutoRun_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                              Handles AutoRun.Click

        ' Turns the list into "{key,start}" pairs joined by commas and wraps them in braces after
        ' a "15#" or "8#" prefix.
        Call resetBtnBackColor()
        ' An empty list only sets a failure message; the output and form width stay unchanged.
        If displayinput.Items.Count = 0 Then
            dynstatus.Text = "列表无数据，运行失败！"
        Else
            '判断钢琴还是编钟所选
            'outputstring定义为无类型，下方if的第一个为空不添加,
            '从第2个开始需添加","分隔听音乐片段
            outputstring = ""
            Dim y, z, prevFields, displayname, paistr, paiarr, i, j, keyNumber

            z               = 0          '定义长度值0，用于叠加经过每个新音符的运行长度
            '取索引0的内容，检查并输出休止符
            displayname     = displayinput.GetItemText(displayinput.Items(0))
            If displayname <> "" Then
                ' Items are split on single spaces; an item with any other number of fields gets
                ' no entry.
                paiarr      = Split(displayname, " ")   '拆成3元素一组的
                ' UBound - LBound + 1 is the element count of the split array.
                i           = UBound(paiarr) - LBound(paiarr) + 1
                If i = 3 Then
                    '钢琴、编钟按键表查编号，架子鼓直接用鼓号
                    If (rbtn01.Checked) Then
                        For j = 0 To 14
                            ' The emitted number is the 1-based position of the note in the
                            ' active array. For example, "1" on the piano is pianoArr(7) and
                            ' gives 8, while "1" on the bell is bellArr(3) and gives 4.
                            If paiarr(0) = pianoArr(j) Then '得到休止符index
                                keyNumber   = j + 1
                                Exit For
                            End If
                        Next j
                    ElseIf (rbtn02.Checked) Then
                        For j = 0 To 14
                            If paiarr(0) = bellArr(j) Then
                                keyNumber = j + 1
                                Exit For
                            End If
                        Next j
                    Else
                        ' For drums the note text is already the number, "1" to "8", stored by
                        ' btnB1 to btnB8.
                        keyNumber = paiarr(0)
                    End If
                    ' The first item always starts at 500, and z begins there so that later
                    ' start times build on it. A first item "0" is a rest, as in the loop below:
                    ' it gets no entry.
                    paistr          = "{" & keyNumber & "," & "500" & "}"    '先是休止符的代码
                    If paiarr(0) <> "0" Then
                        If outputstring = "" Then
                            outputstring    = outputstring & paistr
                        Else
                            outputstring    = outputstring & "," & paistr
                        End If
                    End If
                    ' From here on z holds the start time of the most recent item, and the loop
                    ' below keeps that rule.
                    z               = 500
                End If
            End If
            '循环处理新内容，先+前面的长度+休止符
            For y = 1 To displayinput.Items.Count - 1
                displayname         = displayinput.GetItemText(displayinput.Items(y))
                If displayname <> "" Then
                    paiarr          = Split(displayname, " ")   '拆成3元素一组的
                    i               = UBound(paiarr) - LBound(paiarr) + 1
                    If i = 3 Then
                        If (rbtn01.Checked) Then
                            For j = 0 To 14
                                If paiarr(0) = pianoArr(j) Then
                                    keyNumber = j + 1
                                    Exit For
                                End If
                            Next j
                        End If
                        If (rbtn02.Checked) Then
                            For j = 0 To 14
                                If paiarr(0) = bellArr(j) Then
                                    keyNumber = j + 1
                                    Exit For
                                End If
                            Next j
                        End If
                        If (rbtn03.Checked) Then
                            keyNumber = paiarr(0)
                        End If
                        '前一项的，拆成3元素一组的
                        prevFields      = Split(displayinput.GetItemText(displayinput.Items(y - 1)), " ")
                        ' A "0" note is a rest: it gets no entry, but z still advances below, and
                        ' the rest's own length is added when the next item is processed, so later
                        ' notes start after it.
                        If paiarr(0) <> "0" Then
                            ' prevFields(2) is the previous item's total time as text. Adding it to
                            ' the numeric z converts it, so the third field of every item must
                            ' be a number.
                            paistr          = "{" & keyNumber & "," & (prevFields(2) + z) & "}"
                            If outputstring = "" Then
                                outputstring = outputstring & paistr
                            Else
                                outputstring = outputstring & "," & paistr
                            End If
                        End If

                        'keyNumber是本拍
                        z               = z + prevFields(2)
                    End If
                End If
            Next y

            ' The prefix is 8# for drums and 15# otherwise; the three piano items in the example
            ' above give "15#{{1,500},{2,1500},{3,2000}}".
            If rbtn03.Checked = True Then
                outputstring = "8#{" & outputstring & "}"
            Else
                outputstring = "15#{" & outputstring & "}"
            End If
            displayoutput.Text  = outputstring
            dynstatus.Text      = "运行成功！"
            ' Widening the form to winw1 brings Panel1, which shows the result, into view.
            Me.Width            = winw1
            Panel1.Visible      = True
        End If

    End Sub

    Private Sub DisplayOutput_TextChanged(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) _
                                          Handles displayoutput.TextChanged

    End Sub

    Private Sub DisplayOutput_MouseHover(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) _
                                         Handles displayoutput.MouseHover
        ' Tells the user that a double-click copies the result; leaving the box clears the hint.
        dynstatus.Text      = "双击可复制内容"
    End Sub

    Private Sub DisplayOutput_LostFocus(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles displayoutput.LostFocus
        dynstatus.Text      = ""
    End Sub

    Private Sub DisplayOutput_DoubleClick(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) _
                                          Handles displayoutput.DoubleClick
        ' Copies the whole result text to the clipboard.
        Clipboard.SetText(displayoutput.Text)
    End Sub

    Private Sub btn0_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
                           Handles btn0.Click
        ' Works like btn1_Click, but btn0's label isn't taken from pianoArr or bellArr, so
        ' switching instrument doesn't change it.
        Panel4.Enabled = False
        Panel3.Enabled = True
        btn0.BackColor = Color.Yellow
        btnStr = btn0.Text
    End Sub
    '0时长
    Private Sub type07_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
                           Handles type07.Click
        ' Adds a zero-length value: the beats string records "0" but TotalTime stays the same.
        If selPaiStr = "" Then
            selPaiStr = "0"
            TotalTime = usrPai * 0  'type07是0拍
        Else
            selPaiStr = selPaiStr & "+0"
            TotalTime = TotalTime + usrPai * 0 '加0拍
        End If
        btn_ok.Enabled = True
        onlinestatus.Text = selPaiStr
    End Sub
    '导入
    Private Sub btn_import_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles btn_import.Click
        Dim txtStr, fileText, paiarr, lineCount, lines, FSO, x, i, t, clen, beatParts, file, len
        ' linetime starts at 0 so the first line's sum begins from zero.
        Dim linetime As Object = 0
        file = BrowseForFile()
        ' An empty path means nothing was chosen, and the list is left as it is.
        If file <> "" Then
            ' The list is cleared only when a .txt file is picked.
            If Strings.Right(file, 4) = ".txt" Then
                displayinput.Items.Clear()
                FSO = CreateObject("scripting.filesystemobject")
                ' Mode 1 opens the file for reading, and readall takes its whole text at once.
                txtStr = FSO.opentextfile(file, 1)
                fileText = txtStr.readall
                txtStr.close()
                txtStr = Nothing
                FSO = Nothing
                '文本内容放在1维数组，先去处理0下标的值
                lines = Split(fileText, vbLf)
                '第一个Crlf要作为下标0，所以ubound+1才是正确的
                lineCount = UBound(lines) - LBound(lines) + 1

                For x = 0 To lineCount - 1
                    If lines(x) <> "" Then
                        ' Lines are split on LF and any CR is removed, so files with either line
                        ' ending give the same items.
                        lines(x) = Replace(lines(x), vbCr, "")
                        paiarr = Split(lines(x), " ")
                        clen = UBound(paiarr) - LBound(paiarr) + 1
                        ' Only lines with exactly two space-separated fields, note and beats such
                        ' as "L1 1+1/4", are added; any other line is skipped.
                        If clen = 2 Then
                            '分割+号及对应的塞到beatParts
                            beatParts = Split(paiarr(1), "+")
                            len = UBound(beatParts) - LBound(beatParts) + 1
                            For i = 0 To len - 1
                                '如果是1拍
                                Select Case beatParts(i)
                                    Case "1"
                                        t = 1
                                    Case "1/2"
                                        t = 1 / 2
                                    Case "1/4"
                                        t = 1 / 4
                                    Case "1/8"
                                        t = 1 / 8
                                    Case "1/16"
                                        t = 1 / 16
                                    Case "0"
                                        t = 0
                                    Case Else
                                        '没有相应节拍符号的情况
                                        t = 0
                                End Select
                                ' The total uses the current usrPai. Example: usrPai 1000 and "L1
                                ' 1+1/4" give 1000 + 250, so the item "L1 1+1/4 1250".
                                linetime = usrPai * t + linetime
                            Next i
                            ' The added item has the same three-field form that btn_ok builds and
                            ' AutoRun reads.
                            displayinput.Items.Add(lines(x) & " " & linetime) '写入列表
                            linetime = 0 '计数器归0
                        End If
                    End If
                Next x

            End If
        End If
    End Sub
    '导出到music.txt
    Private Sub btn_export_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles btn_export.Click
        If displayinput.Items.Count <> 0 Then
            Dim p, FSO, idx, txtStr, sh
            ' The file goes next to the executable: the executable path is upper-cased and its
            ' file name replaced, so p is upper case except for "music.txt".
            p = Replace(UCase(Application.ExecutablePath), "MUSICTOOLS.EXE", "music.txt")
            FSO = CreateObject("scripting.filesystemobject")
            ' Mode 1 overwrites any music.txt written before.
            txtStr = FSO.createtextfile(p, 1)
            For idx = 0 To displayinput.Items.Count - 1
                ' Each item is written as shown in the list, with its three fields, one item per
                ' line.
                txtStr.writeline(displayinput.GetItemText(displayinput.Items(idx)))
            Next
            txtStr.close()
            txtStr = Nothing
            FSO = Nothing
            dynstatus.Text =  "输出文件到：" & p
            sh = CreateObject("wscript.shell")
            ' Opens the written file with the program Windows associates with it.
            ' The path is quoted, as the program's folder name may hold a space.
            sh.run("""" & p & """")
            sh = Nothing
        End If
    End Sub
    Private Sub btnB1_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btnB1.Click

        ' Drum buttons work like the note buttons but lock Panel5 and store a fixed number from
        ' "1" to "8" rather than a label; AutoRun uses that number directly as the key. btnB2 to
        ' btnB8 do the same with their own number.
        Panel5.Enabled  = False
        Panel3.Enabled  = True
        btnB1.BackColor = Color.Yellow
        btnStr          = "1"
    End Sub
    Private Sub btnB2_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btnB2.Click
        Panel5.Enabled  = False
        Panel3.Enabled  = True
        btnB2.BackColor = Color.Yellow
        btnStr          = "2"
    End Sub
    Private Sub btnB3_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btnB3.Click
        Panel5.Enabled  = False
        Panel3.Enabled  = True
        btnB3.BackColor = Color.Yellow
        btnStr          = "3"
    End Sub
    Private Sub btnB4_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btnB4.Click
        Panel5.Enabled  = False
        Panel3.Enabled  = True
        btnB4.BackColor = Color.Yellow
        btnStr          = "4"
    End Sub
    Private Sub btnB5_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btnB5.Click
        Panel5.Enabled  = False
        Panel3.Enabled  = True
        btnB5.BackColor = Color.Yellow
        btnStr          = "5"
    End Sub
    Private Sub btnB6_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btnB6.Click
        Panel5.Enabled  = False
        Panel3.Enabled  = True
        btnB6.BackColor = Color.Yellow
        btnStr          = "6"
    End Sub
    Private Sub btnB7_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btnB7.Click
        Panel5.Enabled  = False
        Panel3.Enabled  = True
        btnB7.BackColor = Color.Yellow
        btnStr          = "7"
    End Sub
    Private Sub btnB8_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btnB8.Click
        Panel5.Enabled  = False
        Panel3.Enabled  = True
        btnB8.BackColor = Color.Yellow
        btnStr          = "8"
    End Sub

    Private Sub rbtn03_CheckedChanged(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) _
                                      Handles rbtn03.CheckedChanged
        ' Brings the drum panel to the front; unlike the other two instrument handlers it neither
        ' hides Panel4 nor changes any labels.
        If rbtn03.Checked = True Then
            Panel5.Visible =  True
            Panel5.BringToFront()
        End If
    End Sub

    Private Sub displayinput_SelectedIndexChanged_1(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) _
                                                    Handles displayinput.SelectedIndexChanged

    End Sub

End Class
