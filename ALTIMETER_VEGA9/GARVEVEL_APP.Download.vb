' Downloads the connected device's memory over USB HID into one text dump and lets the user save
' it to a file. DownloadMemory first checks the link state shown by two buttons. It then builds a
' header, the download time and the user's notes in the shared memorydump field. Next it sends a
' start byte and requests reply lines one at a time in three parts (settings, a first data block,
' the flight record), reading each reply from usbinbuffer after WaitForData. An end-of-record
' reply halts all later requests; otherwise a closing stop byte ends the transfer before the save
' dialog opens.
Imports System.ComponentModel
Imports System.IO
Imports System.Diagnostics
Imports System.Environment
Imports System.IO.Ports
Imports System.Timers
Imports System.Media
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices


Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads and changes memorydump, forced, memory_dl_active and path as well as form controls;
    ''' every byte sent is also written to sw with an "S:" prefix.
    ''' </summary>
    Public Sub DownloadMemory()

        Dim sample_rate As Integer
        ClearStatus()

        'CHECK IF LINK
        If Button_USB.BackColor = Color.Brown Then
            ' Brown on a link button means no link. USB is tested first, so with both links down
            ' only the USB message shows.
            Label_Status1.Text = "USB IS NOT CONNECTED"
            RadioButton_Main.Checked = True
            Exit Sub
        ElseIf Button_VEGA9.BackColor = Color.Brown Then
            Label_Status1.Text = "MAV IS NOT CONNECTED"
            ProgressBar_Main.Visible = False
            RadioButton_Main.Checked = True
            Exit Sub
        End If

        ' The appended null char is removed again, so the label reads DOWNLOAD.
        Label_Status1.Text = ("DOWNLOAD" & vbNullChar).Trim.Replace(Chr(0), "")
        ProgressBar_Main.Minimum = 0
        ' The three loops request at most 36 + 256 + 16096 = 16388 lines, which stays under this
        ' maximum.
        ProgressBar_Main.Maximum = 16400
        ProgressBar_Main.Value = 0
        ProgressBar_Main.Visible = True


        'DESCRIPTION HEAD
        memorydump = "'" & StrDup(77, "*"c) & vbNullChar & vbCrLf
        ' Header lines start with an apostrophe, while data lines in the flight parts start with a
        ' record number, which keeps the two kinds apart in the saved file.
        memorydump = memorydump & "'" & StrDup(77, "*"c) & vbNullChar & vbCrLf
        memorydump = memorydump & "'" & Space(75) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'    GARVEVEL APP - MAV (MICRO ALTIMETER VEGA)" & Space(29) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'    Copyright (C) <2018>  <JOHN Q. SAMPLE>" & Space(33) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'" & Space(75) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'    !!! FREE FOR NONPROFIT USE ONLY !!!" & Space(36) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'    !!! COMMERCIAL USAGE IS STRICTLY PROHIBITED !!!" & Space(24) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'" & Space(75) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'    This software and hardware are free: you can redistribute them and/or  **" & vbNullChar & vbCrLf
        memorydump = memorydump & "'    modify them under the terms of the GNU General Public License as" & Space(7) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'    published by the Free Software Foundation, either version 3 of the" & Space(5) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'    License, or (at your option) any later version." & Space(24) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'" & Space(75) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'    This program and hardware are distributed in the hope that they will" & Space(3) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'    be useful, but WITHOUT ANY WARRANTY; without even the implied warranty **" & vbNullChar & vbCrLf
        memorydump = memorydump & "'    of MERCHANTABILITY or FITNESS FOR A PARTICULAR PURPOSE. See the" & Space(8) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'    GNU General Public License for more details." & Space(27) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'" & Space(75) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'    You should have received a copy of the GNU General Public License" & Space(6) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'    along with this program.  If not, see < http://www.gnu.org/licenses/ > **" & vbNullChar & vbCrLf
        memorydump = memorydump & "'" & Space(75) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "' JOHN Q. SAMPLE" & Space(60) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "' dev@alt.example" & Space(59) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "' www.vario.example" & Space(57) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "' www.blog.vario.example" & Space(52) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'" & Space(75) & "**" & vbNullChar & vbCrLf
        memorydump = memorydump & "'" & StrDup(77, "*"c) & vbNullChar & vbCrLf
        memorydump = memorydump & "'" & StrDup(77, "*"c) & vbNullChar & vbCrLf
        memorydump = memorydump & "'" & vbCrLf

        'DOWNLOAD DATE
        memorydump = memorydump & "'DOWNLOAD DATE" & vbNullChar & vbCrLf
        ' The null char is part of the format string itself, so it is passed to Now.ToString along
        ' with the pattern.
        Dim date_format As String = "dd-MMM-yyyy HH:mm" & vbNullChar
        ' Now gives local time, stamped with day, abbreviated month, year, hours and minutes.
        memorydump = memorydump & "'" & Now.ToString(date_format) & vbCrLf
        memorydump = memorydump & "'" & vbCrLf
        memorydump = memorydump & "'" & vbCrLf
        memorydump = memorydump & "'" & vbCrLf


        'USER NOTES
        memorydump = memorydump & "'ADDITIONAL NOTES TO DATA FILE" & vbNullChar & vbCrLf

        Dim progress_n As Integer
        Dim record_n As Integer
        Dim record_time As Double
        Dim textbox_string_array() As String

        textbox_string_array = TextBox_Notes.Lines
        ' Each line of the notes box becomes its own apostrophe-prefixed line; an empty box adds
        ' nothing.
        If TextBox_Notes.Text <> "" Then
            For i = 0 To UBound(textbox_string_array)
                memorydump = memorydump & "'" & textbox_string_array(i) & vbCrLf
            Next
        End If
        memorydump = memorydump & "'" & vbCrLf
        memorydump = memorydump & "'" & vbCrLf
        memorydump = memorydump & "'" & vbCrLf

        memorydump = memorydump & "'" & StrDup(25, "="c) & vbNullChar & vbCrLf
        ' This banner separates the locally built header from the lines returned by the device.
        memorydump = memorydump & "'|MEMORY DATA STARTS HERE|" & vbNullChar & vbCrLf
        memorydump = memorydump & "'" & StrDup(25, "="c) & vbNullChar & vbCrLf

        ' Every comparison with these markers trims and strips null chars on both sides, so
        ' padding in a reply does not stop a match.
        Dim end_of_record As String = "'===END OF RECORD===" & vbNullChar
        Dim download_text As String = "DOWNLOAD " & vbNullChar
        Dim total_text As String = "/16300" & vbNullChar
        Dim flight_record As String = "'===FLIGHT RECORD===" & vbNullChar

        'START MEMORY DOWNLOAD
        BufferOut(0) = 0
        ' Byte 12 is the start command, written before any line request. BufferOut(0) stays 0 and
        ' is passed as the start of the buffer.
        BufferOut(1) = 12
        sw.WriteLine("S:" & BufferOut(1).ToString & vbCrLf)
        HIDDLLInterface.hidWriteEx(VendorID1, ProductID1, BufferOut(0))
        ' Short pause between the start command and the first line request.
        TimerSleep(5)
        ' forced stays 0 unless a loop meets the end-of-record marker. It decides whether the later
        ' parts run and whether the stop byte is sent after the loops.
        forced = 0
        ' Value 1 marks a running transfer. A request sends 254 only while this equals 2, which
        ' nothing in this method sets.
        memory_dl_active = 1
        progress_n = 0
        DataReceived = False

        'SETTINGS PART
        For j = 0 To 35
            ' Each pass sends one request byte and then waits for exactly one reply line.
            BufferOut(0) = 0
            If memory_dl_active = 2 Then
                BufferOut(1) = 254
            Else
                BufferOut(1) = 255
            End If
            sw.WriteLine("S:" & BufferOut(1).ToString & vbCrLf)
            HIDDLLInterface.hidWriteEx(VendorID1, ProductID1, BufferOut(0))
            WaitForData()
            ' At end of record the marker is kept in the dump and the stop button is disabled.
            ' forced = 1 then skips the later parts and the separate stop command.
            If usbinbuffer.Trim.Replace(Chr(0), "") = end_of_record.Trim.Replace(Chr(0), "") Then
                memorydump = memorydump & usbinbuffer & vbCrLf
                memory_dl_active = 0
                Button_ReadStop.Enabled = False
                TimerSleep(5)
                forced = 1
                Exit For
            End If
            ' Settings replies are stored unchanged, without a record number or time.
            memorydump = memorydump & usbinbuffer & vbCrLf
            ' The ninth settings line sets the flight time step. "'40", padding aside, gives
            ' sample_rate 40. Anything else gives 20, and so does leaving the loop before j = 8.
            If j = 8 Then
                If usbinbuffer.Trim.Replace(Chr(0), "") = "'40" Then
                    sample_rate = 40
                Else
                    sample_rate = 20
                End If
            End If
            ' progress_n runs across all three parts, so the status refreshes at 0, 100, 200 and
            ' so on without restarting between parts.
            If progress_n Mod 100 = 0 Then
                Label_Status1.Text = download_text.Trim.Replace(Chr(0), "") & progress_n.ToString & total_text.Trim.Replace(Chr(0), "")
                ProgressBarIncrease1()
            End If
            progress_n = progress_n + 1
        Next

        'FIRST DATA PART
        record_n = 0
        record_time = 0
        If forced = 0 Then
            For j = 0 To 255
                BufferOut(0) = 0
                If memory_dl_active = 2 Then
                    BufferOut(1) = 254
                Else
                    BufferOut(1) = 255
                End If
                sw.WriteLine("S:" & BufferOut(1).ToString & vbCrLf)
                HIDDLLInterface.hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                WaitForData()
                If usbinbuffer.Trim.Replace(Chr(0), "") = end_of_record.Trim.Replace(Chr(0), "") Then
                    memorydump = memorydump & usbinbuffer & vbCrLf
                    memory_dl_active = 0
                    Button_ReadStop.Enabled = False
                    TimerSleep(5)
                    forced = 1
                    Exit For
                End If
                ' Data lines are number;time;reply, for example "4;1.000;..." for the fifth line;
                ' F3 uses the current culture's decimal separator.
                memorydump = memorydump & record_n.ToString & ";" & record_time.ToString("F3") & ";" & usbinbuffer & vbCrLf
                If progress_n Mod 100 = 0 Then
                    Label_Status1.Text = download_text.Trim.Replace(Chr(0), "") & progress_n.ToString & total_text.Trim.Replace(Chr(0), "")
                    ProgressBarIncrease1()
                End If
                record_n = record_n + 1
                ' Fixed step of 0.25 per line, so record 4 is stamped 1.000 and record 255 is
                ' stamped 63.750.
                record_time = record_time + 0.25
                progress_n = progress_n + 1
            Next
        End If

        If forced = 0 Then
            ' The marker is written only when the first block ended without an end-of-record
            ' reply.
            memorydump = memorydump & flight_record.Trim.Replace(Chr(0), "") & vbCrLf
            ' The stop button is enabled only for the long flight part and is focused so it can be
            ' pressed at once.
            Button_ReadStop.Enabled = True
            Button_ReadStop.Select()

            'FLIGHT RECORD PART
            record_n = 0
            record_time = 0
            ' Up to 16096 lines; an end-of-record reply leaves the loop early.
            For j = 0 To 16095
                BufferOut(0) = 0
                If memory_dl_active = 2 Then
                    BufferOut(1) = 254
                Else
                    BufferOut(1) = 255
                End If
                sw.WriteLine("S:" & BufferOut(1).ToString & vbCrLf)
                HIDDLLInterface.hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                WaitForData()
                If usbinbuffer.Trim.Replace(Chr(0), "") = end_of_record.Trim.Replace(Chr(0), "") Then
                    memorydump = memorydump & usbinbuffer & vbCrLf
                    memory_dl_active = 0
                    Button_ReadStop.Enabled = False
                    TimerSleep(5)
                    forced = 1
                    Exit For
                End If
                ' Same line format as the first block, with numbers and times counted again from
                ' zero.
                memorydump = memorydump & record_n.ToString & ";" & record_time.ToString("F3") & ";" & usbinbuffer & vbCrLf
                If progress_n Mod 100 = 0 Then
                    Label_Status1.Text = download_text.Trim.Replace(Chr(0), "") & progress_n.ToString & total_text.Trim.Replace(Chr(0), "")
                    ProgressBarIncrease1()
                End If
                record_n = record_n + 1
                ' sample_rate 40 gives 0.025 per line and anything else 0.05. Record 200 is
                ' therefore stamped 5.000 or 10.000.
                If sample_rate = 40 Then
                    record_time = record_time + 0.025
                Else
                    record_time = record_time + 0.05
                End If
                progress_n = progress_n + 1
            Next
        End If

        'STOP DOWNLOAD IF NOT STOPPED YET
        If forced = 0 Then
            ' Sent once after a full download with no end-of-record reply; the reply is awaited
            ' but not added to the dump.
            BufferOut(0) = 0
            BufferOut(1) = 254
            sw.WriteLine("S:" & BufferOut(1).ToString & vbCrLf)
            HIDDLLInterface.hidWriteEx(VendorID1, ProductID1, BufferOut(0))
            WaitForData()
            memory_dl_active = 0
            Button_ReadStop.Enabled = False
        End If

        Label_Status1.Text = "DOWNLOAD DONE" & vbNullChar
        ' Half-second pause so the done message is visible before the save dialog appears.
        TimerSleep(500)

        'SAVE DATA FILE
        saveFileDialog1.InitialDirectory = Directory.GetCurrentDirectory() & "\DATA FILES" & vbNullChar
        saveFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' False overwrites an existing file instead of appending to it.
            My.Computer.FileSystem.WriteAllText(saveFileDialog1.FileName, memorydump, False)
        Else
            ' On cancel nothing is written, though memorydump still holds the downloaded text.
            Label_Status1.Text = ""
            ProgressBar_Main.Visible = False
            RadioButton_Main.Checked = True
            Exit Sub
        End If

        ' path keeps the folder of the saved file for the explorer call below.
        path = System.IO.Path.GetDirectoryName(saveFileDialog1.FileName)
        ' Explorer opens only when the message box returns Ok; both branches reset the status
        ' label, progress bar and radio button the same way.
        If MsgBox("FILE SAVED", MsgBoxStyle.Exclamation, "MESSAGE") = MsgBoxResult.Ok Then
            Process.Start("explorer.exe", path)
            Label_Status1.Text = ""
            ProgressBar_Main.Visible = False
            RadioButton_Main.Checked = True
        Else
            Label_Status1.Text = ""
            ProgressBar_Main.Visible = False
            RadioButton_Main.Checked = True
        End If
    End Sub

End Class
