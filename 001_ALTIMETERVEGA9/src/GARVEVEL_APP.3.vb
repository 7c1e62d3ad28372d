Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.IO
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    Const VendorID1 As Integer = &H1781
    Const ProductID1 As Integer = &H7DC
    Dim BufferOut() As Byte

    Dim sw As StreamWriter
    Dim usbinbuffer As String
    Dim DataReceived As Boolean
    Dim fail_pos As Integer

    Dim dummy As String

    Friend WithEvents Timer2 As System.Windows.Forms.Timer


    Public Sub FormatMemory()

        Dim response As MsgBoxResult

        ClearStatus()

        dummy = "'*****************************************************************************" & vbCrLf & "'*****************************************************************************" & vbCrLf & "'                                                                           **" & vbCrLf & "'    GARVEVEL APP - MAV (MICRO ALTIMETER VEGA)                             **" & vbCrLf & "'    Copyright (C) <2018>  <QUALARIX FENDATO>                                 **" & vbCrLf & "'                                                                           **" & vbCrLf & "'    !!! FREE FOR NONPROFIT USE ONLY !!!                                    **" & vbCrLf & "'    !!! COMMERCIAL USAGE IS STRICTLY PROHIBITED !!!                        **" & vbCrLf & "'                                                                           **" & vbCrLf & "'    This software and hardware are free: you can redistribute them and/or  **" & vbCrLf & "'    modify them under the terms of the GNU General Public License as       **" & vbCrLf & "'    published by the Free Software Foundation, either version 3 of the     **" & vbCrLf & "'    License, or (at your option) any later version.                        **" & vbCrLf & "'                                                                           **" & vbCrLf & "'    This program and hardware are distributed in the hope that they will   **" & vbCrLf & "'    be useful, but WITHOUT ANY WARRANTY; without even the implied warranty **" & vbCrLf & "'    of MERCHANTABILITY or FITNESS FOR A PARTICULAR PURPOSE. See the        **" & vbCrLf & "'    GNU General Public License for more details.                           **" & vbCrLf & "'                                                                           **" & vbCrLf & "'    You should have received a copy of the GNU General Public License      **" & vbCrLf & "'    along with this program.  If not, see < http://www.gnu.org/licenses/ > **" & vbCrLf & "'                                                                           **" & vbCrLf & "' QUALARIX FENDATO                                                            **" & vbCrLf & "' mav@rkt.example                                                           **" & vbCrLf & "' www.rockt.example                                                         **" & vbCrLf & "' www.blog.rockt.example                                                    **" & vbCrLf & "'                                                                           **" & vbCrLf & "'*****************************************************************************" & vbCrLf & "'*****************************************************************************" & vbCrLf

        ' A brown BackColor marks a link as down. Vega8Disconnected sets it on the device button,
        ' so after a failed format later calls stop in the next branch without asking the user
        ' again.
        If Button_USB.BackColor = Color.Brown Then
            Label_Status1.Text = "USB IS NOT CONNECTED"
            RadioButton_Main.Checked = True
        ElseIf Button_VEGA9.BackColor = Color.Brown Then
            Label_Status1.Text = "MAV IS NOT CONNECTED"
            ProgressBar_Main.Visible = False
            RadioButton_Main.Checked = True
        Else

            ' Cancel only clears the status. Nothing is sent to the device unless the user presses
            ' OK.
            response = MsgBox("FORMAT MEMORY - ARE YOU SURE", CType(MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, MsgBoxStyle), "ATTENTION")
            If response = MsgBoxResult.Cancel Then
                Label_Status1.Text = ""
                RadioButton_Main.Checked = True
            Else
                Label_Status1.Text = "FORMATTING MEMORY"
                ProgressBar_Main.Minimum = 0
                ' At one step per 100 ms tick, the bar fills in about 8 s (80 steps) and then
                ' stays full until Timer1 stops.
                ProgressBar_Main.Maximum = 80
                ProgressBar_Main.Value = 0
                ProgressBar_Main.Visible = True
                Timer1.Interval = 100
                Timer1.Start()
                ' The 5 ms wait lets the UI settle and Timer1 start before the blocking exchange.
                TimerSleep(5)
                BufferOut(0) = 0
                ' Byte 1 is the command sent to the device; the log line below records it as
                ' "S:3".
                BufferOut(1) = 3
                ' Reset before sending, so a flag left from an earlier exchange is not taken as
                ' this reply.
                DataReceived = False
                ' Logged before the write, so the log shows the attempt even if the device never
                ' answers.
                sw.WriteLine("S:" + BufferOut(1).ToString & vbCrLf)
                HIDDLLInterface.hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                TimerSleep(5)
                WaitForData()

                ' Only the reply "6" counts as success. Any other content, including an empty
                ' buffer, takes the disconnect path.
                If usbinbuffer <> "6" Then
                    Vega8Disconnected()
                    ' Timer1 is stopped on both paths. Otherwise it would keep ticking the bar
                    ' after the exchange ends.
                    Timer1.Stop()
                    RadioButton_Main.Checked = True
                    ProgressBar_Main.Visible = False

                Else
                    Timer1.Stop()
                    Label_Status1.Text = "FORMAT DONE"
                    ' Keeps "FORMAT DONE" visible for about a second while the form stays
                    ' responsive.
                    TimerSleep(1000)
                    Label_Status1.Text = ""
                    ' Every exit path re-checks RadioButton_Main, so the selection returns to it
                    ' however the format ends.
                    RadioButton_Main.Checked = True
                    ProgressBar_Main.Visible = False

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Marks the device as down in the UI and in the log. fail_pos is reported as it stands; this
    ''' method does not change it.
    ''' </summary>
    Public Sub Vega8Disconnected()
        Button_VEGA9.BackColor = Color.Brown
        Button_VEGA9.Text = "MAV IS NOT CONNECTED"
        ProgressBar_Main.Visible = False
        Label_Status1.Text = "CONNECTION FAIL " + fail_pos.ToString
        sw.WriteLine("'MAV DISCONNECTED FAIL POSITION: " + fail_pos.ToString & vbCrLf)

        dummy = "'*****************************************************************************" & vbCrLf & "'*****************************************************************************" & vbCrLf & "'                                                                           **" & vbCrLf & "'    GARVEVEL APP - MAV (MICRO ALTIMETER VEGA)                             **" & vbCrLf & "'    Copyright (C) <2018>  <QUALARIX FENDATO>                                 **" & vbCrLf & "'                                                                           **" & vbCrLf & "'    !!! FREE FOR NONPROFIT USE ONLY !!!                                    **" & vbCrLf & "'    !!! COMMERCIAL USAGE IS STRICTLY PROHIBITED !!!                        **" & vbCrLf & "'                                                                           **" & vbCrLf & "'    This software and hardware are free: you can redistribute them and/or  **" & vbCrLf & "'    modify them under the terms of the GNU General Public License as       **" & vbCrLf & "'    published by the Free Software Foundation, either version 3 of the     **" & vbCrLf & "'    License, or (at your option) any later version.                        **" & vbCrLf & "'                                                                           **" & vbCrLf & "'    This program and hardware are distributed in the hope that they will   **" & vbCrLf & "'    be useful, but WITHOUT ANY WARRANTY; without even the implied warranty **" & vbCrLf & "'    of MERCHANTABILITY or FITNESS FOR A PARTICULAR PURPOSE. See the        **" & vbCrLf & "'    GNU General Public License for more details.                           **" & vbCrLf & "'                                                                           **" & vbCrLf & "'    You should have received a copy of the GNU General Public License      **" & vbCrLf & "'    along with this program.  If not, see < http://www.gnu.org/licenses/ > **" & vbCrLf & "'                                                                           **" & vbCrLf & "' QUALARIX FENDATO                                                            **" & vbCrLf & "' mav@rkt.example                                                           **" & vbCrLf & "' www.rockt.example                                                         **" & vbCrLf & "' www.blog.rockt.example                                                    **" & vbCrLf & "'                                                                           **" & vbCrLf & "'*****************************************************************************" & vbCrLf & "'*****************************************************************************" & vbCrLf

    End Sub


    Public Sub ProgressBarIncrease()
        ' Capped at Maximum, so extra ticks after the bar is full do nothing and cannot raise an
        ' out-of-range error.
        If ProgressBar_Main.Value < ProgressBar_Main.Maximum Then
            ProgressBar_Main.Value = ProgressBar_Main.Value + 1
        End If
    End Sub

    Public Sub ProgressBarIncrease1()
        ' Steps by 100 only while the bar is at least 100 below Maximum, so Value never goes past
        ' Maximum.
        If ProgressBar_Main.Value < ProgressBar_Main.Maximum - 100 Then
            ProgressBar_Main.Value = ProgressBar_Main.Value + 100
        End If
    End Sub

    ''' <summary>
    ''' Linear search of the installed encoders. It returns Nothing when no encoder matches the
    ''' format's Guid, so callers must check the result.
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
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Timer2.Stop()
    End Sub

    ''' <summary>
    ''' Blocks for about time milliseconds without freezing the form: it pumps messages until Timer2
    ''' is no longer enabled. The value must be at least 1, because Timer.Interval rejects zero or
    ''' negative values.
    ''' </summary>
    Sub TimerSleep(ByVal time As Integer)
        Timer2.Interval = time
        Timer2.Start()

        While (Timer2.Enabled)
            ' Other UI events, including Timer1 ticks and button clicks, are handled during the
            ' wait.
            Application.DoEvents()
        End While

    End Sub

End Class
