Public Class LinkTests

    <Fact>
    Public Sub ConnectShowsTheDeviceIdAndDisconnectSetsItBack()
        UI.Run(Sub()
                   ' No flight lines are needed: only the device ID in the first settings line is
                   ' read here.
                   UI.WriteMemory("'20", 0)
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   ' StartMain pumped messages, so the plug notice that ConnectToHID posts has
                   ' reached the window before any click.
                   Assert.Equal("USB IS CONNECTED", main.Button_USB.Text)
                   main.Button_Disconnect.PerformClick()
                   Assert.Equal("7C4Q", main.TextBox_DeviceID.Text)
                   Assert.Equal("MAV IS CONNECTED", main.Button_VEGA9.Text)
                   Assert.Equal("DISCONNECT", main.Button_Disconnect.Text)
                   ' The same button, now labelled DISCONNECT, disconnects and clears the ID.
                   main.Button_Disconnect.PerformClick()
                   Assert.Equal("", main.TextBox_DeviceID.Text)
                   Assert.Equal(Color.Brown, main.Button_VEGA9.BackColor)
                   Assert.Equal("CONNECT", main.Button_Disconnect.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub DownloadSavesTheMemoryNumberedAndTimedWithTheNotes()
        UI.Run(Sub()
                   ' Three flight lines make the memory 36 settings, 256 pre-flight and 3 flight
                   ' lines, 295 in all.
                   Dim memory() As String = File.ReadAllLines(UI.WriteMemory("'20", 3))
                   Dim data_file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   main.Button_Disconnect.PerformClick()
                   main.TextBox_Notes.Text = "FIRST FLIGHT"
                   ' The save dialog gets the file name typed in before its button is pressed, and
                   ' the next dialog gets OK.
                   UI.Answer("Save|" & data_file, "OK")
                   main.RadioButton_DownloadMemory.Checked = True
                   UI.WaitAnswered()
                   Dim saved() As String = File.ReadAllLines(data_file)
                   ' The saved file opens with lines of its own, such as the notes, so offsets are
                   ' counted from the device ID line, the first memory line.
                   Dim start As Integer = Array.IndexOf(saved, memory(0))
                   Assert.Contains("'FIRST FLIGHT", saved)
                   Assert.Equal(memory.Take(36), saved.Skip(start).Take(36))
                   ' memory(40) is pre-flight row 4 (40 − 36); rows are 0.25 s apart, so it is
                   ' saved with "4;1.000;" in front.
                   Assert.Equal("4;1.000;" & memory(40), saved(start + 40))
                   ' 36 settings lines plus 256 pre-flight lines put the flight marker at offset
                   ' 292.
                   Assert.Equal("'===FLIGHT RECORD===", saved(start + 292))
                   ' Flight row 2 is memory(294) and lands at 295, after the marker and rows 0 and
                   ' 1; at 20 samples a second its time is 2 × 0.05 = 0.100 s.
                   Assert.Equal("2;0.100;" & memory(294), saved(start + 295))
                   ' With three flight rows at offsets 293 to 295, the end marker follows at 296.
                   Assert.Equal("'===END OF RECORD===", saved(start + 296))
                   ' A finished device job sets the window back to the main radio button.
                   Assert.True(main.RadioButton_Main.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub FormatEmptiesTheMemoryOfAllButItsSettings()
        UI.Run(Sub()
                   Dim memory As String = UI.WriteMemory("'20", 3)
                   Dim data_file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
                   Dim status As New List(Of String)
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   ' The label may show other text by the time the format click returns, so every
                   ' text it takes is kept for the check.
                   AddHandler main.Label_Status1.TextChanged, Sub() status.Add(main.Label_Status1.Text)
                   main.Button_Disconnect.PerformClick()
                   UI.Answer("OK")
                   main.RadioButton_FormatMemory.Checked = True
                   Assert.Contains("FORMAT DONE", status)
                   UI.Answer("Save|" & data_file, "OK")
                   main.RadioButton_DownloadMemory.Checked = True
                   UI.WaitAnswered()
                   Dim saved() As String = File.ReadAllLines(data_file)
                   ' Command 3 keeps only the first 36 lines of the memory file.
                   Assert.Equal(36, File.ReadAllLines(memory).Length)
                   Assert.Contains("'SETTING36", saved)
                   ' What remains are settings lines and markers, all beginning with an
                   ' apostrophe.
                   Assert.All(saved, Sub(line) Assert.StartsWith("'", line))
                   ' The dump ends in the pre-flight part, so the flight part is not asked for.
                   Assert.DoesNotContain("'===FLIGHT RECORD===", saved)
               End Sub)
    End Sub

    <Fact>
    Public Sub ASampleRateLinePaddedWithSpacesStillMeans40()
        UI.Run(Sub()
                   UI.WriteMemory("'40 ", 2)
                   Dim data_file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   main.Button_Disconnect.PerformClick()
                   main.RadioButton_Settings.Checked = True
                   Assert.True(main.CheckBox_40SPS.Checked)
                   UI.Answer("Save|" & data_file, "OK")
                   main.RadioButton_DownloadMemory.Checked = True
                   UI.WaitAnswered()
                   Dim saved() As String = File.ReadAllLines(data_file)
                   ' Flight row 1, two lines after the marker, is timed 1/40 = 0.025 s.
                   Assert.StartsWith("1;0.025;", saved(Array.IndexOf(saved, "'===FLIGHT RECORD===") + 2))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeviceJobsSayWhichLinkIsDown()
        UI.Run(Sub()
                   Environment.SetEnvironmentVariable("MAV_MEMORY", Nothing)
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   main.RadioButton_DownloadMemory.Checked = True
                   Assert.Equal("USB IS NOT CONNECTED", main.Label_Status1.Text)
                   main.Button_Disconnect.PerformClick()
                   Assert.Equal("USB IS NOT CONNECTED", main.Label_Status1.Text)
                   main.RadioButton_Settings.Checked = True
                   Assert.Equal("USB IS NOT CONNECTED", main.Label_Status1.Text)
                   UI.WriteMemory("'20", 0)
                   UI.Pump(600)
                   main.RadioButton_FormatMemory.Checked = True
                   Assert.Equal("MAV IS NOT CONNECTED", main.Label_Status1.Text)
                   main.TextBox_SetupTime.Text = "5"
                   main.Button_Apply.PerformClick()
                   Assert.Equal("MAV IS NOT CONNECTED", main.Label_Status1.Text)
                   ' A job refused for a missing link still returns the window to the main radio
                   ' button.
                   Assert.True(main.RadioButton_Main.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub AMavThatDoesNotAnswerIsDisconnected()
        UI.Run(Sub()
                   Dim memory As String = UI.WriteMemory("'20", 0)
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   ' The file is gone before the click, so hidWriteEx returns without posting any
                   ' answer to the connect command.
                   File.Delete(memory)
                   main.Button_Disconnect.PerformClick()
                   Assert.Equal("CONNECTION FAIL 0", main.Label_Status1.Text)
                   Assert.Equal("MAV IS NOT CONNECTED", main.Button_VEGA9.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub StopEndsADownloadAt40SamplesASecond()
        UI.Run(Sub()
                   ' 3000 flight lines at 40 samples a second keep the download running long
                   ' enough for the stopper to act.
                   UI.WriteMemory("'40", 3000)
                   Dim data_file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   ' Made on the UI thread, this timer ticks while the download pumps messages; it
                   ' presses Stop once the number read from the status text's tenth character on
                   ' reaches 300.
                   Dim stopper As New Timer With {.Interval = 1}
                   AddHandler stopper.Tick, Sub()
                                                If Val(Mid(main.Label_Status1.Text, 10)) >= 300 Then
                                                    stopper.Stop()
                                                    main.Button_ReadStop.PerformClick()
                                                End If
                                            End Sub
                   main.Button_Disconnect.PerformClick()
                   UI.Answer("Save|" & data_file, "OK")
                   stopper.Start()
                   main.RadioButton_DownloadMemory.Checked = True
                   UI.WaitAnswered()
                   Dim saved() As String = File.ReadAllLines(data_file)
                   Dim flight As Integer = Array.IndexOf(saved, "'===FLIGHT RECORD===")
                   Assert.StartsWith("1;0.025;", saved(flight + 2))
                   Assert.Equal("'===END OF RECORD===", saved.Last())
                   ' Between 10 and 2000 lines after the marker means flight data was saved, yet
                   ' the download ended well short of the 3000 flight lines.
                   Assert.InRange(saved.Length - flight, 10, 2000)
                   ' Once the download stops, its Stop button is disabled again.
                   Assert.False(main.Button_ReadStop.Enabled)
               End Sub)
    End Sub

End Class
