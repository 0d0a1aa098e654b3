' Turns a browser page into a launcher. At startup it builds a per-machine data folder of images,
' shortcuts and slider assets. It then writes one empty HTML file per record and a carousel page
' whose images link to those files, and opens that page with its default handler. A timer then
' polls each record file's last access time: a change means the browser loaded it, so the matching
' .lnk or .url shortcut is started. A second poll on wd.html acts as a watchdog that ends the
' program once that file stops being accessed. The form also works as an editor that steps through
' records and replaces a record's image or shortcut, but the carousel page is written only during
' Load, so such edits show up in it on the next start.
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection.Metadata
Imports System.Runtime.InteropServices
Imports System.Security.AccessControl
Public Class Form1

    ''' <summary>
    ''' The number of records: arrays, loops and record numbers are sized from this.
    ''' </summary>
    Const maxapps As Integer = 100

    ''' <summary>
    ''' Root data folder under the common application data path, ending in a backslash so file names
    ''' can be appended directly; the other directory fields below are built from it the same way.
    ''' </summary>
    Dim basedir As String
    Dim sliderdir As String
    Dim appsdir As String
    Dim scdir As String
    Dim imagedir As String
    ''' <summary>
    ''' Baseline access times of app1.html to app100.html; index i belongs to record i + 1, and
    ''' CheckFiles compares fresh readings against these.
    ''' </summary>
    Dim accesstime1(maxapps - 1) As DateTime
    ''' <summary>
    ''' Latest access times read by CheckFiles; they are copied into accesstime1 after each
    ''' comparison.
    ''' </summary>
    Dim accesstime2(maxapps - 1) As DateTime
    ''' <summary>
    ''' Last seen access time of wd.html; wd2 holds the newest reading taken on each tick.
    ''' </summary>
    Dim wd1 As DateTime
    Dim wd2 As DateTime
    Dim imageok(maxapps - 1) As Boolean
    ''' <summary>
    ''' Number of consecutive ticks in which wd.html's access time has not changed; it is reset to
    ''' zero whenever the time moves.
    ''' </summary>
    Dim wdcount As Integer = 0
    ''' <summary>
    ''' When False, Checkwatchdog keeps counting but never exits; showing the editor clears it and
    ''' hiding or minimising sets it again.
    ''' </summary>
    Dim wdenabled As Boolean = True
    ''' <summary>
    ''' Current editor record, 1 to maxapps, untyped so it holds whatever number is assigned; it
    ''' picks the image, .lnk and .url file names.
    ''' </summary>
    Dim recordnum
    Dim showeditor As Boolean = False

    ''' <summary>
    ''' The order matters: paths and setup files come first, then the launch files are written, and
    ''' only then are the access-time baselines taken, so they describe the freshly written files
    ''' before the browser opens the slider.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        setdirectories()
        CreateLaunchSystem()
        recordnum = 1
        LoadEditor()
        ' Collapsed to 100 pixels high, against 480 when the editor is shown.
        Me.Size = New Size(640, 100)
        'getatimes
        For i = 0 To maxapps - 1
            ' Trim(Str(n)) turns a number into a file name part: Str(5) gives " 5" with a leading
            ' sign space and Trim leaves "5", so record 5 maps to app5.html.
            accesstime1(i) = File.GetLastAccessTime(appsdir + "app" + Trim(Str(i + 1)) + ".html")
        Next
        wd1 = File.GetLastAccessTime(sliderdir + "wd.html")
        'launch slider
        Dim slider As String = sliderdir + "slider.html"
        Dim slideroptions As New ProcessStartInfo With {
            .FileName = slider,
            .UseShellExecute = True,
            .CreateNoWindow = False,
            .WorkingDirectory = sliderdir
        }
        ' UseShellExecute lets Windows open the .html file in the default browser, which then
        ' loads the app files that the timer watches.
        Process.Start(slideroptions)
        'minimize window
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Each folder is created and seeded from the setup folder beside the executable only when it
    ''' does not yet exist, so an existing folder keeps the user's edits and is never refreshed from
    ''' setup.
    ''' </summary>
    Private Sub setdirectories()
        Dim executingdir As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location)
        basedir = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\SliderPlus\"
        If Not My.Computer.FileSystem.DirectoryExists(basedir) Then
            Directory.CreateDirectory(basedir)
        End If
        ' The slider assets are copied with overwrite on, but only on the first run, when the
        ' folder was just created.
        sliderdir = basedir + "slider\"
        If Not My.Computer.FileSystem.DirectoryExists(sliderdir) Then
            Directory.CreateDirectory(sliderdir)
            File.Copy(executingdir + "\setup\slider\slider.css", sliderdir + "slider.css", True)
            File.Copy(executingdir + "\setup\slider\slider.js", sliderdir + "slider.js", True)
            File.Copy(executingdir + "\setup\slider\wd.html", sliderdir + "wd.html", True)
            File.Copy(executingdir + "\setup\slider\help.html", sliderdir + "help.html", True)
            File.Copy(executingdir + "\setup\slider\tree.ico", sliderdir + "tree.ico", True)
        End If
        ' The apps folder is not created here; CreateLaunchSystem creates it and fills it on every
        ' start.
        appsdir = basedir + "apps\"
        scdir = basedir + "shortcuts\"
        If Not My.Computer.FileSystem.DirectoryExists(scdir) Then
            Directory.CreateDirectory(scdir)
            ' Only records 1 and 8 get starter shortcuts, and these copies do not overwrite.
            File.Copy(executingdir + "\setup\shortcuts\1.url", scdir + "1.url")
            File.Copy(executingdir + "\setup\shortcuts\8.url", scdir + "8.url")
        End If
        imagedir = basedir + "images\"
        If Not My.Computer.FileSystem.DirectoryExists(imagedir) Then
            Directory.CreateDirectory(imagedir)
            ' Starter images 1.jpg to 10.jpg give the first ten records a picture, so a fresh
            ' carousel shows ten items.
            For i = 1 To 10
                File.Copy(executingdir + "\setup\images\" + Trim(Str(i)) + ".jpg", imagedir + Trim(Str(i)) + ".jpg")
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows record recordnum in the editor: a .lnk shortcut's target wins over a .url's URL, and
    ''' the image box is swapped for a placeholder label when the record's .jpg is missing.
    ''' </summary>
    Private Sub LoadEditor()
        Dim imagefile As String = imagedir + Trim(Str(recordnum)) + ".jpg"
        Dim shortcutfilelnk As String = scdir + Trim(Str(recordnum)) + ".lnk"
        Dim shortcutfileurl As String = scdir + Trim(Str(recordnum)) + ".url"
        Label_RecordNo.Text = "Record # " + Trim(Str(recordnum))
        'shortcuts
        If My.Computer.FileSystem.FileExists(shortcutfilelnk) Then
            ' The .lnk is read through the Windows Script Host shortcut object, and its TargetPath
            ' is shown.
            TextBox_Target.Text = ShortcutExtract(shortcutfilelnk).TargetPath
        Else
            TextBox_Target.Text = ""
            If My.Computer.FileSystem.FileExists(shortcutfileurl) Then
                TextBox_Target.Text = InternetShortcutTarget(shortcutfileurl)
            End If
        End If
        'image
        If My.Computer.FileSystem.FileExists(imagefile) Then
            ImageView.ImageLocation = imagefile
            Label_ImageAlt.Visible = False
            ImageView.Visible = True
        Else
            ImageView.Visible = False
            Label_ImageAlt.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the launch system on every start. It writes app1.html to app100.html as empty
    ''' pages, then writes slider.html in full, with one carousel item for each record that has a
    ''' .jpg.
    ''' </summary>
    Private Sub CreateLaunchSystem()
        'create html launch files
        Dim loadfile As String
        Dim slider As String
        Dim imagename As String
        Dim counter As Integer
        If Not My.Computer.FileSystem.DirectoryExists(appsdir) Then
            Directory.CreateDirectory(appsdir)
        End If
        For i = 0 To maxapps - 1
            loadfile = appsdir + "app" + Trim(Str(i + 1)) + ".html"
            ' File.Create truncates or creates the file and is closed at once, so the next write
            ' owns the handle and the file always ends up holding exactly the empty page.
            File.Create(loadfile).Close()
            My.Computer.FileSystem.WriteAllText(loadfile, "<html></html>", False)
        Next
        slider = sliderdir + "slider.html"
        File.Create(slider).Close()
        ' The first write has append False and replaces the whole page; every later write appends
        ' in order, so the sequence of calls forms the HTML.
        My.Computer.FileSystem.WriteAllText(slider, "<html><head><title>QuataNia SliderPLus V1.0</title><link rel='stylesheet' href='slider.css'>" + vbCrLf, False)
        My.Computer.FileSystem.WriteAllText(slider, "<link rel='shortcut icon' type='image/jpg' href='tree.ico'/></head><body><main><div id='carousel' class='carousel'>" + vbCrLf, True)
        counter = 0
        ' counter counts only records that have an image, so item ids are dense even when records
        ' are skipped. For example, if only 1.jpg, 2.jpg and 5.jpg exist, item_1 links to
        ' app1.html, item_2 to app2.html and item_3 to app5.html.
        For i = 0 To maxapps - 1
            imagename = imagedir + Trim(Str(i + 1)) + ".jpg"
            If My.Computer.FileSystem.FileExists(imagename) Then
                counter = counter + 1
                ' The first six items get fixed position classes (hideLeft, prevLeftSecond, prev,
                ' selected, next, nextRightSecond), so the fourth image found starts as the
                ' selected one. Every item after the sixth gets hideRight.
                If counter = 1 Then
                    ' Each link targets the hidden iframe named hf, so a click loads the record's
                    ' app file there without leaving the page, and that load is what changes the
                    ' file's access time.
                    My.Computer.FileSystem.WriteAllText(slider, "<div id='item_1' class='hideLeft'><a href='" + appsdir + "app" + Trim(Str(i + 1)) + ".html' target='hf'><img src='" + imagedir + Trim(Str(i + 1)) + ".jpg'></a></div>" + vbCrLf, True)
                End If
                If counter = 2 Then
                    My.Computer.FileSystem.WriteAllText(slider, "<div id='item_2' class='prevLeftSecond'><a href='" + appsdir + "app" + Trim(Str(i + 1)) + ".html' target='hf'><img src='" + imagedir + Trim(Str(i + 1)) + ".jpg'></a></div>" + vbCrLf, True)
                End If
                If counter = 3 Then
                    My.Computer.FileSystem.WriteAllText(slider, "<div id='item_3' class='prev'><a href='" + appsdir + "app" + Trim(Str(i + 1)) + ".html' target='hf'><img src='" + imagedir + Trim(Str(i + 1)) + ".jpg'></a></div>" + vbCrLf, True)
                End If
                If counter = 4 Then
                    My.Computer.FileSystem.WriteAllText(slider, "<div id='item_4' class='selected'><a href='" + appsdir + "app" + Trim(Str(i + 1)) + ".html' target='hf'><img src='" + imagedir + Trim(Str(i + 1)) + ".jpg'></a></div>" + vbCrLf, True)
                End If
                If counter = 5 Then
                    My.Computer.FileSystem.WriteAllText(slider, "<div id='item_5' class='next'><a href='" + appsdir + "app" + Trim(Str(i + 1)) + ".html' target='hf'><img src='" + imagedir + Trim(Str(i + 1)) + ".jpg'></a></div>" + vbCrLf, True)
                End If
                If counter = 6 Then
                    My.Computer.FileSystem.WriteAllText(slider, "<div id='item_6' class='nextRightSecond'><a href='" + appsdir + "app" + Trim(Str(i + 1)) + ".html' target='hf'><img src='" + imagedir + Trim(Str(i + 1)) + ".jpg'></a></div>" + vbCrLf, True)
                End If
                If counter > 6 Then
                    My.Computer.FileSystem.WriteAllText(slider, "<div id='item_" + Trim(Str(counter)) + "' class='hideRight'><a href='" + appsdir + "app" + Trim(Str(i + 1)) + ".html' target='hf'><img src='" + imagedir + Trim(Str(i + 1)) + ".jpg'></a></div>" + vbCrLf, True)
                End If
            End If
        Next
        My.Computer.FileSystem.WriteAllText(slider, "</div></div></main><div class='button-container'><div align='center'><span>" + vbCrLf, True)
        My.Computer.FileSystem.WriteAllText(slider, "<button class='buttonnp' id='prev' type='button' role='button' >PREV</button>&emsp;&emsp;&emsp;" + vbCrLf, True)
        My.Computer.FileSystem.WriteAllText(slider, "<button class='buttonnp' id='next' type='button' role='button' >NEXT</button></span></div>" + vbCrLf, True)
        My.Computer.FileSystem.WriteAllText(slider, "<script type='text/javascript' src='slider.js'></script>" + vbCrLf, True)
        ' Zero-size frames: hf receives the app-file loads, and wd loads wd.html, whose access
        ' time is what Checkwatchdog watches.
        My.Computer.FileSystem.WriteAllText(slider, "<iframe id='hf' src='" + imagedir + "1.jpg' width='0' height='0' name='hf'></iframe>" + vbCrLf, True)
        My.Computer.FileSystem.WriteAllText(slider, "<iframe if='wd' src='" + sliderdir + "wd.html' width='0' height='0' name='wd'></iframe>" + vbCrLf, True)
        My.Computer.FileSystem.WriteAllText(slider, "</body></html>" + vbCrLf, True)
    End Sub

    ''' <summary>
    ''' Every record whose app file access time differs from its baseline is launched, so several
    ''' records can start in one tick. The baseline is then updated for every index, so each access
    ''' starts a record only once.
    ''' </summary>
    Private Sub CheckFiles()
        For i = 0 To maxapps - 1
            accesstime2(i) = File.GetLastAccessTime(appsdir + "app" + Trim(Str(i + 1)) + ".html")
            If DateTime.Compare(accesstime2(i), accesstime1(i)) <> 0 Then
                Launchapp(i + 1)
                ' The label shows, for example, "App5Launched" for record 5, which overwrites the
                ' editor's record caption until LoadEditor runs again.
                Label_RecordNo.Text = "App" + Trim(Str(i + 1)) + "Launched"
            End If
            accesstime1(i) = accesstime2(i)
        Next
    End Sub

    ''' <summary>
    ''' Counts ticks in which wd.html's access time has not changed. The fifteenth unchanged tick in
    ''' a row ends the program while the watchdog is enabled. The count keeps rising while it is
    ''' disabled, so enabling it again after a long pause ends the program on the next unchanged
    ''' tick.
    ''' </summary>
    Private Sub Checkwatchdog()
        wd2 = File.GetLastAccessTime(sliderdir + "wd.html")
        If DateTime.Compare(wd2, wd1) = 0 Then
            wdcount = wdcount + 1
            If wdenabled And wdcount > 14 Then
                'watchdog timer has elapsed ... exit
                Application.Exit()
            End If
        Else
            wdcount = 0
            wd1 = wd2
        End If
    End Sub

    ''' <summary>
    ''' Reads an Internet shortcut line by line until it finds the first line starting with URL=
    ''' (case-insensitive), and returns the text after those four characters.
    ''' </summary>
    Private Function InternetShortcutTarget(fn As String) As String
        Dim tr As StreamReader = My.Computer.FileSystem.OpenTextFileReader(fn)
        Dim line As String = ""
        Do
            line = tr.ReadLine()
        Loop Until line Is Nothing OrElse line.StartsWith("URL=", StringComparison.OrdinalIgnoreCase)
        tr.Close()
        Return line.Substring(4)
    End Function


    ''' <summary>
    ''' CreateShortcut on an existing .lnk path loads that shortcut's properties without saving
    ''' anything, so callers only read TargetPath and WorkingDirectory.
    ''' </summary>
    Private Function ShortcutExtract(fn) As IWshRuntimeLibrary.IWshShortcut
        Dim shell As New IWshRuntimeLibrary.WshShell
        Return shell.CreateShortcut(fn)
    End Function

    ''' <summary>
    ''' The .lnk is preferred: its target is started directly in the shortcut's working directory.
    ''' Otherwise the .url is handed to the shell, which opens its URL with the default handler. If
    ''' a record has neither, nothing happens.
    ''' </summary>
    Private Sub Launchapp(appnum As Integer)
        Dim shortcutfilename As String
        Dim startinfo As New ProcessStartInfo
        'try to load lnk
        shortcutfilename = scdir + Trim(Str(appnum)) + ".lnk"
        If My.Computer.FileSystem.FileExists(shortcutfilename) Then
            startinfo.FileName = ShortcutExtract(shortcutfilename).TargetPath
            startinfo.UseShellExecute = False
            startinfo.CreateNoWindow = False
            startinfo.WorkingDirectory = ShortcutExtract(shortcutfilename).WorkingDirectory
            Process.Start(startinfo)
        Else
            'try to load url
            shortcutfilename = scdir + Trim(Str(appnum)) + ".url"
            If My.Computer.FileSystem.FileExists(shortcutfilename) Then
                startinfo.FileName = InternetShortcutTarget(shortcutfilename)
                startinfo.UseShellExecute = True
                startinfo.CreateNoWindow = False
                Process.Start(startinfo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each tick checks launches first and the watchdog second; the interval is set on Timer1
    ''' itself.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        CheckFiles()
        Checkwatchdog()
    End Sub

    ''' <summary>
    ''' Record numbers wrap from 1 to maxapps.
    ''' </summary>
    Private Sub Button_Prev_Click(sender As Object, e As EventArgs) Handles Button_Prev.Click
        recordnum = recordnum - 1
        If recordnum = 0 Then
            recordnum = maxapps
        End If
        LoadEditor()
    End Sub

    ''' <summary>
    ''' Returns the chosen path, or an empty string on cancel; callers' FileExists checks treat that
    ''' as nothing chosen.
    ''' </summary>
    Private Function PickFile(path As String, filter As String, title As String) As String
        Dim dialog As New OpenFileDialog
        Dim foundfile As String = ""
        dialog.Title = title
        dialog.Filter = filter
        dialog.InitialDirectory = path
        If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            foundfile = dialog.FileName
        End If
        Return foundfile
    End Function
    ''' <summary>
    ''' Record numbers wrap from maxapps to 1.
    ''' </summary>
    Private Sub Button_Next_Click(sender As Object, e As EventArgs) Handles Button_Next.Click
        recordnum = recordnum + 1
        If recordnum = maxapps + 1 Then
            recordnum = 1
        End If
        LoadEditor()
    End Sub

    ''' <summary>
    ''' The chosen file is copied over whichever shortcut the record already has, .lnk taking
    ''' priority. A record with neither gets nothing and reports "Not Loaded". After a .lnk copy the
    ''' record's .url is deleted, so only the .lnk remains.
    ''' </summary>
    Private Sub Button_NewShortcut_Click(sender As Object, e As EventArgs) Handles Button_NewShortcut.Click
        Dim shortcutfilelnk As String = scdir + Trim(Str(recordnum)) + ".lnk"
        Dim shortcutfileurl As String = scdir + Trim(Str(recordnum)) + ".url"
        Dim foundfile As String = PickFile(System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "Shortcuts (*.lnk)|*.lnk|Internet Shortcuts (*.url)|*.url", "Browsing Shortcuts")
        Dim success As Boolean = False
        If My.Computer.FileSystem.FileExists(foundfile) Then
            If My.Computer.FileSystem.FileExists(shortcutfilelnk) Then
                File.Copy(foundfile, shortcutfilelnk, True)
                If My.Computer.FileSystem.FileExists(shortcutfilelnk) Then
                    File.Delete(shortcutfileurl)
                End If
                success = True
            ElseIf My.Computer.FileSystem.FileExists(shortcutfileurl) Then
                File.Copy(foundfile, shortcutfileurl, True)
                success = True
            End If
        End If
        LoadEditor()
        If success = True Then
            MsgBox("New Shortcut Loaded for Record # " + Trim(Str(recordnum)), MsgBoxStyle.ApplicationModal, "Process Completed")
        Else
            MsgBox("New Shortcut Not Loaded", MsgBoxStyle.ApplicationModal, "Process Cancelled")
        End If
    End Sub

    ''' <summary>
    ''' Replaces the record's image only when that record already has a .jpg. The carousel page
    ''' picks up the new picture on the next start, when CreateLaunchSystem runs again.
    ''' </summary>
    Private Sub Button_NewImage_Click(sender As Object, e As EventArgs) Handles Button_NewImage.Click
        Dim imagefile As String = imagedir + Trim(Str(recordnum)) + ".jpg"
        Dim foundfile As String = PickFile(System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "Images (*.jpg)|*.jpg|Imagests (*.jpeg)|*.jpeg", "Browsing Images (jpg)")
        Dim success As Boolean = False
        If My.Computer.FileSystem.FileExists(foundfile) Then
            If My.Computer.FileSystem.FileExists(imagefile) Then
                File.Copy(foundfile, imagefile, True)
                success = True
            End If
        End If
        LoadEditor()
        If success = True Then
            MsgBox("New Image Loaded for Record # " + Trim(Str(recordnum)), MsgBoxStyle.ApplicationModal, "Process Completed")
        Else
            MsgBox("New Image Not Loaded", MsgBoxStyle.ApplicationModal, "Process Cancelled")
        End If
    End Sub

    ''' <summary>
    ''' Toggles between the collapsed form (100 pixels high) and the full editor (480). The watchdog
    ''' is off while the editor is shown and is set on again when it is hidden, whatever the Disable
    ''' Watchdog menu shows.
    ''' </summary>
    Private Sub ShowEditorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowEditorToolStripMenuItem.Click
        If showeditor = True Then
            showeditor = False
            Me.Size = New Size(640, 100)
            ShowEditorToolStripMenuItem.Text = "Show Editor"
            wdenabled = True
        Else
            showeditor = True
            Me.Size = New Size(640, 480)
            ShowEditorToolStripMenuItem.Text = "Hide Editor"
            wdenabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reopens the slider page as it was last written at startup.
    ''' </summary>
    Private Sub OpenSliderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenSliderToolStripMenuItem.Click
        'launch slider
        Dim slider As String = sliderdir + "slider.html"
        Dim slideroptions As New ProcessStartInfo With {
            .FileName = slider,
            .UseShellExecute = True,
            .CreateNoWindow = False,
            .WorkingDirectory = sliderdir
        }
        Process.Start(slideroptions)
    End Sub

    ''' <summary>
    ''' Flips the watchdog by hand; only the menu caption and the flag change, and wdcount is left
    ''' as it is.
    ''' </summary>
    Private Sub DisableWatchdogToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisableWatchdogToolStripMenuItem.Click
        If wdenabled = True Then
            wdenabled = False
            DisableWatchdogToolStripMenuItem.Text = "Enable Watchdog"
        Else
            wdenabled = True
            DisableWatchdogToolStripMenuItem.Text = "Disable Watchdog"
        End If
    End Sub


    ''' <summary>
    ''' Exiting cannot close the browser tab, so the user is asked to close it.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        If MsgBox("Are You Sure?", MsgBoxStyle.OkCancel, "Exit Program") = MsgBoxResult.Ok Then
            MsgBox("Please Close Slider Tab(s) in Browser Manually", MsgBoxStyle.ApplicationModal, "")
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Collapses the editor and turns the watchdog back on before minimising, the same state as
    ''' right after Load.
    ''' </summary>
    Private Sub MinimiseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MinimiseToolStripMenuItem.Click
        showeditor = False
        Me.Size = New Size(640, 100)
        ShowEditorToolStripMenuItem.Text = "Show Editor"
        wdenabled = True
        Me.WindowState = FormWindowState.Minimized
    End Sub
    ''' <summary>
    ''' Opens the help page copied into the slider folder, using the shell's default handler.
    ''' </summary>
    Private Sub BasicInstructionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BasicInstructionsToolStripMenuItem.Click
        'launch inst
        Dim inst As String = sliderdir + "help.html"
        Dim instoptions As New ProcessStartInfo With {
            .FileName = inst,
            .UseShellExecute = True,
            .CreateNoWindow = False,
            .WorkingDirectory = sliderdir
        }
        Process.Start(instoptions)
    End Sub

    ''' <summary>
    ''' Deletes the record's .lnk, .url and image after confirmation. Its carousel item stays in
    ''' slider.html until the next start rebuilds the page, and its app file still launches nothing
    ''' because no shortcut is left.
    ''' </summary>
    Private Sub Button_RecordDelete_Click(sender As Object, e As EventArgs) Handles Button_RecordDelete.Click
        If MsgBox("Are You Sure?", MsgBoxStyle.OkCancel, "Delete Record") = MsgBoxResult.Ok Then
            Dim imagefile As String = imagedir + Trim(Str(recordnum)) + ".jpg"
            Dim shortcutfilelnk As String = scdir + Trim(Str(recordnum)) + ".lnk"
            Dim shortcutfileurl As String = scdir + Trim(Str(recordnum)) + ".url"
            If My.Computer.FileSystem.FileExists(shortcutfilelnk) Then
                File.Delete(shortcutfilelnk)
            End If
            If My.Computer.FileSystem.FileExists(shortcutfileurl) Then
                File.Delete(shortcutfileurl)
            End If
            If My.Computer.FileSystem.FileExists(imagefile) Then
                File.Delete(imagefile)
            End If
            LoadEditor()
        End If
    End Sub

    ''' <summary>
    ''' Opens a fixed web address through the shell, which hands it to the default browser.
    ''' </summary>
    Private Sub LikeItDonateHereToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LikeItDonateHereToolStripMenuItem.Click
        'launch link
        Dim link As String = "https://paypal.me/exampledonor?country.x=AU&locale.x=en_AU"
        Dim linkoptions As New ProcessStartInfo With {
            .FileName = link,
            .UseShellExecute = True,
            .CreateNoWindow = False,
            .WorkingDirectory = sliderdir
        }
        Process.Start(linkoptions)
    End Sub
End Class
