' Stand-in for HIDDLLInterface, the USB HID library (a Windows DLL that can't be had here), and for
' the MAV behind it: a device, so a plain stand-in. The MAV's memory is the text file that the
' environment variable MAV_MEMORY names; while no such file exists, the device is unplugged.
' The file's layout, one answer a line:
'   lines 1 to 36    the settings lines, each beginning with an apostrophe: line 1 the device ID
'                    ('7C4Q), line 2 the set-up time in minutes ('5), line 3 test mode ('0 or '1),
'                    line 9 the sample rate ('20 or '40); the other settings lines are free
'   lines 37 to 292  the 256 pre-flight lines, five ';'-separated values each
'   then             up to 16096 flight lines, five ';'-separated values each
' The commands, in byte 1 of the report (byte 0 is 0):
'   1    answers settings line 1, the device ID
'   3    erases the pre-flight and flight lines and answers "6"
'   5    writes bytes 2, 3 and 4 of the report (set-up time, test mode, sample rate 20 or 40) into
'        settings lines 2, 3 and 9, starts the MAV and answers "6"
'   12   opens the memory dump at line 1, with no answer
'   255  answers the next line of the dump, or "'===END OF RECORD===" after the last one
'   254  stops the dump and answers "'===END OF RECORD==="
' An answer is one text line in bytes 1 to 64 of a report, padded with zeros.
Public Module HIDDLLInterface

    Public Const NOTIFY_PLUGGED As Integer = 1
    Public Const NOTIFY_UNPLUGGED As Integer = 2
    Public Const NOTIFY_READ As Integer = 3

    Private Const END_OF_RECORD As String = "'===END OF RECORD==="

    Private Declare Sub CopyMemory Lib "libc" Alias "memcpy" (ByRef dest As Byte, ByRef src As Byte, ByVal count As IntPtr)

    Private host As Control
    Private notify As Action(Of Integer)
    Private WithEvents poll As New Timer With {.Interval = 500}
    Private plugged As Boolean
    Private dump() As String
    Private dump_line As Integer
    Private answer As String = ""

    ''' <summary>
    ''' Hands NOTIFY_PLUGGED, NOTIFY_UNPLUGGED and NOTIFY_READ to handler, on the thread of form.
    ''' </summary>
    Public Function ConnectToHID(ByVal form As Control, ByVal handler As Action(Of Integer)) As Boolean
        host = form
        notify = handler
        plugged = False
        poll.Start()
        poll_Tick(Nothing, Nothing)
        Return True
    End Function

    Private Sub poll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles poll.Tick
        If host.IsDisposed Or plugged = File.Exists(MemoryFile()) Then Return
        plugged = Not plugged
        host.BeginInvoke(notify, If(plugged, NOTIFY_PLUGGED, NOTIFY_UNPLUGGED))
    End Sub

    Private Function MemoryFile() As String
        Return Environment.GetEnvironmentVariable("MAV_MEMORY")
    End Function

    Private Sub Reply(ByVal text As String)
        answer = text
        host.BeginInvoke(notify, NOTIFY_READ)
    End Sub

    ''' <summary>Sends the 65-byte report that begins at buffer.</summary>
    Public Sub hidWriteEx(ByVal vendorID As Integer, ByVal productID As Integer, ByRef buffer As Byte)
        Dim report(64) As Byte
        Dim memory() As String
        CopyMemory(report(0), buffer, New IntPtr(65))
        If Not File.Exists(MemoryFile()) Then Return
        Select Case report(1)
            Case 1
                Reply(File.ReadAllLines(MemoryFile())(0))
            Case 3
                File.WriteAllLines(MemoryFile(), File.ReadAllLines(MemoryFile()).Take(36))
                Reply("6")
            Case 5
                memory = File.ReadAllLines(MemoryFile())
                memory(1) = "'" & report(2)
                memory(2) = "'" & report(3)
                memory(8) = "'" & report(4)
                File.WriteAllLines(MemoryFile(), memory)
                Reply("6")
            Case 12
                dump = File.ReadAllLines(MemoryFile())
                dump_line = 0
            Case 255
                If dump IsNot Nothing AndAlso dump_line < dump.Length Then
                    Reply(dump(dump_line))
                    dump_line += 1
                Else
                    Reply(END_OF_RECORD)
                End If
            Case 254
                dump = Nothing
                Reply(END_OF_RECORD)
        End Select
    End Sub

    ''' <summary>Copies the last answer's 65-byte report to buffer and the bytes after it.</summary>
    Public Sub hidRead(ByVal vendorID As Integer, ByVal productID As Integer, ByRef buffer As Byte)
        Dim report(64) As Byte
        System.Text.Encoding.ASCII.GetBytes(answer, 0, Math.Min(answer.Length, 64), report, 1)
        CopyMemory(buffer, report(0), New IntPtr(65))
    End Sub

End Module
