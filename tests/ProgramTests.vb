''' <summary>The jobs of the control window, each through Form1's own controls and menus.</summary>
Public Class ProgramTests
    Inherits Harness

    <Fact>
    Public Sub StartSeedsTheDataFolderWritesThePageAndOpensIt()
        ' One file is checked from each seeded folder, and the first and last are checked where
        ' the folder is numbered.
        For Each seed In {"slider/slider.css", "slider/slider.js", "slider/wd.html", "slider/help.html", "slider/tree.ico", "shortcuts/1.url", "shortcuts/8.url", "images/1.jpg", "images/10.jpg"}
            Assert.True(File.Exists(Data + seed), seed)
        Next
        ' Each record's click-signal page is created as an empty html document, for all 100
        ' records.
        Assert.All(Enumerable.Range(1, 100), Sub(n) Assert.Equal("<html></html>", File.ReadAllText(Data + "apps/app" & n & ".html")))
        Dim page As String = File.ReadAllText(Data + "slider/slider.html")
        Dim classes = {"hideLeft", "prevLeftSecond", "prev", "selected", "next", "nextRightSecond", "hideRight", "hideRight", "hideRight", "hideRight"}
        For n = 1 To 10
            ' Classes follow the selected record 4. The href keeps the program's backslashes after
            ' the data root, so the path is compared exactly as written.
            Assert.Contains("<div id='item_" & n & "' class='" & classes(n - 1) & "'><a href='/usr/share\SliderPlus\apps\app" & n & ".html' target='hf'>", page)
        Next
        ' Only ten carousel items are written, even though there are 100 records.
        Assert.DoesNotContain("item_11", page)
        Assert.True(WaitFor(Function() Shell().Length = 1, 5))
        Assert.Equal(Data + "slider/slider.html", Shell()(0))
        Assert.True(WaitFor(Function() Window.WindowState = FormWindowState.Minimized, 3))
        ' At 640 by 100 the editor is collapsed, and the same size comes back after Hide Editor
        ' and Minimise.
        Assert.Equal(New Size(640, 100), Window.Size)
        Assert.Equal("Record # 1", Window.Label_RecordNo.Text)
        Assert.Equal("https://www.debian.org/", Window.TextBox_Target.Text)
    End Sub

    <Fact>
    Public Sub ClickSignalStartsTheRecordsShortcut()
        ' Record 2 gets a .lnk to a script that leaves its working directory as a mark; 8 has a .url.
        Directory.CreateDirectory(Work + "cwd")
        WriteScript(Work + "mark.sh", "pwd > " + Work + "mark")
        WriteLnk(Data + "shortcuts/2.lnk", Work + "mark.sh", Work + "cwd")
        ' This waits for the startup page to reach the shell, so later log counts start from one
        ' line.
        WaitFor(Function() Shell().Length = 1, 5)

        ' A changed access time on appN.html is the signal that the record was clicked in the
        ' page.
        File.SetLastAccessTime(Data + "apps/app2.html", Now.AddMinutes(-5))
        Assert.True(WaitFor(Function() File.Exists(Work + "mark") AndAlso File.ReadAllText(Work + "mark") <> "", 5))
        ' The script prints its current folder, so this proves that the WorkingDirectory read from
        ' the .lnk was used, not just the target.
        Assert.Equal(Work + "cwd", File.ReadAllText(Work + "mark").Trim())
        Assert.Equal("App2Launched", Window.Label_RecordNo.Text)

        File.SetLastAccessTime(Data + "apps/app8.html", Now.AddMinutes(-5))
        Assert.True(WaitFor(Function() Shell().Length = 2, 5))
        ' Record 8 has only a .url, so its URL goes to the shell as the second log line.
        Assert.Equal("https://www.mono-project.com/", Shell()(1))
        Assert.Equal("App8Launched", Window.Label_RecordNo.Text)

        ' A record with neither shortcut starts nothing.
        File.SetLastAccessTime(Data + "apps/app3.html", Now.AddMinutes(-5))
        ' The label changes even when nothing is launched, so it marks the point at which the
        ' signal was handled.
        Assert.True(WaitFor(Function() Window.Label_RecordNo.Text = "App3Launched", 5))
        WaitFor(Function() False, 1)
        ' After an extra second the log still has two lines: record 3 started nothing.
        Assert.Equal(2, Shell().Length)
    End Sub

    <Fact>
    Public Sub WatchdogEndsTheProgramAfterFifteenQuietTicksUnlessDisabled()
        Window.DisableWatchdogToolStripMenuItem.PerformClick()
        Assert.Equal("Enable Watchdog", Window.DisableWatchdogToolStripMenuItem.Text)
        ' Nine seconds is enough for more than fifteen quiet ticks, so the program would have
        ' ended if the watchdog were still on.
        WaitFor(AddressOf Ended, 9)
        Assert.False(Ended())

        ' A heartbeat, then quiet: the program ends some 15 ticks later.
        Window.DisableWatchdogToolStripMenuItem.PerformClick()
        ' The heartbeat comes after re-enabling, so the quiet spell measured below starts here.
        File.SetLastAccessTime(Data + "slider/wd.html", Now)
        Assert.Equal("Disable Watchdog", Window.DisableWatchdogToolStripMenuItem.Text)
        Dim quiet As Date = Now
        Assert.True(WaitFor(AddressOf Ended, 12))
        ' The bounds tie fifteen ticks to the program's timer pace, so a change to its interval
        ' must be matched here.
        Assert.InRange((Now - quiet).TotalSeconds, 6, 10)
    End Sub

    <Fact>
    Public Sub ShowEditorTurnsTheWatchdogOffAndHideEditorOn()
        ShowEditorThroughAQuietSpell()
        Assert.Equal(New Size(640, 480), Window.Size)
        Assert.Equal("Hide Editor", Window.ShowEditorToolStripMenuItem.Text)

        Window.ShowEditorToolStripMenuItem.PerformClick()
        Assert.Equal(New Size(640, 100), Window.Size)
        Assert.Equal("Show Editor", Window.ShowEditorToolStripMenuItem.Text)
        ' More than fifteen quiet ticks have already passed, so turning the watchdog back on ends
        ' the program almost at once.
        Assert.True(WaitFor(AddressOf Ended, 2))
    End Sub

    <Fact>
    Public Sub MinimizeCollapsesTheEditorAndTurnsTheWatchdogOn()
        ShowEditorThroughAQuietSpell()

        Window.MinimiseToolStripMenuItem.PerformClick()
        Assert.True(WaitFor(Function() Window.WindowState = FormWindowState.Minimized, 3))
        Assert.Equal(New Size(640, 100), Window.Size)
        Assert.Equal("Show Editor", Window.ShowEditorToolStripMenuItem.Text)
        ' As with Hide Editor, the quiet spell already exceeds fifteen ticks, so the program ends
        ' soon after minimising.
        Assert.True(WaitFor(AddressOf Ended, 2))
    End Sub

    <Fact>
    Public Sub BrowseWrapsAndShowsEachRecordsShortcutAndPicture()
        WriteLnk(Data + "shortcuts/2.lnk", "/usr/bin/true", "/tmp")
        ' Prev from record 1 wraps to record 100, which has no shortcut and no picture.
        Click(Window.Button_Prev)
        Assert.Equal("Record # 100", Window.Label_RecordNo.Text)
        Assert.Equal("", Window.TextBox_Target.Text)
        Assert.True(Window.Label_ImageAlt.Visible)
        Assert.False(Window.ImageView.Visible)

        Click(Window.Button_Next)
        Assert.Equal("Record # 1", Window.Label_RecordNo.Text)
        Assert.Equal("https://www.debian.org/", Window.TextBox_Target.Text)
        ' The image path joins the data root to backslash-separated parts, as the page hrefs do.
        Assert.Equal(Data.Replace("/SliderPlus/", "\SliderPlus\") + "images\1.jpg", Window.ImageView.ImageLocation)
        Assert.True(Window.ImageView.Visible)
        Assert.False(Window.Label_ImageAlt.Visible)

        Click(Window.Button_Next)
        Assert.Equal("Record # 2", Window.Label_RecordNo.Text)
        Assert.Equal("/usr/bin/true", Window.TextBox_Target.Text)

        ' A minimal internet shortcut has its URL on line two.
        File.WriteAllText(Data + "shortcuts/3.url", "[InternetShortcut]" & vbCrLf & "URL=https://example.org/" & vbCrLf)
        Click(Window.Button_Next)
        Assert.Equal("https://example.org/", Window.TextBox_Target.Text)
    End Sub

    <Fact>
    Public Sub ShortcutAddReplaceReplacesOnlyAnExistingShortcut()
        File.WriteAllText(Work + "new.url", "[{000214A0-0000-0000-C000-000000000046}]" & vbLf & "Prop3=19,11" & vbLf & "[InternetShortcut]" & vbLf & "IDList=" & vbLf & "URL=https://example.org/new" & vbLf)
        ' The path is typed into the open dialog, and OK then closes the message that follows.
        Answer(Work + "new.url", "OK")
        Click(Window.Button_NewShortcut)
        ' The copied file has URL= on a later line, not line two, and its target is still read.
        Assert.Equal("https://example.org/new", Window.TextBox_Target.Text)
        Assert.Equal("Process Completed: New Shortcut Loaded for Record # 1", Dialogs.Last())

        ' A .lnk replaces the record's .lnk, and its .url goes.
        WriteLnk(Work + "new.lnk", "/usr/bin/env", "/tmp")
        WriteLnk(Data + "shortcuts/8.lnk", "/usr/bin/true", "/tmp")
        ' Seven clicks take the window from record 1 to record 8.
        For i = 2 To 8 : Click(Window.Button_Next) : Next
        Answer(Work + "new.lnk", "OK")
        Click(Window.Button_NewShortcut)
        Assert.Equal("/usr/bin/env", Window.TextBox_Target.Text)
        ' Record 8 had both kinds of shortcut, so loading a .lnk removes the .url.
        Assert.False(File.Exists(Data + "shortcuts/8.url"))
        Assert.Equal("Process Completed: New Shortcut Loaded for Record # 8", Dialogs.Last())

        ' Cancelled, or a record with no shortcut: nothing changes.
        Answer("Cancel", "OK")
        Click(Window.Button_NewShortcut)
        Assert.Equal("Process Cancelled: New Shortcut Not Loaded", Dialogs.Last())
        ' Record 9 has no shortcut, so even a chosen file is refused.
        Click(Window.Button_Next)
        Answer(Work + "new.url", "OK")
        Click(Window.Button_NewShortcut)
        Assert.Equal("Process Cancelled: New Shortcut Not Loaded", Dialogs.Last())
        Assert.Empty(Directory.GetFiles(Data + "shortcuts", "9.*"))
        ' Record 8's .lnk still matches the one loaded earlier, so the cancelled attempts left it
        ' alone.
        Assert.Equal(File.ReadAllBytes(Work + "new.lnk"), File.ReadAllBytes(Data + "shortcuts/8.lnk"))
    End Sub

    <Fact>
    Public Sub ImageAddReplaceReplacesOnlyAnExistingPicture()
        Using picture As New Bitmap(8, 8)
            picture.Save(Work + "new.jpg", Imaging.ImageFormat.Jpeg)
        End Using
        Answer(Work + "new.jpg", "OK")
        Click(Window.Button_NewImage)
        ' The file is copied byte for byte over the record's picture.
        Assert.Equal(File.ReadAllBytes(Work + "new.jpg"), File.ReadAllBytes(Data + "images/1.jpg"))
        Assert.Equal("Process Completed: New Image Loaded for Record # 1", Dialogs.Last())

        Answer("Cancel", "OK")
        Click(Window.Button_NewImage)
        Assert.Equal("Process Cancelled: New Image Not Loaded", Dialogs.Last())
        ' Record 100 has no picture, so a chosen image is refused and no file is created.
        Click(Window.Button_Prev)
        Answer(Work + "new.jpg", "OK")
        Click(Window.Button_NewImage)
        Assert.Equal("Process Cancelled: New Image Not Loaded", Dialogs.Last())
        Assert.False(File.Exists(Data + "images/100.jpg"))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheRecordsFilesOnlyAfterOk()
        ' A .lnk is added so that all three of the record's files exist before the delete.
        WriteLnk(Data + "shortcuts/1.lnk", "/usr/bin/true", "/tmp")
        Answer("Cancel")
        Click(Window.Button_RecordDelete)
        ' Single shows that a cancelled confirmation opens no further dialog.
        Assert.Equal("Delete Record: Are You Sure?", Dialogs.Single())
        Assert.True(File.Exists(Data + "shortcuts/1.lnk") AndAlso File.Exists(Data + "shortcuts/1.url") AndAlso File.Exists(Data + "images/1.jpg"))

        Answer("OK")
        Click(Window.Button_RecordDelete)
        ' Every shortcut file of record 1 goes, whatever its extension.
        Assert.Empty(Directory.GetFiles(Data + "shortcuts", "1.*"))
        Assert.False(File.Exists(Data + "images/1.jpg"))
        Assert.Equal("", Window.TextBox_Target.Text)
        Assert.True(Window.Label_ImageAlt.Visible)
    End Sub

    <Fact>
    Public Sub RelaunchInstructionsAndDonateHandTheirTargetsToTheShell()
        Window.OpenSliderToolStripMenuItem.PerformClick()
        Window.BasicInstructionsToolStripMenuItem.PerformClick()
        Window.LikeItDonateHereToolStripMenuItem.PerformClick()
        Assert.True(WaitFor(Function() Shell().Length = 4, 5))
        ' The entries are sorted ordinally because separate xdg-open runs may append in any order.
        ' The two slider.html lines come from startup and from relaunch.
        Assert.Equal({Data + "slider/help.html", Data + "slider/slider.html", Data + "slider/slider.html", "https://paypal.me/exampledonor?country.x=AU&locale.x=en_AU"}, Shell().OrderBy(Function(line) line, StringComparer.Ordinal))
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgramOnlyAfterOk()
        Answer("Cancel")
        Window.ExitToolStripMenuItem.PerformClick()
        Assert.False(Ended())

        Answer("OK", "OK")
        Window.ExitToolStripMenuItem.PerformClick()
        ' After the confirmation, a second message with an empty caption appears, and then the
        ' window closes.
        Assert.Equal(": Please Close Slider Tab(s) in Browser Manually", Dialogs.Last())
        Assert.True(WaitFor(AddressOf Ended, 2))
    End Sub

    ''' <summary>
    ''' Brings the minimized window back, as its taskbar button would, shows the editor, and lets more
    ''' than 15 quiet ticks pass: with the watchdog off the program keeps running.
    ''' </summary>
    Private Sub ShowEditorThroughAQuietSpell()
        Window.WindowState = FormWindowState.Normal
        ' The program starts minimized, and the editor is shown only once the window is back to
        ' normal.
        Assert.True(WaitFor(Function() Window.WindowState = FormWindowState.Normal, 3))
        Window.ShowEditorToolStripMenuItem.PerformClick()
        ' Nine seconds exceeds fifteen quiet ticks, so staying alive shows that the editor turned
        ' the watchdog off.
        WaitFor(AddressOf Ended, 9)
        Assert.False(Ended())
    End Sub
End Class
