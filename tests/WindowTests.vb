''' <summary>
''' Checks the window's own buttons. The screenshot button saves a JPEG of the window's size into a
''' SCREENSHOTS folder beside the program. ResetAll returns data, notes, filter factor, labels and
''' charts to their start values. The language buttons swap every tooltip, with INT reading a
''' TIPS_IN.txt file beside the program.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub ScreenshotSavesTheWindowAsANewJpeg()
        UI.Run(Sub()
                   Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SCREENSHOTS")
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   ' Counted before the clicks; the folder may not exist yet.
                   Dim before As Integer = If(Directory.Exists(folder), Directory.GetFiles(folder).Length, 0)
                   ' Each test's window opens further down the screen; the screenshot needs it all on it.
                   main.Location = Point.Empty
                   main.Button_Screenshot.PerformClick()
                   ' Two quick clicks must make two files, so each screenshot takes a new name.
                   main.Button_Screenshot.PerformClick()
                   ' The newest file by write time is the second screenshot.
                   Dim newest As String = Directory.GetFiles(folder).OrderBy(Function(f) File.GetLastWriteTime(f)).Last()
                   Assert.Equal(before + 2, Directory.GetFiles(folder).Length)
                   Using picture As Image = Image.FromFile(newest)
                       Assert.Equal(Imaging.ImageFormat.Jpeg, picture.RawFormat)
                       ' The picture covers exactly the window, so the window must lie fully on
                       ' screen.
                       Assert.Equal(main.Size, picture.Size)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ResetAllPutsTheWindowBackToItsStart()
        UI.Run(Sub()
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   main.OpenDataFile(UI.WriteDataFile({0, 1}, UI.Triangle()))
                   main.TextBox_Notes.Text = "NOTE"
                   main.TextBox_FilterFactor.Text = "8"
                   main.Button_PLOT.PerformClick()
                   main.Button_ResetAll.PerformClick()
                   Assert.Equal("", main.TextBox_Data.Text)
                   Assert.Equal("", main.TextBox_Notes.Text)
                   ' "4" is the filter factor's start value, the one PlotTests rely on.
                   Assert.Equal("4", main.TextBox_FilterFactor.Text)
                   Assert.Equal("ALmax=", main.Label_ALmax.Text)
                   Assert.Equal("", main.Label_Status1.Text)
                   Assert.Empty(main.Chart_ALT.Series("ALT").Points)
                   Assert.Empty(main.Chart_SIG.Series("SIGT").Points)
                   ' Plotting after the reset finds no data left to draw.
                   main.Button_PLOT.PerformClick()
                   Assert.Empty(main.Chart_SIG.Series("SIG").Points)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheTipLanguageButtonsSwitchEveryTip()
        UI.Run(Sub()
                   Dim custom As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TIPS_IN.txt")
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   main.Button_BG.PerformClick()
                   Assert.Equal("Натиснете, за да начертаете графиките за съответните величини.", main.ToolTip1.GetToolTip(main.Button_PLOT))
                   Assert.Equal("Максимална височина.", main.ToolTip1.GetToolTip(main.Label_ALmax))
                   main.Button_EN.PerformClick()
                   Assert.Equal("Press to plot the chart for the corresponding metrics.", main.ToolTip1.GetToolTip(main.Button_PLOT))
                   ' "\n" is written as two characters, which INT turns into a line break, as the
                   ' vbCrLf in the check shows.
                   File.WriteAllLines(custom, {"Button_PLOT=PLOT\nPRESS"})
                   main.Button_INT.PerformClick()
                   Assert.Equal("PLOT" & vbCrLf & "PRESS", main.ToolTip1.GetToolTip(main.Button_PLOT))
                   ' With the file gone, INT reports it missing and leaves the English tips in
                   ' place.
                   File.Delete(custom)
                   main.Button_EN.PerformClick()
                   main.Button_INT.PerformClick()
                   Assert.Equal("NO LANGUAGE FILE TIPS_IN.txt", main.Label_Status1.Text)
                   Assert.Equal("Press to plot the chart for the corresponding metrics.", main.ToolTip1.GetToolTip(main.Button_PLOT))
               End Sub)
    End Sub

End Class
