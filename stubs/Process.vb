''' <summary>
''' Stand-in for the Windows shell's "open this file or URL" (Process.Start with UseShellExecute=True),
''' which Mono on Linux does not carry out. Form1's Process.Start binds to this class: a shell request
''' goes to xdg-open (Debian's xdg-utils) with the path's backslashes made slashes, and every other
''' request goes on unchanged to System.Diagnostics.Process.Start.
''' </summary>
Public Class Process
    Public Shared Function Start(startInfo As ProcessStartInfo) As System.Diagnostics.Process
        If startInfo.UseShellExecute Then
            Return System.Diagnostics.Process.Start(New ProcessStartInfo("xdg-open", """" + startInfo.FileName.Replace("\", "/") + """") With {.UseShellExecute = False})
        End If
        Return System.Diagnostics.Process.Start(startInfo)
    End Function
End Class
