Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome

''' <summary>The slider page that the running program writes, in Debian's headless Chromium.</summary>
Public Class PageTests
    Inherits Harness

    <Fact>
    Public Sub PageMovesTheSelectionAndAPictureStartsItsRecord()
        ' Turned off first, so the watchdog cannot end the program while the browser starts up,
        ' which can take longer than fifteen quiet ticks.
        Window.DisableWatchdogToolStripMenuItem.PerformClick()
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        ' The profile sits under the work folder, so each new harness deletes it and every run
        ' starts with a fresh browser.
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--no-first-run", "--disable-background-networking",
                             "--disable-component-update", "--disable-sync", "--user-data-dir=" + Work + "chromium")
        Using browser As New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
            browser.Navigate().GoToUrl("file://" + Data + "slider/slider.html")
            Dim selected = Function() browser.FindElement(By.CssSelector("#carousel .selected")).GetAttribute("id")
            ' The written page marks record 4 as selected, so the carousel opens centred there.
            Assert.Equal("item_4", selected())
            browser.FindElement(By.Id("next")).Click()
            Assert.Equal("item_5", selected())
            Assert.Equal({"prevLeftSecond", "prev", "next", "nextRightSecond", "hideLeft", "hideRight"},
                         {"item_3", "item_4", "item_6", "item_7", "item_2", "item_8"}.Select(Function(id) browser.FindElement(By.Id(id)).GetAttribute("class")))
            browser.FindElement(By.Id("prev")).Click()
            Assert.Equal("item_4", selected())
            For i = 1 To 10 : browser.FindElement(By.Id("next")).Click() : Next
            ' Ten clicks from item_4 would reach item_14, but only ten items exist, so the
            ' selection stops at item_10 and does not wrap.
            Assert.Equal("item_10", selected())

            ' Record 8's picture: the running program hands its URL to the shell.
            For i = 1 To 2 : browser.FindElement(By.Id("prev")).Click() : Next
            ' Two steps back from item_10 centre item_8. The first log line is the page opened at
            ' start, so the picture's URL arrives as the second.
            browser.FindElement(By.CssSelector("#item_8 img")).Click()
            Assert.True(WaitFor(Function() Shell().Length = 2, 5))
            Assert.Equal("https://www.mono-project.com/", Shell()(1))

            ' The heartbeat: wd.html is read again within a few seconds.
            File.SetLastAccessTime(Data + "slider/wd.html", New Date(2000, 1, 1))
            ' An old access time is set first, so any later read of the file by the open page
            ' shows up as a newer year.
            Assert.True(WaitFor(Function() File.GetLastAccessTime(Data + "slider/wd.html").Year > 2000, 5))
        End Using
    End Sub
End Class
