''' <summary>
''' Checks plotting from data files that UI.WriteDataFile writes the way a download saves them, with
''' signature rows 0.25 s apart and flight rows 0.05 s apart. A file is loaded through
''' RadioButton_OpenFile and the open dialog, or straight through OpenDataFile. Button_PLOT then
''' fills the charts and result labels from the file and from the filter and axis boxes. The
''' expected numbers are worked from the given altitudes, so they show how the forward moving
''' average, the caps and the axis limits act.
''' </summary>
Public Class PlotTests

    <Fact>
    Public Sub OpenFileAndPlotShowTheApogeeItsTimeAndTheFlight()
        UI.Run(Sub()
                   Dim data_file As String = UI.WriteDataFile({0, 1, 2}, UI.Triangle())
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   UI.Answer("Open|" & data_file)
                   main.RadioButton_OpenFile.Checked = True
                   ' The text box shows the file as read, minus the null characters of the header
                   ' lines.
                   Assert.Equal(File.ReadAllLines(data_file).Select(Function(line) line.Replace(vbNullChar, "")), main.TextBox_Data.Lines)
                   Assert.Equal("LOADED 3 SIGNATURE AND 41 FLIGHT LINES", main.Label_Status1.Text)
                   main.Button_PLOT.PerformClick()
                   ' Filter1 is 4: row 18 averages 180, 190, 200 and 190.
                   Assert.Equal("ALmax=190.0m", main.Label_ALmax.Text)
                   ' Averaged forward over 4 rows, rows 18 and 19 both give 190 while row 20 gives
                   ' 185; the first, row 18, sets the time 18 × 0.05 = 0.9 s.
                   Assert.Equal("Tasc=0.9s", main.Label_Tasc.Text)
                   ' 41 flight lines give 40 chart points.
                   Assert.Equal(40, main.Chart_ALT.Series("ALT").Points.Count)
                   Assert.Equal(0.9, main.Chart_ALT.Series("ALT").Points(18).XValue)
                   Assert.Equal(190, UI.YValues(main.Chart_ALT, "ALT")(18))
                   ' Signature altitudes 0, 1 and 2, averaged over the rows that remain: (0+1+2)/3
                   ' = 1, (1+2)/2 = 1.5, then 2.
                   Assert.Equal({1, 1.5, 2}, UI.YValues(main.Chart_SIG, "SIG"))
                   Assert.True(main.RadioButton_Main.Checked)
                   ' A second file replaces the first.
                   main.OpenDataFile(UI.WriteDataFile({0}, {}))
                   main.Button_PLOT.PerformClick()
                   ' One signature row and no flight rows leave one SIG point and an empty ALT
                   ' chart, so nothing of the first file remains.
                   Assert.Single(main.Chart_SIG.Series("SIG").Points)
                   Assert.Empty(main.Chart_ALT.Series("ALT").Points)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheMovingAverageTakesTheRowsThatRemainNearTheEnd()
        UI.Run(Sub()
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   main.OpenDataFile(UI.WriteDataFile({100, 104, 108, 112, 116}, {}))
                   main.Button_PLOT.PerformClick()
                   ' Measured from the first row's 100: (100+104+108+112)/4 = 106 gives 6, then
                   ' the averages 110, 112, 114 and 116 give 10, 12, 14 and 16.
                   Assert.Equal({6, 10, 12, 14, 16}, UI.YValues(main.Chart_SIG, "SIG"))
                   ' Filter1 of more rows than the table holds.
                   main.TextBox_FilterFactor.Text = "300"
                   main.Button_PLOT.PerformClick()
                   ' Every window now runs to the end; row 0 averages all five altitudes to 108,
                   ' giving 8.
                   Assert.Equal({8, 10, 12, 14, 16}, UI.YValues(main.Chart_SIG, "SIG"))
                   ' Temperatures, 20 − altitude/100, run from 19 down to 18.84; row 0 averages
                   ' all five to 18.92, row 1 the last four to 18.9.
                   Assert.Equal({18.92, 18.9, 18.88, 18.86, 18.84}, UI.YValues(main.Chart_SIG, "SIGT"))
                   ' Filter1 of 0 averages each row with itself only.
                   main.TextBox_FilterFactor.Text = "0"
                   main.Button_PLOT.PerformClick()
                   ' The raw altitudes less 100.
                   Assert.Equal({0, 4, 8, 12, 16}, UI.YValues(main.Chart_SIG, "SIG"))
               End Sub)
    End Sub

    <Fact>
    Public Sub AMotorFlightGivesApogeePeakSpeedBurnoutAndAverageG()
        UI.Run(Sub()
                   ' 150 m/s² for 2 s, then a coast under gravity, 20 samples a second.
                   Dim flight = Enumerable.Range(0, 700).Select(Function(n) Math.Round(If(n <= 40, 75 * (n * 0.05) ^ 2, 300 + 300 * (n * 0.05 - 2) - 4.9 * (n * 0.05 - 2) ^ 2), 2))
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   main.OpenDataFile(UI.WriteDataFile({0}, flight))
                   main.Button_PLOT.PerformClick()
                   ' The speed reaches zero 300/9.8 ≈ 30.6 s after burnout, at t ≈ 32.6 s, where
                   ' 300 + 300 × 30.61 − 4.9 × 30.61² ≈ 4891.8 m.
                   Assert.Equal("ALmax=4891.8m", main.Label_ALmax.Text)
                   Assert.Equal("Tasc=32.6s", main.Label_Tasc.Text)
                   Assert.Equal("Vmas=296m/s", main.Label_Vmas.Text)
                   ' 150 m/s² over 9.8 is about 15.3, shown as 15g.
                   Assert.Equal("Gmax=15g", main.Label_Gmax.Text)
                   Assert.Equal("Gavg=10g", main.Label_Gavg.Text)
                   ' The labelled points for peak acceleration, burnout and top speed lie at
                   ' indexes 3, 38 and 39.
                   Assert.Equal("G max", main.Chart_ALT.Series("ALT").Points(3).Label)
                   Assert.Equal("Burn Out", main.Chart_ALT.Series("ALT").Points(38).Label)
                   Assert.Equal("V max", main.Chart_ALT.Series("ALT").Points(39).Label)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheFiltersCapSpeedAndAcceleration()
        UI.Run(Sub()
                   ' A 300 m spike at row 10 makes the speed and acceleration jump; a filter
                   ' factor of 1 keeps the average from smoothing it away.
                   Dim flight = UI.Triangle().Select(Function(altitude, n) If(n = 10, altitude + 300, altitude))
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   main.OpenDataFile(UI.WriteDataFile({0}, flight))
                   main.TextBox_FilterFactor.Text = "1"
                   main.Button_PLOT.PerformClick()
                   Assert.True(UI.YValues(main.Chart_VEL, "VEL").Max() > 250)
                   Assert.True(UI.YValues(main.Chart_ACC, "ACC").Select(AddressOf Math.Abs).Max() > 30)
                   ' The speed cap bounds the VEL chart's highest value and the acceleration cap
                   ' the ACC chart's size in either sign.
                   main.TextBox_FilterSpeed.Text = "250"
                   main.TextBox_FilterAcceleration.Text = "30"
                   main.Button_PLOT.PerformClick()
                   Assert.True(UI.YValues(main.Chart_VEL, "VEL").Max() <= 250)
                   Assert.True(UI.YValues(main.Chart_ACC, "ACC").Select(AddressOf Math.Abs).Max() <= 30)
               End Sub)
    End Sub

    <Fact>
    Public Sub YLimitsHoldOnTheSelectedTabAndScaleAutomaticallyElsewhere()
        UI.Run(Sub()
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   main.OpenDataFile(UI.WriteDataFile({0, 1}, UI.Triangle()))
                   main.TabControl1.SelectedIndex = 2
                   main.TextBox_Ymin.Text = "-50"
                   main.Button_PLOT.PerformClick()
                   ' Only the selected tab's chart takes the entered limit; ALT keeps NaN, which
                   ' leaves its axis scaling automatically.
                   Assert.Equal(-50, main.Chart_PRE.ChartAreas("PRE").AxisY.Minimum)
                   Assert.Equal(0, main.Chart_PRE.ChartAreas("PRE").AxisY.Maximum)
                   Assert.True(Double.IsNaN(main.Chart_ALT.ChartAreas("ALT").AxisY.Maximum))
                   main.TextBox_Ymin.Text = ""
                   main.Button_PLOT.PerformClick()
                   ' Clearing the box returns the axis to automatic scaling, and all 40 points are
                   ' still plotted.
                   Assert.True(Double.IsNaN(main.Chart_PRE.ChartAreas("PRE").AxisY.Minimum))
                   Assert.Equal(40, main.Chart_PRE.Series("PRE").Points.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub WrongEntriesLeaveTheChartsEmptyAndTheEntryCleared()
        UI.Run(Sub()
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   main.OpenDataFile(UI.WriteDataFile({0, 1}, UI.Triangle()))
                   ' Ymin, Ymax, Xmin, Xmax, and the boxes then left empty.
                   For Each entry As String() In {({"1.5", "", "", "", "Ymin"}), ({"", "x", "", "", "Ymax"}), ({"10", "5", "", "", "YminYmax"}),
                                                  ({"", "", "-1", "", "Xmin"}), ({"", "", "a", "", "Xmin"}), ({"", "", "", "9.5", "Xmax"}),
                                                  ({"", "", "20", "10", "XminXmax"}), ({"", "", "", "40", "XminXmax"})}
                       main.TextBox_Ymin.Text = entry(0)
                       main.TextBox_Ymax.Text = entry(1)
                       main.TextBox_Xmin.Text = entry(2)
                       main.TextBox_Xmax.Text = entry(3)
                       ' A refused entry stops the plot, so the ALT chart stays empty.
                       main.Button_PLOT.PerformClick()
                       Assert.Empty(main.Chart_ALT.Series("ALT").Points)
                       Dim boxes() As TextBox = {main.TextBox_Ymin, main.TextBox_Ymax, main.TextBox_Xmin, main.TextBox_Xmax}
                       For n As Integer = 0 To 3
                           ' Name.Substring(8) drops "TextBox_", leaving Ymin, Ymax, Xmin or Xmax;
                           ' a box named in the fifth item is expected cleared, every other box
                           ' keeps what was typed, e.g. Xmax "40" alone clears both X boxes.
                           Assert.Equal(If(entry(4).Contains(boxes(n).Name.Substring(8)), "", entry(n)), boxes(n).Text)
                       Next
                   Next
               End Sub)
    End Sub

End Class
