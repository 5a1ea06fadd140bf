' One test a job of ../shared/JOBS.md, through the real form.
Public Class JobTests
    Inherits FormTests

    <Fact>
    Public Sub J01_StartShowsThePianoAndAnEmptyList()
        Using form = Start()
            ' Each job test begins from a freshly shown form built by Start, so the values
            ' asserted here are the form's state straight after its Load has run.
            Assert.Equal("MusicTool", form.Text)
            Assert.True(CType(Find(form, "rbtn01"), RadioButton).Checked)
            ' Key btn1 to btn15 run from the low octave up to H1, and btn0, the rest key, is
            ' checked on its own after them.
            Assert.Equal({"L1", "L2", "L3", "L4", "L5", "L6", "L7", "1", "2", "3", "4", "5", "6", "7", "H1", "0"},
                         Enumerable.Range(1, 15).Select(Function(n) Find(form, "btn" & n).Text).Concat({Find(form, "btn0").Text}))
            Assert.Equal("1000", Find(form, "defaultPai").Text)
            ' The beat-part button is disabled before a key is picked, and 确认 is disabled until a
            ' beat part is picked.
            Assert.False(Find(form, "Type01").CanSelect)
            Assert.False(Find(form, "btn_ok").Enabled)
            Assert.Empty(Items(form))
            Assert.False(Find(form, "Panel1").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub J02_EachInstrumentShowsItsKeys()
        Using form = Start()
            ' The bell set moves the range up: its first key is L5 and its fifteenth is H5,
            ' against L1 and H1 on the piano.
            Press(form, "编钟")
            Assert.Equal("L5", Find(form, "btn1").Text)
            Assert.Equal("H5", Find(form, "btn15").Text)
            Press(form, "架子鼓")
            Assert.True(Find(form, "Panel5").Visible)
            Assert.True(Find(form, "btnB8").CanSelect)
            Press(form, "钢琴/猫咪")
            Assert.False(Find(form, "Panel5").Visible)
            Assert.Equal("L1", Find(form, "btn1").Text)
            Assert.Equal("H1", Find(form, "btn15").Text)
        End Using
    End Sub

    <Fact>
    Public Sub J03_TheBeatLengthTimesItemsAndABadOneIsRefused()
        Using form = Start()
            Dim beat = CType(Find(form, "defaultPai"), TextBox)
            beat.Text = "500"
            Add(form, "5", "1拍")
            ' The focus is moved away from the beat box after the bad text so that its check runs;
            ' Pump lets that check's events through before the colour and status are read.
            beat.Focus()
            beat.Text = "abc"
            Find(form, "displayinput").Focus()
            Pump(50)
            Assert.Equal(Drawing.Color.Red, beat.BackColor)
            Assert.Equal("设置的格式不正确", Status(form))
            ' The item added after the refused text is timed at 500, the last accepted beat
            ' length.
            Add(form, "1", "1拍")
            Assert.Equal({"5 1 500", "1 1 500"}, Items(form))
            beat.Text = ""
            ' With no beat length at all, the panel holding the keys is disabled, so nothing can
            ' be added.
            Assert.False(Find(form, "Panel2").Enabled)
            Assert.Equal("请设置一拍的时长", Status(form))
        End Using
    End Sub

    <Fact>
    Public Sub J04_AddingSumsTheBeatParts()
        Using form = Start()
            Press(form, "5")
            Assert.False(Find(form, "btn_ok").Enabled)
            Press(form, "1拍")
            Press(form, "1/2拍")
            ' Beat parts pressed in turn are joined with +; at a 1000 beat, 1+1/2 is timed 1500.
            Assert.Equal("1+1/2", Status(form, "onlinestatus"))
            Press(form, "确认")
            ' Pressing + with only 1/16拍 gives 1/16+0, timed 1000/16 = 62.5.
            Add(form, "3", "1/16拍", "+")
            Assert.Equal({"5 1+1/2 1500", "3 1/16+0 62.5"}, Items(form))
            ' The newly added item, the second one, becomes the selection.
            Assert.Equal(1, CType(Find(form, "displayinput"), ListBox).SelectedIndex)
            Assert.True(Find(form, "btn1").CanSelect)
            Assert.False(Find(form, "btn_ok").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub J05_CancelDropsThePick()
        Using form = Start()
            Press(form, "5")
            Press(form, "1拍")
            Press(form, "取消")
            Assert.Empty(Items(form))
            Assert.Equal("", Status(form, "onlinestatus"))
            Assert.True(Find(form, "btn5").CanSelect)
            Assert.False(Find(form, "btn_ok").Enabled)
            Press(form, "1")
            Press(form, "1/4拍")
            Press(form, "确认")
            Assert.Equal({"1 1/4 250"}, Items(form))
        End Using
    End Sub

    <Fact>
    Public Sub J06_EditReplacesTheSelectedItemInPlace()
        Using form = Start()
            Dim list = CType(Find(form, "displayinput"), ListBox)
            Add(form, "1", "1拍")
            Add(form, "2", "1拍")
            Add(form, "1", "1拍")
            Add(form, "3", "1拍")
            ' With nothing selected, 编辑 starts no edit and the list stays enabled.
            list.SelectedIndex = -1
            Press(form, "编辑")
            Assert.True(list.Enabled)
            list.SelectedIndex = 2
            Press(form, "编辑")
            Assert.False(list.Enabled)
            ' The edited item is replaced at index 2 rather than moved, and the list is enabled
            ' again once the edit ends.
            Add(form, "7", "1/4拍")
            Assert.Equal({"1 1 1000", "2 1 1000", "7 1/4 250", "3 1 1000"}, Items(form))
            Assert.True(list.Enabled)
            ' Once the edit is over, the next item goes to the end of the list again.
            Add(form, "4", "1拍")
            Assert.Equal("4 1 1000", Items(form).Last())
            ' 取消 ends the edit: the item stays and the next note is added at the end.
            list.SelectedIndex = 0
            Press(form, "编辑")
            Press(form, "5")
            Press(form, "取消")
            Assert.True(list.Enabled)
            Add(form, "6", "1拍")
            Assert.Equal({"1 1 1000", "2 1 1000", "7 1/4 250", "3 1 1000", "4 1 1000", "6 1 1000"}, Items(form))
        End Using
    End Sub

    <Fact>
    Public Sub J07_DeleteRemovesOnlyTheSelectedItem()
        Using form = Start()
            Dim list = CType(Find(form, "displayinput"), ListBox)
            Add(form, "1", "1拍")
            Add(form, "2", "1拍")
            Add(form, "1", "1拍")
            ' 删除 with no selection leaves all three items.
            list.SelectedIndex = -1
            Press(form, "删除")
            Assert.Equal(3, Items(form).Length)
            list.SelectedIndex = 2
            Press(form, "删除")
            Assert.Equal({"1 1 1000", "2 1 1000"}, Items(form))
        End Using
    End Sub

    <Fact>
    Public Sub J08_ClearEmptiesTheList()
        Using form = Start()
            Add(form, "1", "1拍")
            Add(form, "2", "1拍")
            Press(form, "清空")
            Assert.Empty(Items(form))
        End Using
    End Sub

    <Fact>
    Public Sub J09_RunCodesEachNoteAndTimesTheRest()
        Using form = Start()
            Dim output = Find(form, "displayoutput")
            Press(form, "运行")
            ' With an empty list, 运行 reports a failure and leaves the output box as it was.
            Assert.Equal("列表无数据，运行失败！", Status(form))
            Assert.Equal("", output.Text)
            Add(form, "1", "1拍")
            Add(form, "5", "1/2拍")
            Add(form, "0", "1拍")
            Add(form, "H1", "1拍", "1/2拍")
            Press(form, "运行")
            ' Each note's code is its key's button number (1 is btn8, 5 is btn12, H1 is btn15).
            ' Its time is its start plus 500: the start times are 0, 1000 and 2500, the last
            ' because the rest's 1000 still counts. The rest itself gets no entry.
            Assert.Equal("15#{{8,500},{12,1500},{15,3000}}", output.Text)
            Assert.Equal("运行成功！", Status(form))
            Assert.Equal(798, form.Width)
            Assert.True(Find(form, "Panel1").Visible)
            Press(form, "编钟")
            Press(form, "运行")
            ' The same items on the bell set give lower button numbers: 1 is btn4 there, so every
            ' code drops by 4.
            Assert.Equal("15#{{4,500},{8,1500},{11,3000}}", output.Text)
            Press(form, "清空")
            Press(form, "运行")
            Assert.Equal("列表无数据，运行失败！", Status(form))
            ' The output from the previous run stays when the cleared list fails to run.
            Assert.Equal("15#{{4,500},{8,1500},{11,3000}}", output.Text)
            Add(form, "0", "1拍")
            Add(form, "1", "1拍")
            Press(form, "运行")
            ' The leading rest of 1000 pushes the single note to 1000 + 500 = 1500.
            Assert.Equal("15#{{4,1500}}", output.Text)
        End Using
    End Sub

    <Fact>
    Public Sub J10_DoubleClickCopiesTheCode()
        Using form = Start()
            Add(form, "1", "1拍")
            Press(form, "运行")
            Dim output = Find(form, "displayoutput")
            Dim spot = output.PointToScreen(New Drawing.Point(20, 20))
            Xdotool("mousemove", spot.X.ToString(), spot.Y.ToString())
            ' The wait of 1500 ms gives the hover time for the hint to reach the status bar.
            Pump(1500)
            Assert.Equal("双击可复制内容", Status(form))
            ' xdotool sends a real double click with an 80 ms gap, so the form's own double-click
            ' handling is what copies the text.
            Xdotool("click", "--repeat", "2", "--delay", "80", "1")
            Pump(300)
            Assert.Equal("15#{{8,500}}", Clipboard.GetText())
            Dim list = Find(form, "displayinput").PointToScreen(New Drawing.Point(20, 20))
            Xdotool("mousemove", list.X.ToString(), list.Y.ToString(), "click", "1")
            Pump(300)
            Assert.Equal("", Status(form))
        End Using
    End Sub

    <Fact>
    Public Sub J13_DrumPadsRunAsTheirNumbers()
        Using form = Start()
            Press(form, "架子鼓")
            Add(form, "btnB1", "1拍")
            Add(form, "btnB2", "1/2拍")
            Add(form, "btnB8", "1/4拍")
            Assert.Equal({"1 1 1000", "2 1/2 500", "8 1/4 250"}, Items(form))
            Press(form, "运行")
            ' Drum pads are coded by their pad numbers and the prefix is 8. The times are the
            ' start times 0, 1000 and 1500, each plus 500.
            Assert.Equal("8#{{1,500},{2,1500},{8,2000}}", Find(form, "displayoutput").Text)
            Press(form, "btnB3")
            ' 取消 after a pad re-enables that pad, as it does for piano keys.
            Press(form, "取消")
            Assert.True(Find(form, "btnB3").CanSelect)
        End Using
    End Sub
End Class
