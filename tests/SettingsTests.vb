Public Class SettingsTests

    <Fact>
    Public Sub ApplyStartSendsTheSettingsAndSettingsReadsThemBack()
        UI.Run(Sub()
                   Dim memory As String = UI.WriteMemory("'20", 0)
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   main.Button_Disconnect.PerformClick()
                   main.TextBox_SetupTime.Text = "42"
                   main.CheckBox_TestMode.Checked = True
                   main.CheckBox_40SPS.Checked = True
                   main.Button_Apply.PerformClick()
                   Assert.Equal("SETTINGS APPLIED, MAV STARTED", main.Label_Status1.Text)
                   Assert.Equal({"'7C4Q", "'42", "'1"}, File.ReadAllLines(memory).Take(3))
                   Assert.Equal("'40", File.ReadAllLines(memory)(8))
                   ' The boxes are changed first, so the read-back must overwrite them.
                   main.TextBox_SetupTime.Text = ""
                   main.CheckBox_TestMode.Checked = False
                   main.CheckBox_20SPS.Checked = True
                   main.RadioButton_Settings.Checked = True
                   Assert.Equal("42", main.TextBox_SetupTime.Text)
                   Assert.True(main.CheckBox_TestMode.Checked)
                   Assert.True(main.CheckBox_40SPS.Checked)
                   Assert.False(main.CheckBox_20SPS.Checked)
                   Assert.Equal("7C4Q", main.TextBox_DeviceID.Text)
                   Assert.True(main.RadioButton_Main.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub ASetUpTimeThatIsNotAWholeNumberFrom0To100IsNotSent()
        UI.Run(Sub()
                   Dim memory As String = UI.WriteMemory("'20", 0)
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   main.Button_Disconnect.PerformClick()
                   For Each setup_time As String In {"ten", "101"}
                       main.TextBox_SetupTime.Text = setup_time
                       main.Button_Apply.PerformClick()
                       Assert.Equal("'5", File.ReadAllLines(memory)(1))
                       Assert.Equal("", main.Label_Status1.Text)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub TheSampleRatesAreOneChoice()
        UI.Run(Sub()
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   main.CheckBox_40SPS.Checked = True
                   ' Ticking one rate unticks the other, and unticking 40 ticks 20 again, so one
                   ' of the two stays chosen.
                   Assert.False(main.CheckBox_20SPS.Checked)
                   main.CheckBox_40SPS.Checked = False
                   Assert.True(main.CheckBox_20SPS.Checked)
               End Sub)
    End Sub

End Class
