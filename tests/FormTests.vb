Imports System.Reflection
Imports RM_Generic_Save_Editor.My

Public Class FormTests

    ''' <summary>
    ''' The address that both forum links are expected to hand to the browser script, once each, as
    ''' the last test reads it back.
    ''' </summary>
    Private Const ForumAddress As String = "http://bbs.52miji.com/?fromuid=000000"

    <Fact>
    Public Sub StartOpensTheMainWindowAndExitEndsIt()
        ' MyApplication.Main runs the message loop and returns only once the main window is gone.
        ' So every value is read inside a timer tick during the loop, kept in these locals, and
        ' asserted after Main returns.
        Dim main As Form1 = Nothing
        Dim isDefaultInstance, hasPicture, hasIcon As Boolean
        Dim title As String = Nothing
        Dim tabs, basicRows, flagRows As Integer
        Dim deleteTexts As String() = Nothing
        Dim timer As New Timer() With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Stopping first makes the tick run once. The click of Button4
                                   ' below must close the window, or Main would not return and the
                                   ' test would not end.
                                   timer.Stop()
                                   main = Application.OpenForms.OfType(Of Form1)().Single()
                                   ' The window Main opened must be the default instance that the
                                   ' other tests reach through MyProject.Forms and ShowForm1.
                                   isDefaultInstance = main Is MyProject.Forms.Form1
                                   title = main.Text
                                   tabs = main.TabControl1.TabCount
                                   hasPicture = main.PictureBox1.BackgroundImage IsNot Nothing
                                   hasIcon = main.Icon IsNot Nothing
                                   basicRows = main.DataGridView1.RowCount
                                   flagRows = main.DataGridView6.RowCount
                                   ' Each list grid's first column is a button column whose Text
                                   ' is the caption on every row's button; Button7 turns it from
                                   ' 刪除 to 删除 in the next test.
                                   deleteTexts = {main.DataGridView2, main.DataGridView3, main.DataGridView4, main.DataGridView5}.Select(Function(g) CType(g.Columns(0), DataGridViewButtonColumn).Text).ToArray()
                                   main.Button4.PerformClick()
                               End Sub
        timer.Start()

        MyApplication.Main({})

        Assert.True(isDefaultInstance)
        Assert.EndsWith("Ver 1.1 by zyxw", title)
        Assert.Equal(6, tabs)
        Assert.True(hasPicture)
        Assert.True(hasIcon)
        ' 21 basic rows and 12 flag rows exist before any save is read; the reload test reads one
        ' value per row from each of these grids.
        Assert.Equal(21, basicRows)
        Assert.Equal(12, flagRows)
        Assert.Equal({"刪除", "刪除", "刪除", "刪除"}, deleteTexts)
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub HelpShowsTheHelpTextAndOkClosesIt()
        ' ShowForm1 hands back the shared default instance, so every test closes it in Finally,
        ' and the next access to MyProject.Forms.Form1 gets a new window.
        Dim form = ShowForm1()
        Try
            form.Button5.PerformClick()
            Dim help = MyProject.Forms.Form2
            Assert.True(help.Visible)
            Assert.StartsWith("使用說明", help.RichTextBox1.Text)
            ' The help text mentions the .orz copy that Button3 leaves beside the save, as the
            ' write test checks.
            Assert.Contains(".orz", help.RichTextBox1.Text)
            help.Button1.PerformClick()
            Assert.True(help.IsDisposed)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SimplifiedTurnsEveryCaptionAndTraditionalTurnsItBack()
        Dim form = ShowForm1()
        Try
            Dim title = form.Text
            ' Button7 turns every caption to simplified characters and clears isTW; Button6 at the
            ' end must restore the title exactly and set isTW again.
            form.Button7.PerformClick()
            Assert.Contains("存档", form.Text)
            Assert.Equal({"选择存档", "重新读取", "确定修改", "离开", "说明"}, {form.Button1.Text, form.Button2.Text, form.Button3.Text, form.Button4.Text, form.Button5.Text})
            Assert.Equal({"基本数据", "道具组", "系统参数"}, {form.TabPage1.Text, form.TabPage2.Text, form.TabPage6.Text})
            Assert.Equal({"金钱", "经验"}, {form.DataGridView1(0, 0).Value, form.DataGridView1(0, 1).Value})
            Assert.Equal("删除", CType(form.DataGridView2.Columns(0), DataGridViewButtonColumn).Text)
            Assert.False(form.isTW)
            ' With no save chosen, reload shows fileNotFound2, a different message from the
            ' fileNotFound shown for a chosen file that has gone.
            Assert.Equal(Resources.fileNotFound2, MessageShown(AddressOf form.Button2.PerformClick))

            form.Button5.PerformClick()
            ' Help opened while the main window is simplified starts simplified, and its own
            ' Button6 turns the help window back to traditional.
            Dim help = MyProject.Forms.Form2
            Assert.Equal("使用说明", help.Text)
            Assert.StartsWith("使用说明", help.RichTextBox1.Text)
            help.Button6.PerformClick()
            Assert.Equal("使用說明", help.Text)
            Assert.StartsWith("使用說明", help.RichTextBox1.Text)
            help.Close()

            form.Button6.PerformClick()
            Assert.Equal(title, form.Text)
            Assert.Equal({"選擇存檔", "基本數據", "金錢"}, {form.Button1.Text, form.TabPage1.Text, form.DataGridView1(0, 0).Value})
            Assert.Equal(Resources.del, CType(form.DataGridView2.Columns(0), DataGridViewButtonColumn).Text)
            Assert.True(form.isTW)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ChooseSaveShowsThePathAndReadsTheFile()
        Dim file = NewFile(SampleSave())
        Dim form = ShowForm1()
        Try
            ChooseSave(form, file)
            Assert.Equal(file, form.TextBox_File.Text)
            ' Column 2 of row 0 holds @gold. The value may carry a leading space as read, so it is
            ' trimmed before comparing with 1234.
            Assert.Equal("1234", CStr(form.DataGridView1(2, 0).Value).Trim())
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ReloadReadsEveryTabAndAGoneFileShowsTheMessage()
        Dim file = NewFile(SampleSave())
        Dim form = ShowForm1()
        Try
            ChooseSave(form, file)
            ' The gold becomes 7, one Marshal byte of 7 + 5 = 12 in place of 2, &HD2, 4 (&H04D2 =
            ' 1234), so these checks prove the grids were read again rather than kept.
            IO.File.WriteAllBytes(file, Replaced(SampleSave(), Bytes("@goldi", 2, &HD2, 4), Bytes("@goldi", 12)))
            form.Button2.PerformClick()

            ' One entry per basic row from column 2. "?" marks a key that SampleSave lacks, and
            ' each small value is its byte less 5: @leveli 17 gives 12 and @weapon_idi 8 gives 3.
            Dim basic = {"7", "70000", "?", "?", "?", "?", "?", "?", "?", "200", "0", "3", "?", "?", "?", "?", "?", "?", "300", "7", "12"}
            Assert.Equal(basic, Rows(form.DataGridView1, 2))
            ' Id and amount per row: the items hash {i 6 => i 10, i 1 200 => i 104} reads as 1,5
            ' and 200,99, and the count boxes match each grid's rows.
            Assert.Equal({"1,5", "200,99"}, Rows(form.DataGridView2, 1, 2))
            Assert.Equal({"3,1"}, Rows(form.DataGridView3, 1, 2))
            Assert.Empty(Rows(form.DataGridView4, 1, 2))
            Assert.Equal({"1", "130", "1000"}, Rows(form.DataGridView5, 1))
            Assert.Equal({"2", "1", "0", "3"}, {form.TextBox_itemsN.Text, form.TextBox_weaponsN.Text, form.TextBox_armorsN.Text, form.TextBox_skillsN.Text})
            ' In flag column 0, "1" comes from a T and "0" from an F; the other rows stay empty.
            Assert.Equal({"1", "", "0", "", "", "0", "", "", "", "", "", ""}, Rows(form.DataGridView6, 0))

            IO.File.Delete(file)
            ' With the file deleted, reload shows fileNotFound and leaves the grid holding what it
            ' last read.
            Assert.Equal(Resources.fileNotFound, MessageShown(AddressOf form.Button2.PerformClick))
            Assert.Equal(basic, Rows(form.DataGridView1, 2))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WriteSavesEveryTabAndKeepsTheOldFileAsOrz()
        Dim original = SampleSave()
        Dim file = NewFile(original)
        Dim form = ShowForm1()
        Try
            ChooseSave(form, file)
            ' Each edit below maps to one byte change assembled in expected: gold 7, first item
            ' amount 300, a new item 1,1, the only weapon deleted by its button column, skill 130
            ' set to 0, and @immortal set to false.
            form.DataGridView1(2, 0).Value = "7"
            form.TabControl1.SelectedIndex = 1
            form.DataGridView2(2, 0).Value = 300
            form.ButtonAdd_2.PerformClick()
            ClickCell(form.DataGridView3, 0, 0)
            form.DataGridView5(1, 1).Value = 0
            ChooseFlag(form, 0, "否")
            form.Button3.PerformClick()

            ' Button3 keeps the bytes as they were before the write in Save1.rvdata.orz.
            Assert.Equal(original, IO.File.ReadAllBytes(file & ".orz"))
            Dim expected = Replaced(original, Bytes("@goldi", 2, &HD2, 4), Bytes("@goldi", 12))
            ' The items hash grows from two pairs to three, so its count byte goes from 7 to 8.
            ' Amount 5 becomes 300, written i 2, &H2C, 1 since &H012C = 300. The next step appends
            ' the new pair i 6, i 6 (1 => 1) after the last amount, i 104.
            expected = Replaced(expected, Bytes("@items{", 7, "i", 6, "i", 10), Bytes("@items{", 8, "i", 6, "i", 2, &H2C, 1))
            expected = Replaced(expected, Bytes("i", 104), Bytes("i", 104, "i", 6, "i", 6))
            ' An emptied hash keeps its key with count 0. A skill set to 0 stays in the array as i
            ' 0, so its count byte stays 8.
            expected = Replaced(expected, Bytes("@weapons{", 6, "i", 8, "i", 6), Bytes("@weapons{", 0))
            expected = Replaced(expected, Bytes("@skills[", 8, "i", 6, "i", 1, 130), Bytes("@skills[", 8, "i", 6, "i", 0))
            expected = Replaced(expected, Bytes("@immortalT"), Bytes("@immortalF"))
            Assert.Equal(expected, IO.File.ReadAllBytes(file))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ListButtonsEditTheRowsAndTheirCounts()
        Dim form = ShowForm1()
        Try
            ChooseSave(form, NewFile(SampleSave()))
            Dim items = form.DataGridView2
            form.TabControl1.SelectedIndex = 1
            form.ButtonAdd_2.PerformClick()
            ' Add appends id 1 with amount 1 and raises the count box; clicking column 0 deletes
            ' that row and lowers the count.
            Assert.Equal({"1,5", "200,99", "1,1"}, Rows(items, 1, 2))
            Assert.Equal("3", form.TextBox_itemsN.Text)
            ClickCell(items, 0, 0)
            Assert.Equal({"200,99", "1,1"}, Rows(items, 1, 2))
            Assert.Equal("2", form.TextBox_itemsN.Text)
            ' The amount being edited loses the focus to the button before its click, as with the mouse.
            items.CurrentCell = items(2, 1)
            form.ButtonAll99_2.Focus()
            form.ButtonAll99_2.PerformClick()
            Application.DoEvents()
            ' All99 sets every amount to 99, the one being edited included, as the check after
            ' DoEvents shows.
            Assert.Equal({"200,99", "1,99"}, Rows(items, 1, 2))
            form.ButtonAllEqual_2.PerformClick()
            ' AllEqual sets each amount to its own id, so 200 gets 200 and 1 gets 1.
            Assert.Equal({"200,200", "1,1"}, Rows(items, 1, 2))

            Dim skills = form.DataGridView5
            form.TabControl1.SelectedIndex = 4
            form.ButtonAdd_5.PerformClick()
            ' Skills are one id per row; Add appends 1, and clicking column 0 of row 1 removes
            ' 130.
            Assert.Equal({"1", "130", "1000", "1"}, Rows(skills, 1))
            Assert.Equal("4", form.TextBox_skillsN.Text)
            ClickCell(skills, 0, 1)
            Assert.Equal({"1", "1000", "1"}, Rows(skills, 1))
            Assert.Equal("3", form.TextBox_skillsN.Text)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TypedValuesAreHeldBetweenZeroAndTheCap()
        Dim form = ShowForm1()
        Try
            Dim basic = form.DataGridView1
            TypeInto(basic, 2, 0, "abc")
            TypeInto(basic, 2, 1, "-5")
            TypeInto(basic, 2, 2, "5000000000")
            ' Typed text that is no number becomes 0, "-5" is held as 5, and 5000000000, past
            ' Integer range, is held at 999999999.
            Assert.Equal({"0", "5", "999999999"}, Rows(basic, 2).Take(3))

            ' An Integer column: Mono can't parse this text, so it never reaches CellValidating.
            form.TabControl1.SelectedIndex = 1
            form.ButtonAdd_2.PerformClick()
            TypeInto(form.DataGridView2, 2, 0, "abc")
            ' The added row's amount, 1 after Add, ends as the Integer 0.
            Assert.Equal(0, form.DataGridView2(2, 0).Value)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AFlagChoiceIsWrittenAndShownOnComingBack()
        Dim file = NewFile(SampleSave())
        Dim form = ShowForm1()
        Try
            ChooseSave(form, file)
            form.TabControl1.SelectedIndex = 5
            ' Entered and left without a choice: a false and an unknown flag.
            form.DataGridView6.CurrentCell = form.DataGridView6(0, 2)
            form.DataGridView6.CurrentCell = form.DataGridView6(0, 6)
            ChooseFlag(form, 5, "是")
            form.TabControl1.SelectedIndex = 0
            ' The cell is cleared while another tab is shown; on returning to tab 6, the choice
            ' made for row 5 shows again as "1".
            form.DataGridView6(0, 5).Value = Nothing
            form.TabControl1.SelectedIndex = 5
            Assert.Equal("1", form.DataGridView6(0, 5).Value)

            form.Button3.PerformClick()
            ' Only @hiddenF turns to @hiddenT; rows 2 and 6, only visited, leave their bytes as
            ' they were.
            Assert.Equal(Replaced(SampleSave(), Bytes("@hiddenF"), Bytes("@hiddenT")), IO.File.ReadAllBytes(file))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ForumLinksHandTheAddressToTheBrowser()
        ' NewFile is used here only for a fresh folder of its own; opened.txt and the script go
        ' beside its empty save.
        Dim folder = Path.GetDirectoryName(NewFile({}))
        Dim opened = Path.Combine(folder, "opened.txt")
        ' The script appends its first argument as one line of opened.txt, so each link that
        ' reaches it leaves its address there.
        IO.File.WriteAllText(Path.Combine(folder, "browser.sh"), "echo ""$1"" >> '" & opened & "'" & vbLf)
        Environment.SetEnvironmentVariable("BROWSER", "sh " & Path.Combine(folder, "browser.sh"))
        Dim form = ShowForm1()
        Try
            form.Button5.PerformClick()
            For Each link In {form.LinkLabel1, MyProject.Forms.Form2.LinkLabel1}
                ' OnLinkClicked is protected, so reflection raises LinkClicked with the first
                ' link, as a click would. Button5 above opened the help window whose link is the
                ' second.
                GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
            Next
            Dim waited = Stopwatch.StartNew()
            ' xdg-open runs apart from the test, so the file is polled every 100 ms, for up to 20
            ' seconds, until it holds two lines.
            While waited.Elapsed.TotalSeconds < 20 AndAlso (Not IO.File.Exists(opened) OrElse IO.File.ReadAllLines(opened).Length < 2)
                Threading.Thread.Sleep(100)
            End While
            Assert.Equal({ForumAddress, ForumAddress}, IO.File.ReadAllLines(opened))
        Finally
            MyProject.Forms.Form2.Close()
            form.Close()
        End Try
    End Sub

    ''' <summary>Picks choice (是 or 否) in the combo cell of a flag row on tab 6, as a user does.</summary>
    Private Shared Sub ChooseFlag(form As Form1, row As Integer, choice As String)
        form.TabControl1.SelectedIndex = 5
        Dim flags = form.DataGridView6
        flags.CurrentCell = flags(0, row)
        ' BeginEdit shows the combo box as the cell's editing control. Index 0 is 是 and any other
        ' choice takes 1, and EndEdit commits it as a user's pick would.
        flags.BeginEdit(True)
        CType(flags.EditingControl, ComboBox).SelectedIndex = If(choice = "是", 0, 1)
        flags.EndEdit()
    End Sub

End Class
