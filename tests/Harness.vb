''' <summary>
''' Starts Form1 as the program does, on a data folder made anew, with a recording xdg-open first on
''' PATH in place of the desktop's handler. Modal dialogs are answered from a timer.
''' </summary>
Public MustInherit Class Harness
    Implements IDisposable

    Protected Const Data As String = "/usr/share/SliderPlus/"
    Protected Shared ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "sliderplus-tests") + "/"
    ' What the program handed to the shell, a line each.
    Protected Shared ReadOnly ShellLog As String = Work + "shell.log"
    ' Each dialog answered, as "caption: message".
    Protected ReadOnly Dialogs As New List(Of String)
    Protected ReadOnly Window As Form1
    Private ReadOnly pending As New Queue(Of String)
    Private WithEvents answerer As New Timer With {.Interval = 200}

    Protected Sub New()
        If Directory.Exists(Data) Then Directory.Delete(Data, True)
        If Directory.Exists(Work) Then Directory.Delete(Work, True)
        Directory.CreateDirectory(Work + "bin")
        WriteScript(Work + "bin/xdg-open", "echo ""$1"" >> " + ShellLog)
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        If Not searchPath.StartsWith(Work) Then Environment.SetEnvironmentVariable("PATH", Work + "bin:" + searchPath)
        Window = New Form1()
        Window.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        answerer.Dispose()
        Window.Dispose()
    End Sub

    Protected Shared Sub WriteScript(file As String, body As String)
        IO.File.WriteAllText(file, "#!/bin/sh" + vbLf + body + vbLf)
        System.Diagnostics.Process.Start("chmod", "+x " + file).WaitForExit()
    End Sub

    ''' <summary>Lets the program run (its timer ticks) until the condition holds or time is up.</summary>
    Protected Shared Function WaitFor(condition As Func(Of Boolean), seconds As Double) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return condition()
    End Function

    ''' <summary>Clicks a button and gives the program a moment, as a user's next click would.</summary>
    Protected Shared Sub Click(button As Button)
        button.PerformClick()
        WaitFor(Function() False, 0.2)
    End Sub

    Protected Function Ended() As Boolean
        Return Not Application.OpenForms.Cast(Of Form).Contains(Window)
    End Function

    Protected Shared Function Shell() As String()
        Return If(File.Exists(ShellLog), File.ReadAllLines(ShellLog), {})
    End Function

    ''' <summary>
    ''' Answers the next dialogs in turn, as a user would: a button's text clicks that button; a path is
    ''' typed as the file name and opened.
    ''' </summary>
    Protected Sub Answer(ParamArray answers As String())
        Array.ForEach(answers, AddressOf pending.Enqueue)
        answerer.Start()
    End Sub

    Private Sub AnswerNext(sender As Object, e As EventArgs) Handles answerer.Tick
        Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot Window AndAlso f.Visible)
        If dialog Is Nothing Then Return
        If pending.Count = 1 Then answerer.Stop()
        Dim reply As String = pending.Dequeue()
        Dim message = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dialogs.Add(dialog.Text + ": " + If(message Is Nothing, "", message.GetValue(dialog)))
        If reply.StartsWith("/") Then
            dialog.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = reply
            reply = "Open"
        End If
        dialog.Controls.OfType(Of Button).First(Function(b) b.Text = reply).PerformClick()
    End Sub

    ''' <summary>Writes a Windows shortcut (Shell Link format) to a target with a working directory.</summary>
    Protected Shared Sub WriteLnk(file As String, target As String, workingDirectory As String)
        Using w As New BinaryWriter(IO.File.Create(file))
            ' Header: size, class id, flags HasLinkInfo, HasWorkingDir and IsUnicode; the rest zero.
            w.Write(&H4C) : w.Write(New Guid("00021401-0000-0000-C000-000000000046").ToByteArray()) : w.Write(&H92) : w.Write(New Byte(51) {})
            ' LinkInfo with a local base path and an empty common path suffix.
            Dim local As Byte() = Encoding.Default.GetBytes(target)
            w.Write(&H1C + local.Length + 2) : w.Write(&H1C) : w.Write(1) : w.Write(0) : w.Write(&H1C) : w.Write(0) : w.Write(&H1C + local.Length + 1)
            w.Write(local) : w.Write(New Byte(1) {})
            w.Write(CShort(workingDirectory.Length)) : w.Write(Encoding.Unicode.GetBytes(workingDirectory))
        End Using
    End Sub
End Class
