''' <summary>
''' Stand-in for Windows Script Host's COM library (IWshRuntimeLibrary), which needs COM. Only what
''' Form1 calls: WshShell.CreateShortcut gives the TargetPath and WorkingDirectory read from the .lnk
''' file itself (the Shell Link binary format).
''' </summary>
Namespace Global.IWshRuntimeLibrary
    Public Class WshShell
        Public Function CreateShortcut(PathLink As String) As IWshShortcut
            Return New IWshShortcut(IO.File.ReadAllBytes(PathLink))
        End Function
    End Class

    Public Class IWshShortcut
        Public ReadOnly Property TargetPath As String = ""
        Public ReadOnly Property WorkingDirectory As String = ""

        Friend Sub New(data As Byte())
            Dim flags As Integer = BitConverter.ToInt32(data, &H14)
            ' The header is 0x4C bytes; an ID list, when present, follows with its size first.
            Dim pos As Integer = &H4C
            If (flags And &H1) <> 0 Then pos += 2 + BitConverter.ToUInt16(data, pos)
            If (flags And &H2) <> 0 Then
                ' LinkInfo: its flag 1 says it holds a local base path, at the offset at byte 16.
                If (BitConverter.ToInt32(data, pos + 8) And 1) <> 0 Then
                    Dim start As Integer = pos + BitConverter.ToInt32(data, pos + 16)
                    TargetPath = Text.Encoding.Default.GetString(data, start, Array.IndexOf(data, CByte(0), start) - start)
                End If
                pos += BitConverter.ToInt32(data, pos)
            End If
            ' String data: name, relative path, then working directory, each as a character count
            ' and characters, in UTF-16 where the IsUnicode flag (0x80) is set.
            Dim unicode As Boolean = (flags And &H80) <> 0
            For Each flag In {&H4, &H8, &H10}
                If (flags And flag) <> 0 Then
                    Dim count As Integer = BitConverter.ToUInt16(data, pos)
                    If flag = &H10 Then
                        WorkingDirectory = If(unicode, Text.Encoding.Unicode.GetString(data, pos + 2, count * 2), Text.Encoding.Default.GetString(data, pos + 2, count))
                    End If
                    pos += 2 + If(unicode, count * 2, count)
                End If
            Next
        End Sub
    End Class
End Namespace
