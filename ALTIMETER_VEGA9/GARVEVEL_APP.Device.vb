' Drives a main window that talks to an altimeter device over USB HID. Each job writes a one-byte
' command into the output report, then pumps Windows messages until the HID callback fills
' usbinbuffer with the device's zero-terminated text answer, or one second passes. The connection
' state is held only in the back colours of the USB and MAV buttons, which LinkDown, the connect
' button and Vega8Disconnected read and set. Menu radio buttons start reading settings,
' downloading or formatting memory, or opening a file, and each job checks RadioButton_Main again
' so the same item can be picked once more. Other handlers save screenshots, reset the form and
' swap tooltip languages.
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.IO
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The vendor and product IDs are passed to each hidRead and hidWriteEx call here to pick the
    ''' device.
    ''' </summary>
    Const VendorID1 As Integer = &H1781
    Const ProductID1 As Integer = &H7DC
    ''' <summary>
    ''' A VB array declared with (64) has 65 elements, 0 to 64. Byte 0 is the report ID and is kept
    ''' 0, byte 1 is the command, and bytes 2 and up are arguments.
    ''' </summary>
    Dim BufferOut(64) As Byte
    ''' <summary>
    ''' The report is read into this array starting at element 0, and the answer text is taken from
    ''' bytes 1 to 64.
    ''' </summary>
    Dim BufferIn(64) As Byte

    ''' <summary>
    ''' Log writer opened on Load. SendCommand, FormatMemory and Vega8Disconnected all write to it.
    ''' </summary>
    Dim sw As StreamWriter
    ''' <summary>
    ''' The last answer text from the device. HID_Event sets it, and WaitForData empties it on a
    ''' timeout.
    ''' </summary>
    Dim usbinbuffer As String
    ''' <summary>
    ''' Handshake flag: HID_Event sets it, WaitForData waits on it and clears it, and SendCommand
    ''' clears it before writing so an earlier answer cannot end the next wait.
    ''' </summary>
    Dim DataReceived As Boolean
    ''' <summary>
    ''' Shown by Vega8Disconnected in the status text and in the log.
    ''' </summary>
    Dim fail_pos As Integer

    Dim dummy As String

    Dim window, i, j, k As Integer
    Dim Xmin, Xmax, Ymin, Ymax As Integer
    Dim tempf, tempft, tempfp, time_step, acc_filter, vel_filter As Double
    Dim zero_cross, active_flight As Integer
    ''' <summary>
    ''' Each array declared with (1) holds two values, at indices 0 and 1.
    ''' </summary>
    Dim altmax(1), altvmax(1), altgmax(1), vasc(1), vmaxasc(1), tasc(1), vdesc(1), vmaxdesc(1), tdesc(1), gmax(1), tgmax(1), gavg(1), burnout(1) As Double
    Dim dt_signature As New DataTable
    Dim dt_flight As New DataTable
    Dim memorydump As String
    ''' <summary>
    ''' Button_ReadStop treats 1 as a running download and sets 2 to ask it to stop; with any other
    ''' value the button reads the settings again.
    ''' </summary>
    Dim memory_dl_active As Integer
    Dim forced As Integer
    Dim path As String
    Dim saveFileDialog1 As New SaveFileDialog
    ''' <summary>
    ''' Filled on Load, before any language file is applied, so EN can bring back the designer's
    ''' tips.
    ''' </summary>
    Dim english_tips As New Dictionary(Of Control, String)

    ''' <summary>
    ''' Its Tick handler stops it, and TimerSleep uses Enabled as its wait flag.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer


    Private Sub GARVEVEL_APP_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The log of every command byte sent, in the program folder.
        sw = New StreamWriter(New FileStream(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LOG.txt"), FileMode.Append, FileAccess.Write, FileShare.ReadWrite))
        ' AutoFlush makes each log line reach the file at once, so the log stays complete even if
        ' the app ends abruptly.
        sw.AutoFlush = True
        ' The 7 fields of a data-file line, then the 6 columns that PLOT fills.
        For n As Integer = 0 To 12
            dt_signature.Columns.Add()
            dt_flight.Columns.Add()
        Next
        ' The designer's texts, for RESET ALL, and its English tips, for EN.
        For Each c As Control In Controls
            ' Reset All copies Tag back into text boxes and labels. Controls only lists direct
            ' children, so controls inside containers are not covered here or by the tips below.
            c.Tag = c.Text
            english_tips(c) = ToolTip1.GetToolTip(c)
        Next
        ClearStatus()
        ' Registers HID_Event for the library's read, plug and other notifications. This comes
        ' last, after the log and the tables are ready.
        HIDDLLInterface.ConnectToHID(Me, AddressOf HID_Event)
    End Sub

    Private Sub GARVEVEL_APP_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' Only I AGREE answers OK. I DISAGREE also closes this window itself, which Mono ignores while
        ' the dialog keeps the window disabled.
        If DisclaimerForm.ShowDialog(Me) <> DialogResult.OK Then Close()
    End Sub

    Public Sub ClearStatus()
        Label_Status1.Text = ""
        ProgressBar_Main.Visible = False
    End Sub

    ' The menu items run their job when they become checked; each job checks RadioButton_Main again.
    Private Sub RadioButton_Menu_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton_Settings.CheckedChanged, RadioButton_DownloadMemory.CheckedChanged, RadioButton_FormatMemory.CheckedChanged, RadioButton_OpenFile.CheckedChanged
        ' CheckedChanged also fires when an item loses its check, as happens when a job checks
        ' RadioButton_Main. Returning here keeps that from running a job a second time.
        If Not CType(sender, RadioButton).Checked Then
            Exit Sub
        ElseIf sender Is RadioButton_Settings Then
            ReadSettings()
        ElseIf sender Is RadioButton_DownloadMemory Then
            DownloadMemory()
        ElseIf sender Is RadioButton_FormatMemory Then
            FormatMemory()
        Else
            ' RadioButton_OpenFile is the only remaining sender in the Handles list.
            OpenFile()
        End If
    End Sub

    '------- USB link ------------------------------

    Private Sub HID_Event(ByVal message As Integer)
        If message = HIDDLLInterface.NOTIFY_READ Then
            ' The answer's text ends at the first zero byte of the report.
            HIDDLLInterface.hidRead(VendorID1, ProductID1, BufferIn(0))
            ' GetString covers bytes 1 to 64, and Split keeps only the text before the first zero.
            ' For example, bytes "'40" followed by zeros give "'40". If there is no zero, all 64
            ' characters are kept.
            usbinbuffer = System.Text.Encoding.ASCII.GetString(BufferIn, 1, 64).Split(Chr(0))(0)
            DataReceived = True
        ElseIf message = HIDDLLInterface.NOTIFY_PLUGGED Then
            Button_USB.BackColor = Color.Green
            Button_USB.Text = "USB IS CONNECTED"
        Else
            Button_USB.BackColor = Color.Brown
            Button_USB.Text = "USB IS NOT CONNECTED"
        End If
    End Sub

    ''' <summary>
    ''' Pumps messages until the receiving code sets DataReceived, or for 1 s, after which usbinbuffer
    ''' is empty. DataReceived is cleared for the next answer.
    ''' </summary>
    Sub WaitForData()
        Dim start As Date = Now
        ' DoEvents lets the HID notification run on the UI thread during the wait. Clicks can also
        ' run, so handlers may re-enter here.
        While Not DataReceived And (Now - start).TotalMilliseconds < 1000
            Application.DoEvents()
        End While
        ' An empty usbinbuffer is the timeout signal that every caller tests.
        If Not DataReceived Then usbinbuffer = ""
        DataReceived = False
    End Sub

    Sub SendCommand(ByVal command As Byte)
        ' Bytes 2 and up keep what the last caller stored, so a command that needs arguments must
        ' set them first, as Button_Apply does before command 5.
        BufferOut(0) = 0
        BufferOut(1) = command
        DataReceived = False
        ' WriteLine adds its own line break after vbCrLf, so command 12 is logged as "S:12"
        ' followed by a blank line.
        sw.WriteLine("S:" & BufferOut(1).ToString & vbCrLf)
        HIDDLLInterface.hidWriteEx(VendorID1, ProductID1, BufferOut(0))
    End Sub

    ''' <summary>Says in the status label which link is down, if one is.</summary>
    Function LinkDown() As Boolean
        ' Brown means down and Green means up; these colours are the only record of link state.
        If Button_USB.BackColor = Color.Brown Then
            Label_Status1.Text = "USB IS NOT CONNECTED"
        ElseIf Button_VEGA9.BackColor = Color.Brown Then
            Label_Status1.Text = "MAV IS NOT CONNECTED"
        Else
            Return False
        End If
        Return True
    End Function

    ' CONNECT asks the MAV for its device ID (command 1); DISCONNECT sets all back to not connected.
    Private Sub Button_Disconnect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Disconnect.Click
        ClearStatus()
        ' The button's text is what tells connect from disconnect.
        If Button_Disconnect.Text = "DISCONNECT" Then
            Button_VEGA9.BackColor = Color.Brown
            Button_VEGA9.Text = "MAV IS NOT CONNECTED"
            TextBox_DeviceID.Text = ""
            Button_Disconnect.Text = "CONNECT"
        ElseIf Button_USB.BackColor = Color.Brown Then
            Label_Status1.Text = "USB IS NOT CONNECTED"
        Else
            SendCommand(1)
            WaitForData()
            ' An empty answer means the one-second wait ran out.
            If usbinbuffer = "" Then
                Vega8Disconnected()
            Else
                Button_VEGA9.BackColor = Color.Green
                Button_VEGA9.Text = "MAV IS CONNECTED"
                ' Leading apostrophes are stripped, so "'1234" shows as "1234".
                TextBox_DeviceID.Text = usbinbuffer.TrimStart("'"c)
                Button_Disconnect.Text = "DISCONNECT"
            End If
        End If
    End Sub

    '------- Settings ------------------------------

    ''' <summary>
    ''' Reads the first 9 settings lines of the memory dump: 1 device ID, 2 set-up time, 3 test mode,
    ''' 9 sample rate.
    ''' </summary>
    Public Sub ReadSettings()
        ' Nine slots, 0 to 8, one for each settings line.
        Dim settings(8) As String
        ClearStatus()
        Button_ReadStop.Enabled = True
        If Not LinkDown() Then
            ' Command 12 starts the read, and the short sleep gives the device time before the
            ' first request.
            SendCommand(12)
            TimerSleep(5)
            For n As Integer = 0 To 8
                ' Each 255 asks for the next line, and its answer is stored in order.
                SendCommand(255)
                WaitForData()
                settings(n) = usbinbuffer
            Next
            ' Command 254 ends the read. Its answer is waited for but not used.
            SendCommand(254)
            WaitForData()
            ' Only the ninth line is tested: if the last request timed out, the whole read is
            ' treated as a failed link.
            If settings(8) = "" Then
                Vega8Disconnected()
            Else
                TextBox_DeviceID.Text = settings(0).TrimStart("'"c)
                TextBox_SetupTime.Text = settings(1).TrimStart("'"c)
                ' Test mode is on only for the exact text "'1".
                CheckBox_TestMode.Checked = settings(2) = "'1"
                ' Trim allows padding, so "'40 " selects 40 SPS. Any other value unchecks it,
                ' which checks 20 SPS through the paired handlers.
                CheckBox_40SPS.Checked = settings(8).Trim = "'40"
                Label_Status1.Text = "SETTINGS READ"
            End If
        End If
        RadioButton_Main.Checked = True
    End Sub

    Private Sub Button_ReadStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_ReadStop.Click
        If memory_dl_active = 1 Then
            memory_dl_active = 2
        Else
            ReadSettings()
        End If
    End Sub

    ' The two sample rates are one choice.
    Private Sub CheckBox_20SPS_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox_20SPS.CheckedChanged
        ' Each handler sets the other box to the opposite value. The second change writes a value
        ' the first box already has, so no further event fires and the pair settles.
        CheckBox_40SPS.Checked = Not CheckBox_20SPS.Checked
    End Sub

    Private Sub CheckBox_40SPS_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox_40SPS.CheckedChanged
        CheckBox_20SPS.Checked = Not CheckBox_40SPS.Checked
    End Sub

    ' Sends set-up time, test mode and sample rate in bytes 2 to 4 of command 5, which starts the MAV.
    Private Sub Button_Apply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Apply.Click
        Dim setup_time As Integer
        ClearStatus()
        ' OrElse skips the range test when parsing fails. The range 0 to 100 fits in a byte, so
        ' storing it in BufferOut(2) cannot overflow.
        If Not Integer.TryParse(TextBox_SetupTime.Text, setup_time) OrElse setup_time < 0 OrElse setup_time > 100 Then
            ' A new balloon is made on each bad entry and shown for 2500 ms, 80 pixels above the
            ' text box.
            Dim toolTip = New ToolTip()
            toolTip.IsBalloon = True
            toolTip.UseFading = True
            toolTip.ToolTipIcon = ToolTipIcon.[Error]
            toolTip.ToolTipTitle = "WRONG VALUE"
            toolTip.Show("Set-up time is a whole number from 0 to 100", TextBox_SetupTime, New Point(0, -80), 2500)
        ElseIf Not LinkDown() Then
            BufferOut(2) = setup_time
            BufferOut(3) = If(CheckBox_TestMode.Checked, 1, 0)
            BufferOut(4) = If(CheckBox_40SPS.Checked, 40, 20)
            SendCommand(5)
            WaitForData()
            ' The device answers exactly "6" for success; FormatMemory uses the same test.
            If usbinbuffer <> "6" Then
                Vega8Disconnected()
            Else
                Label_Status1.Text = "SETTINGS APPLIED, MAV STARTED"
            End If
        End If
        RadioButton_Main.Checked = True
    End Sub

    '------- Screenshot, reset, tip language ------------------------------

    Private Sub Button_Screenshot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Screenshot.Click
        Dim folder As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SCREENSHOTS")
        Dim file_name As String
        Dim n As Integer = 0
        Directory.CreateDirectory(folder)
        ' Picks the lowest unused number. With SCREENSHOT_1 and SCREENSHOT_2 present, it writes
        ' SCREENSHOT_3.
        Do
            n = n + 1
            file_name = System.IO.Path.Combine(folder, "SCREENSHOT_" & n & ".jpg")
        Loop While File.Exists(file_name)
        Using picture As New Bitmap(Width, Height)
            Using g As Graphics = Graphics.FromImage(picture)
                ' Copies the screen area under the form at its outer size, so any window lying on
                ' top is captured too.
                g.CopyFromScreen(Location, Point.Empty, Size)
            End Using
            Dim parameters As New EncoderParameters(1)
            ' JPEG quality 90 on the 0 to 100 scale.
            parameters.Param(0) = New EncoderParameter(System.Drawing.Imaging.Encoder.Quality, 90L)
            picture.Save(file_name, GetEncoderInfo(ImageFormat.Jpeg), parameters)
        End Using
        Label_Status1.Text = "SAVED " & file_name
    End Sub

    Private Sub Button_ResetAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_ResetAll.Click
        dt_signature.Rows.Clear()
        dt_flight.Rows.Clear()
        For Each c As Control In Controls
            ' The device ID is kept. The status label is also reset to its designer text, and
            ' ClearStatus then empties it.
            If (TypeOf c Is TextBox Or TypeOf c Is Label) And c IsNot TextBox_DeviceID Then c.Text = c.Tag
        Next
        ' Only the points are cleared; the series and chart settings stay.
        For Each chart As Chart In {Chart_ALT, Chart_SIG, Chart_PRE, Chart_VEL, Chart_ACC, Chart_TMP}
            For Each line As Series In chart.Series
                line.Points.Clear()
            Next
        Next
        ClearStatus()
    End Sub

    Private Sub Button_EN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_EN.Click
        For Each c As Control In english_tips.Keys
            ToolTip1.SetToolTip(c, english_tips(c))
        Next
    End Sub

    ' A tip file holds one tip a line: the control's name, "=", the tip with "\n" for each line break.
    Private Sub Button_Language_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_BG.Click, Button_INT.Click
        Dim file_name As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, If(sender Is Button_BG, "TIPS_BG.txt", "TIPS_IN.txt"))
        If Not File.Exists(file_name) Then
            Label_Status1.Text = "NO LANGUAGE FILE " & System.IO.Path.GetFileName(file_name)
            Exit Sub
        End If
        For Each line As String In File.ReadAllLines(file_name)
            ' The split is limited to two parts, so a tip may itself contain "=".
            Dim parts() As String = line.Split(New Char() {"="c}, 2)
            ' Lines without "=", or naming a control that is not a direct child, are skipped.
            ' Controls not named in the file keep their current tip.
            If parts.Length = 2 AndAlso Controls.ContainsKey(parts(0)) Then
                ToolTip1.SetToolTip(Controls(parts(0)), parts(1).Replace("\n", vbCrLf))
            End If
        Next
    End Sub

    '------- Format memory ------------------------------

    Public Sub FormatMemory()

        Dim response As MsgBoxResult

        ClearStatus()

        dummy = "'*****************************************************************************" & vbCrLf & "'*****************************************************************************" & vbCrLf & "'                                                                           **" & vbCrLf & "'    GARVEVEL APP - MAV (MICRO ALTIMETER VEGA)                             **" & vbCrLf & "'    Copyright (C) <2018>  <QUALARIX FENDATO>                                 **" & vbCrLf & "'                                                                           **" & vbCrLf & "'    !!! FREE FOR NONPROFIT USE ONLY !!!                                    **" & vbCrLf & "'    !!! COMMERCIAL USAGE IS STRICTLY PROHIBITED !!!                        **" & vbCrLf & "'                                                                           **" & vbCrLf & "'    This software and hardware are free: you can redistribute them and/or  **" & vbCrLf & "'    modify them under the terms of the GNU General Public License as       **" & vbCrLf & "'    published by the Free Software Foundation, either version 3 of the     **" & vbCrLf & "'    License, or (at your option) any later version.                        **" & vbCrLf & "'                                                                           **" & vbCrLf & "'    This program and hardware are distributed in the hope that they will   **" & vbCrLf & "'    be useful, but WITHOUT ANY WARRANTY; without even the implied warranty **" & vbCrLf & "'    of MERCHANTABILITY or FITNESS FOR A PARTICULAR PURPOSE. See the        **" & vbCrLf & "'    GNU General Public License for more details.                           **" & vbCrLf & "'                                                                           **" & vbCrLf & "'    You should have received a copy of the GNU General Public License      **" & vbCrLf & "'    along with this program.  If not, see < http://www.gnu.org/licenses/ > **" & vbCrLf & "'                                                                           **" & vbCrLf & "' QUALARIX FENDATO                                                            **" & vbCrLf & "' mav@rkt.example                                                           **" & vbCrLf & "' www.rockt.example                                                         **" & vbCrLf & "' www.blog.rockt.example                                                    **" & vbCrLf & "'                                                                           **" & vbCrLf & "'*****************************************************************************" & vbCrLf & "'*****************************************************************************" & vbCrLf

        ' Same checks as LinkDown, written inline.
        If Button_USB.BackColor = Color.Brown Then
            Label_Status1.Text = "USB IS NOT CONNECTED"
            RadioButton_Main.Checked = True
        ElseIf Button_VEGA9.BackColor = Color.Brown Then
            Label_Status1.Text = "MAV IS NOT CONNECTED"
            ProgressBar_Main.Visible = False
            RadioButton_Main.Checked = True
        Else

            response = MsgBox("FORMAT MEMORY - ARE YOU SURE", MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, "ATTENTION")
            If response = MsgBoxResult.Cancel Then
                Label_Status1.Text = ""
                RadioButton_Main.Checked = True
            Else
                Label_Status1.Text = "FORMATTING MEMORY"
                ProgressBar_Main.Minimum = 0
                ' Timer1 adds 1 every 100 ms up to 80, so the bar fills in about 8 s and then
                ' stays full.
                ProgressBar_Main.Maximum = 80
                ProgressBar_Main.Value = 0
                ProgressBar_Main.Visible = True
                Timer1.Interval = 100
                Timer1.Start()
                TimerSleep(5)
                ' Sends command 3 inline, with the same steps as SendCommand.
                BufferOut(0) = 0
                BufferOut(1) = 3
                DataReceived = False
                sw.WriteLine("S:" + BufferOut(1).ToString & vbCrLf)
                HIDDLLInterface.hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                TimerSleep(5)
                ' After a 5 ms pause, the answer is awaited for at most one second.
                WaitForData()

                If usbinbuffer <> "6" Then
                    Vega8Disconnected()
                    Timer1.Stop()
                    RadioButton_Main.Checked = True
                    ProgressBar_Main.Visible = False

                Else
                    Timer1.Stop()
                    Label_Status1.Text = "FORMAT DONE"
                    ' "FORMAT DONE" stays for about one second while messages keep being
                    ' processed.
                    TimerSleep(1000)
                    Label_Status1.Text = ""
                    RadioButton_Main.Checked = True
                    ProgressBar_Main.Visible = False

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Marks only the MAV link as down. The Button_Disconnect text is left as it is.
    ''' </summary>
    Public Sub Vega8Disconnected()
        Button_VEGA9.BackColor = Color.Brown
        Button_VEGA9.Text = "MAV IS NOT CONNECTED"
        ProgressBar_Main.Visible = False
        ' Shows the failure position, for example "CONNECTION FAIL 0", and writes it to the log.
        Label_Status1.Text = "CONNECTION FAIL " + fail_pos.ToString
        sw.WriteLine("'MAV DISCONNECTED FAIL POSITION: " + fail_pos.ToString & vbCrLf)

        dummy = "'*****************************************************************************" & vbCrLf & "'*****************************************************************************" & vbCrLf & "'                                                                           **" & vbCrLf & "'    GARVEVEL APP - MAV (MICRO ALTIMETER VEGA)                             **" & vbCrLf & "'    Copyright (C) <2018>  <QUALARIX FENDATO>                                 **" & vbCrLf & "'                                                                           **" & vbCrLf & "'    !!! FREE FOR NONPROFIT USE ONLY !!!                                    **" & vbCrLf & "'    !!! COMMERCIAL USAGE IS STRICTLY PROHIBITED !!!                        **" & vbCrLf & "'                                                                           **" & vbCrLf & "'    This software and hardware are free: you can redistribute them and/or  **" & vbCrLf & "'    modify them under the terms of the GNU General Public License as       **" & vbCrLf & "'    published by the Free Software Foundation, either version 3 of the     **" & vbCrLf & "'    License, or (at your option) any later version.                        **" & vbCrLf & "'                                                                           **" & vbCrLf & "'    This program and hardware are distributed in the hope that they will   **" & vbCrLf & "'    be useful, but WITHOUT ANY WARRANTY; without even the implied warranty **" & vbCrLf & "'    of MERCHANTABILITY or FITNESS FOR A PARTICULAR PURPOSE. See the        **" & vbCrLf & "'    GNU General Public License for more details.                           **" & vbCrLf & "'                                                                           **" & vbCrLf & "'    You should have received a copy of the GNU General Public License      **" & vbCrLf & "'    along with this program.  If not, see < http://www.gnu.org/licenses/ > **" & vbCrLf & "'                                                                           **" & vbCrLf & "' QUALARIX FENDATO                                                            **" & vbCrLf & "' mav@rkt.example                                                           **" & vbCrLf & "' www.rockt.example                                                         **" & vbCrLf & "' www.blog.rockt.example                                                    **" & vbCrLf & "'                                                                           **" & vbCrLf & "'*****************************************************************************" & vbCrLf & "'*****************************************************************************" & vbCrLf

    End Sub


    Public Sub ProgressBarIncrease()
        ' The step is skipped at the maximum, so the bar stops full instead of throwing.
        If ProgressBar_Main.Value < ProgressBar_Main.Maximum Then
            ProgressBar_Main.Value = ProgressBar_Main.Value + 1
        End If
    End Sub

    Public Sub ProgressBarIncrease1()
        ' Steps by 100 only while the value is below Maximum − 100. With Maximum 1000 it goes 0,
        ' 100 … 900 and stays at 900.
        If ProgressBar_Main.Value < ProgressBar_Main.Maximum - 100 Then
            ProgressBar_Main.Value = ProgressBar_Main.Value + 100
        End If
    End Sub

    ''' <summary>
    ''' Linear search for the encoder whose FormatID equals the format's Guid. Returns Nothing when
    ''' no encoder matches.
    ''' </summary>
    Private Shared Function GetEncoderInfo(ByVal format As ImageFormat) As ImageCodecInfo
        Dim j As Integer
        Dim encoders As ImageCodecInfo()
        encoders = ImageCodecInfo.GetImageEncoders
        j = 0
        Do While (j < encoders.Length)
            If (encoders(j).FormatID = format.Guid) Then
                Return encoders(j)
            End If
            j = (j + 1)
        Loop
        Return Nothing
    End Function


    '------- Timers Progress bar ------------------------------

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ProgressBarIncrease()
    End Sub

    'internal timer
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Stop()
    End Sub

    ''' <summary>
    ''' Waits by running the message loop until Timer2's Tick stops it, so the UI and HID
    ''' notifications stay live. The Windows timer is coarse, so a 5 ms wait can last longer, and
    ''' other handlers can run during it.
    ''' </summary>
    Sub TimerSleep(ByVal time As Integer)
        Timer2.Interval = time
        Timer2.Start()

        While (Timer2.Enabled)
            Application.DoEvents()
        End While

    End Sub

End Class
