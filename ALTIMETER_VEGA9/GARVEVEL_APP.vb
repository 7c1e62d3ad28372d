' Reads an altimeter's text log into two tables and, when Plot is clicked, turns them into charts
' and flight figures. Rows before the "'===FLIGHT RECORD===" marker go into dt_signature and rows
' after it go into dt_flight. OpenFile picks the file and hands it to OpenDataFile, which fills
' columns 0 to 6. Button_PLOT_Click must run after that, because it derives columns 7 to 12 from
' those raw columns. Each click rebuilds columns 7 onward from the raw columns, so repeated plots
' with other filter settings start again from the loaded data.
Imports System.IO.Ports
Imports System.Globalization
Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the axis and interval boxes, smooths both tables, derives speed and acceleration
    ''' for the flight, applies the optional spike filters, computes the summary figures and redraws
    ''' every chart. A rejected input shows a balloon tip, clears the offending box and leaves the
    ''' method at once, after the charts have already been emptied.
    ''' </summary>
    Private Sub Button_PLOT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PLOT.Click
        Try
            ' The sign is dropped, 0 counts as 1, and non-integer text falls back to 1, which
            ' averages each row with itself only.
            window = Math.Max(1, Math.Abs(Integer.Parse(TextBox_FilterFactor.Text)))
        Catch ex As Exception
            window = 1
            TextBox_FilterFactor.Text = 1
        End Try
        ' Every series is emptied first because the plotting loops address points by position
        ' (Points(i), Points(j)), and that position matches the row being drawn only when each
        ' series starts empty.
        Chart_SIG.Series("SIG").Points.Clear()
        Chart_SIG.Series("SIGT").Points.Clear()
        Chart_ALT.Series("ALT").Points.Clear()
        Chart_TMP.Series("TMP").Points.Clear()
        Chart_PRE.Series("PRE").Points.Clear()
        Chart_VEL.Series("VEL").Points.Clear()
        Chart_ACC.Series("ACC").Points.Clear()
        ' Zero in both Ymin and Ymax means no manual range, and an empty box keeps its zero.
        Ymax = 0
        Ymin = 0
        'VERIFY AXIS Y ***************************************************************************
        If TextBox_Ymin.Text <> "" Then
            Try
                ' NumberStyles.Any admits signs, thousands separators and currency symbols; text
                ' that still is not an Int32 drops into the Catch, which clears the box and stops
                ' the plot.
                Ymin = Integer.Parse(TextBox_Ymin.Text, NumberStyles.Any)
            Catch ex As Exception
                ' A new balloon tip is created each time and shown 80 pixels above the box for
                ' 2500 ms; the same pattern serves every input error below.
                Dim toolTip = New ToolTip()
                toolTip.IsBalloon = True
                toolTip.UseFading = True
                toolTip.ToolTipIcon = ToolTipIcon.[Error]
                toolTip.ToolTipTitle = "ONLY USE INTEGERS"
                toolTip.Show("Style is not an Integer value", TextBox_Ymin, New Point(0, -80), 2500)
                TextBox_Ymin.Text = ""
                Ymin = 0
                Exit Sub
            End Try
        End If
        dummy = "'*****************************************************************************" & vbCrLf &
            "'*****************************************************************************" & vbCrLf &
            "'                                                                           **" & vbCrLf &
            "'    GARVEVEL APP - MAV (MICRO ALTIMETER VEGA)                             **" & vbCrLf &
            "'    Copyright (C) <2018>  <JOHN DOE>                                       **" & vbCrLf &
            "'                                                                           **" & vbCrLf &
            "'    !!! FREE FOR NONPROFIT USE ONLY !!!                                    **" & vbCrLf &
            "'    !!! COMMERCIAL USAGE IS STRICTLY PROHIBITED !!!                        **" & vbCrLf &
            "'                                                                           **" & vbCrLf &
            "'    This software and hardware are free: you can redistribute them and/or  **" & vbCrLf &
            "'    modify them under the terms of the GNU General Public License as       **" & vbCrLf &
            "'    published by the Free Software Foundation, either version 3 of the     **" & vbCrLf &
            "'    License, or (at your option) any later version.                        **" & vbCrLf &
            "'                                                                           **" & vbCrLf &
            "'    This program and hardware are distributed in the hope that they will   **" & vbCrLf &
            "'    be useful, but WITHOUT ANY WARRANTY; without even the implied warranty **" & vbCrLf &
            "'    of MERCHANTABILITY or FITNESS FOR A PARTICULAR PURPOSE. See the        **" & vbCrLf &
            "'    GNU General Public License for more details.                           **" & vbCrLf &
            "'                                                                           **" & vbCrLf &
            "'    You should have received a copy of the GNU General Public License      **" & vbCrLf &
            "'    along with this program.  If not, see < http://www.gnu.org/licenses/ > **" & vbCrLf &
            "'                                                                           **" & vbCrLf &
            "' JOHN DOE                                                                  **" & vbCrLf &
            "' john.doe@mail.example                                                     **" & vbCrLf &
            "' www.altimeter-lab.example                                                 **" & vbCrLf &
            "' www.blog.altimeter-lab.example                                            **" & vbCrLf &
            "'                                                                           **" & vbCrLf &
            "'*****************************************************************************" & vbCrLf &
            "'*****************************************************************************" & vbCrLf
        ' With only one box filled the other stays 0, so Ymax alone at 100 gives a 0 to 100 range,
        ' while Ymin alone at 50 is rejected below because Ymax stays 0.
        If TextBox_Ymax.Text <> "" Then
            Try
                Ymax = Integer.Parse(TextBox_Ymax.Text, NumberStyles.Any)
            Catch ex As Exception
                Dim toolTip = New ToolTip()
                toolTip.IsBalloon = True
                toolTip.UseFading = True
                toolTip.ToolTipIcon = ToolTipIcon.[Error]
                toolTip.ToolTipTitle = "ONLY USE INTEGERS"
                toolTip.Show("Style is not an Integer value", TextBox_Ymax, New Point(0, -80), 2500)
                TextBox_Ymax.Text = ""
                Ymax = 0
                Exit Sub
            End Try
        End If
        ' The order check runs only when a manual range was asked for; equal values such as 20 and
        ' 20 are rejected too.
        If Ymin <> 0 Or Ymax <> 0 Then
            If Ymax <= Ymin Then
                Dim toolTip = New ToolTip()
                toolTip.IsBalloon = True
                toolTip.UseFading = True
                toolTip.ToolTipIcon = ToolTipIcon.[Error]
                toolTip.ToolTipTitle = "WRONG VALUE"
                toolTip.Show("Ymin should be less than Ymax", TextBox_Ymin, New Point(0, -80), 2500)
                TextBox_Ymin.Text = ""
                Dim toolTip2 = New ToolTip()
                toolTip2.IsBalloon = True
                toolTip2.UseFading = True
                toolTip2.ToolTipIcon = ToolTipIcon.[Error]
                toolTip2.ToolTipTitle = "WRONG VALUE"
                toolTip2.Show("Ymax should be more than Ymin", TextBox_Ymax, New Point(0, -80), 2500)
                TextBox_Ymax.Text = ""
                Ymax = 0
                Ymin = 0
                Exit Sub
            End If
        End If
        ' A manual range goes only to the chart on the selected tab: 0 altitude, 1 signature, 2
        ' pressure, 3 speed, 4 acceleration, 5 temperature. Every other chart is put back on
        ' automatic scaling, so a range typed for one tab does not stay on another.
        If Ymin <> 0 Or Ymax <> 0 Then
            If TabControl1.SelectedIndex = 0 Then
                Chart_ALT.ChartAreas("ALT").AxisY.Maximum = Ymax
                Chart_ALT.ChartAreas("ALT").AxisY.Minimum = Ymin
            Else
                ' NaN hands the limit back to automatic scaling, and RecalculateAxesScale
                ' recomputes the scale from the cleared limits.
                Chart_ALT.ChartAreas("ALT").AxisY.Maximum = Double.NaN
                Chart_ALT.ChartAreas("ALT").AxisY.Minimum = Double.NaN
                Chart_ALT.ChartAreas("ALT").AxisY.IsStartedFromZero = False
                Chart_ALT.ChartAreas("ALT").RecalculateAxesScale()
            End If
            If TabControl1.SelectedIndex = 1 Then
                Chart_SIG.ChartAreas("SIG").AxisY.Maximum = Ymax
                Chart_SIG.ChartAreas("SIG").AxisY.Minimum = Ymin
            Else
                Chart_SIG.ChartAreas("SIG").AxisY.Maximum = Double.NaN
                Chart_SIG.ChartAreas("SIG").AxisY.Minimum = Double.NaN
                Chart_SIG.ChartAreas("SIG").AxisY.IsStartedFromZero = False
                Chart_SIG.ChartAreas("SIG").AxisY2.IsStartedFromZero = False
                Chart_SIG.ChartAreas("SIG").RecalculateAxesScale()
            End If
            If TabControl1.SelectedIndex = 2 Then
                Chart_PRE.ChartAreas("PRE").AxisY.Maximum = Ymax
                Chart_PRE.ChartAreas("PRE").AxisY.Minimum = Ymin
            Else
                Chart_PRE.ChartAreas("PRE").AxisY.Maximum = Double.NaN
                Chart_PRE.ChartAreas("PRE").AxisY.Minimum = Double.NaN
                Chart_PRE.ChartAreas("PRE").AxisY.IsStartedFromZero = False
                Chart_PRE.ChartAreas("PRE").RecalculateAxesScale()
            End If
            If TabControl1.SelectedIndex = 3 Then
                Chart_VEL.ChartAreas("VEL").AxisY.Maximum = Ymax
                Chart_VEL.ChartAreas("VEL").AxisY.Minimum = Ymin
            Else
                Chart_VEL.ChartAreas("VEL").AxisY.Maximum = Double.NaN
                Chart_VEL.ChartAreas("VEL").AxisY.Minimum = Double.NaN
                Chart_VEL.ChartAreas("VEL").AxisY.IsStartedFromZero = False
                Chart_VEL.ChartAreas("VEL").RecalculateAxesScale()
            End If
            If TabControl1.SelectedIndex = 4 Then
                Chart_ACC.ChartAreas("ACC").AxisY.Maximum = Ymax
                Chart_ACC.ChartAreas("ACC").AxisY.Minimum = Ymin
            Else
                Chart_ACC.ChartAreas("ACC").AxisY.Maximum = Double.NaN
                Chart_ACC.ChartAreas("ACC").AxisY.Minimum = Double.NaN
                Chart_ACC.ChartAreas("ACC").AxisY.IsStartedFromZero = False
                Chart_ACC.ChartAreas("ACC").RecalculateAxesScale()
            End If
            If TabControl1.SelectedIndex = 5 Then
                Chart_TMP.ChartAreas("TMP").AxisY.Maximum = Ymax
                Chart_TMP.ChartAreas("TMP").AxisY.Minimum = Ymin
            Else
                Chart_TMP.ChartAreas("TMP").AxisY.Maximum = Double.NaN
                Chart_TMP.ChartAreas("TMP").AxisY.Minimum = Double.NaN
                Chart_TMP.ChartAreas("TMP").AxisY.IsStartedFromZero = False
                Chart_TMP.ChartAreas("TMP").RecalculateAxesScale()
            End If
        End If
        ' With no manual range every chart, including the second Y axis of the signature chart,
        ' goes to automatic limits that need not include zero.
        If Ymax = 0 And Ymin = 0 Then
            Chart_ALT.ChartAreas("ALT").AxisY.Maximum = Double.NaN
            Chart_ALT.ChartAreas("ALT").AxisY.Minimum = Double.NaN
            Chart_TMP.ChartAreas("TMP").AxisY.Maximum = Double.NaN
            Chart_TMP.ChartAreas("TMP").AxisY.Minimum = Double.NaN
            Chart_PRE.ChartAreas("PRE").AxisY.Maximum = Double.NaN
            Chart_PRE.ChartAreas("PRE").AxisY.Minimum = Double.NaN
            Chart_VEL.ChartAreas("VEL").AxisY.Maximum = Double.NaN
            Chart_VEL.ChartAreas("VEL").AxisY.Minimum = Double.NaN
            Chart_ACC.ChartAreas("ACC").AxisY.Maximum = Double.NaN
            Chart_ACC.ChartAreas("ACC").AxisY.Minimum = Double.NaN

            Chart_SIG.ChartAreas("SIG").AxisY.Maximum = Double.NaN
            Chart_SIG.ChartAreas("SIG").AxisY.Minimum = Double.NaN
            Chart_SIG.ChartAreas("SIG").AxisY2.Maximum = Double.NaN
            Chart_SIG.ChartAreas("SIG").AxisY2.Minimum = Double.NaN

            Chart_ALT.ChartAreas("ALT").AxisY.IsStartedFromZero = False
            Chart_SIG.ChartAreas("SIG").AxisY.IsStartedFromZero = False

            Chart_PRE.ChartAreas("PRE").AxisY.IsStartedFromZero = False
            Chart_VEL.ChartAreas("VEL").AxisY.IsStartedFromZero = False
            Chart_ACC.ChartAreas("ACC").AxisY.IsStartedFromZero = False
            Chart_TMP.ChartAreas("TMP").AxisY.IsStartedFromZero = False

            Chart_SIG.ChartAreas("SIG").RecalculateAxesScale()
            Chart_ALT.ChartAreas("ALT").RecalculateAxesScale()
            Chart_TMP.ChartAreas("TMP").RecalculateAxesScale()
            Chart_PRE.ChartAreas("PRE").RecalculateAxesScale()
            Chart_VEL.ChartAreas("VEL").RecalculateAxesScale()
            Chart_ACC.ChartAreas("ACC").RecalculateAxesScale()
        End If
        ' The maximum counts three passes per signature row and ten per flight row. Several flight
        ' passes cover fewer rows or are skipped when a filter is off, so the bar can finish short
        ' of full.
        ProgressBar_Main.Maximum = 3 * dt_signature.Rows.Count + 10 * dt_flight.Rows.Count
        ProgressBar_Main.Value = 0
        ProgressBar_Main.Visible = True
        Label_Status1.Text = "PROCESSING DATA"
        ' Column 7 holds column 6 minus the first row's column 6, so the first signature row
        ' becomes the zero reference: a row reading 315.0 after a first row of 312.4 gets 2.6.
        For i = 0 To dt_signature.Rows.Count - 1
            dt_signature.Rows(i).Item(7) = dt_signature.Rows(i).Item(6) - dt_signature.Rows(0).Item(6)
            ProgressBarIncrease()
        Next
        ' Columns 8 and 9 get forward moving averages of columns 7 and 5 over rows i to
        ' i+window-1, so each smoothed value looks ahead rather than around row i. With 10 rows
        ' and window 3, rows 0 to 6 average three rows each (row 6 uses rows 6, 7 and 8), while
        ' rows 7, 8 and 9 average the 3, 2 and 1 rows left to the end.
        For i = 0 To dt_signature.Rows.Count - 1
            ' When the table has no more rows than the window, every row instead averages from
            ' itself to the end, so the last row keeps its own value.
            If dt_signature.Rows.Count <= window Then
                tempf = 0
                tempft = 0
                For k = i To dt_signature.Rows.Count - 1
                    tempf += dt_signature.Rows(k).Item(7)
                    tempft += dt_signature.Rows(k).Item(5)
                Next
                tempf = tempf / (dt_signature.Rows.Count - i)
                tempft = tempft / (dt_signature.Rows.Count - i)
            End If
            If dt_signature.Rows.Count > window And i + window <= dt_signature.Rows.Count - 1 Then
                tempf = 0
                tempft = 0
                For k = i To i + (window - 1)
                    tempf += dt_signature.Rows(k).Item(7)
                    tempft += dt_signature.Rows(k).Item(5)
                Next
                tempf = tempf / window
                tempft = tempft / window
            End If
            If dt_signature.Rows.Count > window And i + window > dt_signature.Rows.Count - 1 Then
                tempf = 0
                tempft = 0
                For k = i To dt_signature.Rows.Count - 1
                    tempf += dt_signature.Rows(k).Item(7)
                    tempft += dt_signature.Rows(k).Item(5)
                Next
                tempf = tempf / (dt_signature.Rows.Count - i)
                tempft = tempft / (dt_signature.Rows.Count - i)
            End If
            ' tempf and tempft are not locals; each branch resets them, and exactly one of the
            ' three branches matches each row.
            dt_signature.Rows(i).Item(8) = tempf
            dt_signature.Rows(i).Item(9) = tempft
            ProgressBarIncrease()
        Next
        'DISPLAY DATA ON CHARTS *******************************************************
        For i = 0 To dt_signature.Rows.Count - 1
            ' The x value is the row's time from column 1, parsed with the current culture and
            ' rounded to 0.01. SIG plots the smoothed relative value and SIGT plots the smoothed
            ' column 5; their tooltips label these in metres and degrees C.
            Chart_SIG.Series("SIG").Points.AddXY(Math.Round(Double.Parse(dt_signature.Rows(i).Item(1)), 2), dt_signature.Rows(i).Item(8))
            Chart_SIG.Series("SIGT").Points.AddXY(Math.Round(Double.Parse(dt_signature.Rows(i).Item(1)), 2), dt_signature.Rows(i).Item(9))
            ' #VALX and #VALY{N2} are chart keywords that are replaced by the point's x value and
            ' by its y value with two decimals.
            Chart_SIG.Series("SIG").Points(i).ToolTip = "Signature" + "\n#VALX s" + "\n#VALY{N2} m"
            Chart_SIG.Series("SIGT").Points(i).ToolTip = "Signature" + "\n#VALX s" + "\n#VALY{N2} C"

            ProgressBarIncrease()
        Next
        ' All flight work, including the statistics and the interval boxes, is skipped when no
        ' flight rows were loaded. The summary labels at the end are still written from the
        ' current values of the result fields.
        If dt_flight.Rows.Count <> 0 Then
            For i = 0 To dt_flight.Rows.Count - 1
                ' The zero reference is taken from the first flight row, not from the signature.
                dt_flight.Rows(i).Item(7) = dt_flight.Rows(i).Item(6) - dt_flight.Rows(0).Item(6)
                ProgressBarIncrease()
            Next
            For i = 0 To dt_flight.Rows.Count - 1
                ' This is the same forward moving average as for the signature, with column 4
                ' added: columns 8, 9 and 10 receive the smoothed relative altitude, column 5 and
                ' column 4.
                If dt_flight.Rows.Count <= window Then
                    tempf = 0
                    tempft = 0
                    tempfp = 0
                    For k = i To dt_flight.Rows.Count - 1
                        tempf += dt_flight.Rows(k).Item(7)
                        tempft += dt_flight.Rows(k).Item(5)
                        tempfp += dt_flight.Rows(k).Item(4)
                    Next
                    tempf = tempf / (dt_flight.Rows.Count - i)
                    tempft = tempft / (dt_flight.Rows.Count - i)
                    tempfp = tempfp / (dt_flight.Rows.Count - i)
                End If
                If dt_flight.Rows.Count > window And i + window <= dt_flight.Rows.Count - 1 Then
                    tempf = 0
                    tempft = 0
                    tempfp = 0
                    For k = i To i + (window - 1)
                        tempf += dt_flight.Rows(k).Item(7)
                        tempft += dt_flight.Rows(k).Item(5)
                        tempfp += dt_flight.Rows(k).Item(4)
                    Next
                    tempf = tempf / window
                    tempft = tempft / window
                    tempfp = tempfp / window
                End If
                If dt_flight.Rows.Count > window And i + window > dt_flight.Rows.Count - 1 Then
                    tempf = 0
                    tempft = 0
                    tempfp = 0
                    For k = i To dt_flight.Rows.Count - 1
                        tempf += dt_flight.Rows(k).Item(7)
                        tempft += dt_flight.Rows(k).Item(5)
                        tempfp += dt_flight.Rows(k).Item(4)
                    Next

                    tempf = tempf / (dt_flight.Rows.Count - i)
                    tempft = tempft / (dt_flight.Rows.Count - i)
                    tempfp = tempfp / (dt_flight.Rows.Count - i)
                End If
                dt_flight.Rows(i).Item(8) = tempf
                dt_flight.Rows(i).Item(9) = tempft
                dt_flight.Rows(i).Item(10) = tempfp
                ProgressBarIncrease()
            Next
            'VELOCITY*******************************************************************
            dt_flight.Rows(0).Item(11) = 0
            ' Speed for row i is the mean row-to-row change of smoothed altitude over rows i to
            ' i+15 (fewer near the end), divided by the time between row i and row i-1. If
            ' altitude rises 0.5 per row and rows are 0.05 s apart, tempf is 0.5 and speed is 0.5
            ' / 0.05 = 10 m/s. The absolute value makes descent show as a positive speed too.
            For i = 1 To dt_flight.Rows.Count - 1
                time_step = Double.Parse(dt_flight.Rows(i).Item(1)) - Double.Parse(dt_flight.Rows(i - 1).Item(1))
                ' The window is fixed at 16 here and overwrites the value read from
                ' TextBox_FilterFactor; the next click reads the box again before smoothing.
                window = 16
                ' k starts at i, which is at least 1, so Rows(k - 1) never goes below row 0.
                If dt_flight.Rows.Count <= window Then
                    tempf = 0
                    For k = i To dt_flight.Rows.Count - 1
                        tempf = tempf + (dt_flight.Rows(k).Item(8) - dt_flight.Rows(k - 1).Item(8))
                    Next
                    tempf = tempf / (dt_flight.Rows.Count - i)
                End If
                If dt_flight.Rows.Count > window And i + window <= dt_flight.Rows.Count - 1 Then
                    tempf = 0
                    For k = i To i + (window - 1)
                        tempf = tempf + (dt_flight.Rows(k).Item(8) - dt_flight.Rows(k - 1).Item(8))
                    Next
                    tempf = tempf / window
                End If
                If dt_flight.Rows.Count > window And i + window > dt_flight.Rows.Count - 1 Then
                    tempf = 0
                    For k = i To dt_flight.Rows.Count - 1
                        tempf = tempf + (dt_flight.Rows(k).Item(8) - dt_flight.Rows(k - 1).Item(8))
                    Next
                    tempf = tempf / (dt_flight.Rows.Count - i)
                End If
                dt_flight.Rows(i).Item(11) = Math.Abs(tempf / time_step)
                ProgressBarIncrease()
            Next
            ' The end rows are pinned to a speed of 0. The last row is also left out of the
            ' default plot range, which ends at Count - 2.
            dt_flight.Rows(0).Item(11) = 0
            dt_flight.Rows(dt_flight.Rows.Count - 1).Item(11) = 0
            'ACCELERATION*******************************************************************
            dt_flight.Rows(0).Item(12) = 0
            ' Acceleration repeats the same 16-row forward average on the speed column, then
            ' divides by the time step and by standard gravity (9.80665 m/s²) to give g. Speed
            ' rising 0.49 m/s per row with rows 0.05 s apart gives 9.8 m/s², about 1.0 g. Because
            ' speed is a magnitude, this is the rate of change of that magnitude, not of a signed
            ' vertical velocity.
            For i = 1 To dt_flight.Rows.Count - 1
                time_step = Double.Parse(dt_flight.Rows(i).Item(1)) - Double.Parse(dt_flight.Rows(i - 1).Item(1))
                window = 16
                If dt_flight.Rows.Count <= window Then
                    tempf = 0
                    For k = i To dt_flight.Rows.Count - 1
                        tempf = tempf + (dt_flight.Rows(k).Item(11) - dt_flight.Rows(k - 1).Item(11))
                    Next
                    tempf = tempf / (dt_flight.Rows.Count - i)
                End If
                If dt_flight.Rows.Count > window And i + window <= dt_flight.Rows.Count - 1 Then
                    tempf = 0
                    For k = i To i + (window - 1)
                        tempf = tempf + (dt_flight.Rows(k).Item(11) - dt_flight.Rows(k - 1).Item(11))
                    Next
                    tempf = tempf / window
                End If
                If dt_flight.Rows.Count > window And i + window > dt_flight.Rows.Count - 1 Then
                    tempf = 0
                    For k = i To dt_flight.Rows.Count - 1
                        tempf = tempf + (dt_flight.Rows(k).Item(11) - dt_flight.Rows(k - 1).Item(11))
                    Next
                    tempf = tempf / (dt_flight.Rows.Count - i)
                End If
                dt_flight.Rows(i).Item(12) = tempf / time_step / 9.80665
                ProgressBarIncrease()
            Next
            ' The end rows are pinned to 0 g, as the speed was.
            dt_flight.Rows(0).Item(12) = 0
            dt_flight.Rows(dt_flight.Rows.Count - 1).Item(12) = 0

            '''FILTERS'''
            Try
                ' Thresholds are read as magnitudes. Text that does not parse becomes 0, which is
                ' written back to the box and turns that filter off.
                acc_filter = Math.Abs(Double.Parse(TextBox_FilterAcceleration.Text))
            Catch ex As Exception
                acc_filter = 0
                TextBox_FilterAcceleration.Text = 0
            End Try
            Try
                vel_filter = Math.Abs(Double.Parse(TextBox_FilterSpeed.Text))
            Catch ex As Exception
                vel_filter = 0
                TextBox_FilterSpeed.Text = 0
            End Try
            'velocity
            If vel_filter > 0 Then
                ' A row whose speed exceeds the threshold has its altitude, speed and acceleration
                ' replaced by the mean of the two rows before it. Row 1 has only row 0 before it,
                ' so it uses rows 0 and 1. These lines read row 1, so the filter expects at least
                ' two flight rows.
                If Double.Parse(dt_flight.Rows(1).Item(11)) > vel_filter Then
                    dt_flight.Rows(1).Item(8) = (Double.Parse(dt_flight.Rows(0).Item(8)) + Double.Parse(dt_flight.Rows(1).Item(8))) / 2
                    dt_flight.Rows(1).Item(11) = (Double.Parse(dt_flight.Rows(0).Item(11)) + Double.Parse(dt_flight.Rows(1).Item(11))) / 2
                    dt_flight.Rows(1).Item(12) = (Double.Parse(dt_flight.Rows(0).Item(12)) + Double.Parse(dt_flight.Rows(1).Item(12))) / 2
                End If
                ' The loop runs forward and writes in place, so a replaced row feeds the
                ' replacement of the rows after it: a spike over three rows is flattened row by
                ' row, starting from the last good values.
                For i = 2 To dt_flight.Rows.Count - 1
                    If Double.Parse(dt_flight.Rows(i).Item(11)) > vel_filter Then
                        dt_flight.Rows(i).Item(8) = (Double.Parse(dt_flight.Rows(i - 2).Item(8)) + Double.Parse(dt_flight.Rows(i - 1).Item(8))) / 2
                        dt_flight.Rows(i).Item(11) = (Double.Parse(dt_flight.Rows(i - 2).Item(11)) + Double.Parse(dt_flight.Rows(i - 1).Item(11))) / 2
                        dt_flight.Rows(i).Item(12) = (Double.Parse(dt_flight.Rows(i - 2).Item(12)) + Double.Parse(dt_flight.Rows(i - 1).Item(12))) / 2
                    End If
                    ProgressBarIncrease()
                Next
            End If
            'acceleration
            If acc_filter > 0 Then
                ' The acceleration filter compares the magnitude, since acceleration can be
                ' negative. It runs on rows the speed filter may already have changed.
                If Math.Abs(Double.Parse(dt_flight.Rows(1).Item(12))) > acc_filter Then
                    dt_flight.Rows(1).Item(8) = (Double.Parse(dt_flight.Rows(0).Item(8)) + Double.Parse(dt_flight.Rows(1).Item(8))) / 2
                    dt_flight.Rows(1).Item(11) = (Double.Parse(dt_flight.Rows(0).Item(11)) + Double.Parse(dt_flight.Rows(1).Item(11))) / 2
                    dt_flight.Rows(1).Item(12) = (Double.Parse(dt_flight.Rows(0).Item(12)) + Double.Parse(dt_flight.Rows(1).Item(12))) / 2
                End If
                For i = 2 To dt_flight.Rows.Count - 1
                    If Math.Abs(Double.Parse(dt_flight.Rows(i).Item(12))) > acc_filter Then
                        dt_flight.Rows(i).Item(8) = (Double.Parse(dt_flight.Rows(i - 2).Item(8)) + Double.Parse(dt_flight.Rows(i - 1).Item(8))) / 2
                        dt_flight.Rows(i).Item(11) = (Double.Parse(dt_flight.Rows(i - 2).Item(11)) + Double.Parse(dt_flight.Rows(i - 1).Item(11))) / 2
                        dt_flight.Rows(i).Item(12) = (Double.Parse(dt_flight.Rows(i - 2).Item(12)) + Double.Parse(dt_flight.Rows(i - 1).Item(12))) / 2
                    End If

                    ProgressBarIncrease()
                Next
            End If
            'interval selection
            Xmax = 0
            ' Xmin and Xmax are row indices into dt_flight, not times. An empty Xmin starts at row
            ' 0 and an empty Xmax ends at Count - 2, so the last row, whose speed and acceleration
            ' were forced to 0, is left out by default.
            Xmin = 0
            If TextBox_Xmin.Text <> "" Then
                Try
                    i = Integer.Parse(TextBox_Xmin.Text, NumberStyles.Any)
                    ' A negative index is rejected the same way as text that is not a number: the
                    ' box is cleared and the plot ends.
                    If i >= 0 Then
                        Xmin = i
                    Else
                        Dim toolTip = New ToolTip()
                        toolTip.IsBalloon = True
                        toolTip.UseFading = True
                        toolTip.ToolTipIcon = ToolTipIcon.[Error]
                        toolTip.ToolTipTitle = "ONLY USE POSITIVE INTEGERS"
                        toolTip.Show("Style is not an Integer value", TextBox_Xmin, New Point(0, -80), 2500)
                        TextBox_Xmin.Text = ""
                        Xmin = 0
                        Exit Sub

                    End If
                Catch ex As Exception
                    Dim toolTip = New ToolTip()
                    toolTip.IsBalloon = True
                    toolTip.UseFading = True
                    toolTip.ToolTipIcon = ToolTipIcon.[Error]
                    toolTip.ToolTipTitle = "ONLY USE POSITIVE INTEGERS"
                    toolTip.Show("Style is not an Integer value", TextBox_Xmin, New Point(0, -80), 2500)
                    TextBox_Xmin.Text = ""
                    Xmin = 0
                    Exit Sub
                End Try
            End If
            If TextBox_Xmax.Text <> "" Then
                Try
                    i = Integer.Parse(TextBox_Xmax.Text, NumberStyles.Any)
                    If i >= 0 Then
                        Xmax = i
                    Else
                        Dim toolTip = New ToolTip()
                        toolTip.IsBalloon = True
                        toolTip.UseFading = True
                        toolTip.ToolTipIcon = ToolTipIcon.[Error]
                        toolTip.ToolTipTitle = "ONLY USE POSITIVE INTEGERS"
                        toolTip.Show("Style is not an Integer value", TextBox_Xmax, New Point(0, -80), 2500)
                        TextBox_Xmax.Text = ""
                        Xmax = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                    Dim toolTip = New ToolTip()
                    toolTip.IsBalloon = True
                    toolTip.UseFading = True
                    toolTip.ToolTipIcon = ToolTipIcon.[Error]
                    toolTip.ToolTipTitle = "ONLY USE POSITIVE INTEGERS"
                    toolTip.Show("Style is not an Integer value", TextBox_Xmax, New Point(0, -80), 2500)
                    TextBox_Xmax.Text = ""
                    Xmax = 0
                    Exit Sub
                End Try
            Else
                Xmax = dt_flight.Rows.Count - 2
            End If
            ' When both are 0 the order check is skipped, and only the single row 0 is plotted.
            If Xmin <> 0 Or Xmax <> 0 Then
                If Xmax <= Xmin Then
                    Dim toolTip = New ToolTip()
                    toolTip.IsBalloon = True
                    toolTip.UseFading = True
                    toolTip.ToolTipIcon = ToolTipIcon.[Error]
                    toolTip.ToolTipTitle = "WRONG VALUE"
                    toolTip.Show("Xmin should be less than Xmax", TextBox_Xmin, New Point(0, -80), 2500)
                    TextBox_Xmin.Text = ""
                    Dim toolTip2 = New ToolTip()
                    toolTip2.IsBalloon = True
                    toolTip2.UseFading = True
                    toolTip2.ToolTipIcon = ToolTipIcon.[Error]
                    toolTip2.ToolTipTitle = "WRONG VALUE"
                    toolTip2.Show("Xmax should be more than Xmin", TextBox_Xmax, New Point(0, -80), 2500)
                    TextBox_Xmax.Text = ""
                    Xmax = 0
                    Xmin = 0
                    Exit Sub
                End If
            End If
            ' Neither index may reach the last row. With 100 flight rows Xmax can be at most 98,
            ' and typing 99 clears both boxes.
            If Xmin >= dt_flight.Rows.Count - 1 Or Xmax >= dt_flight.Rows.Count - 1 Then
                Dim toolTip = New ToolTip()
                toolTip.IsBalloon = True
                toolTip.UseFading = True
                toolTip.ToolTipIcon = ToolTipIcon.[Error]
                toolTip.ToolTipTitle = "WRONG VALUE"
                toolTip.Show("Xmin should be less than the maximum point index", TextBox_Xmin, New Point(0, -80), 2500)
                TextBox_Xmin.Text = ""
                Dim toolTip2 = New ToolTip()
                toolTip2.IsBalloon = True
                toolTip2.UseFading = True
                toolTip2.ToolTipIcon = ToolTipIcon.[Error]
                toolTip2.ToolTipTitle = "WRONG VALUE"
                toolTip2.Show("Xmax hould be less than the maximum point index", TextBox_Xmax, New Point(0, -80), 2500)
                TextBox_Xmax.Text = ""
                Xmax = 0
                Xmin = 0
                Exit Sub
            End If
            'VALUES CALCULATION***************************************************************
            altmax(0) = 0
            altvmax(0) = 0
            altgmax(0) = 0
            vasc(0) = 0
            vmaxasc(0) = 0
            tasc(0) = 0
            vdesc(0) = 0
            vmaxdesc(0) = 0
            tdesc(0) = 0
            gmax(0) = 0
            tgmax(0) = 0
            gavg(0) = 0

            altmax(1) = 0
            altvmax(1) = 0
            altgmax(1) = 0
            vasc(1) = 0
            vmaxasc(1) = 0
            tasc(1) = 0
            vdesc(1) = 0
            vmaxdesc(1) = 0
            tdesc(1) = 0
            gmax(1) = 0
            tgmax(1) = 0
            gavg(1) = 0
            ' zero_cross becomes 1 once burnout is found, and active_flight becomes 1 once a peak
            ' over 10 g is seen; both start at 0 for each plot.
            zero_cross = 0
            active_flight = 0
            burnout(0) = 0
            burnout(1) = 0

            ' Each row that beats the highest smoothed altitude so far becomes the apex, and its
            ' time from Xmin gives the mean ascent speed: an apex of 200 m reached 4.0 s after
            ' Xmin gives vasc = 50 m/s. Only rows above the start level count, because altmax
            ' starts at 0.
            For i = Xmin To Xmax
                If dt_flight.Rows(i).Item(8) > altmax(0) Then
                    altmax(0) = dt_flight.Rows(i).Item(8)
                    altmax(1) = i
                    tasc(0) = Double.Parse(dt_flight.Rows(i).Item(1)) - Double.Parse(dt_flight.Rows(Xmin).Item(1))
                    tasc(0) = Math.Round(tasc(0), 3)
                    vasc(0) = altmax(0) / tasc(0)
                    ' On each new apex the rows from Xmin up to it are rescanned for the highest
                    ' speed. vmaxasc keeps its maximum across rescans, so it ends as the top speed
                    ' before the final apex, together with the altitude where that speed occurred.
                    For k = Xmin To i
                        If dt_flight.Rows(k).Item(11) > vmaxasc(0) Then
                            vmaxasc(0) = dt_flight.Rows(k).Item(11)
                            vmaxasc(1) = k
                            altvmax(0) = dt_flight.Rows(k).Item(8)
                            altvmax(1) = k
                        End If

                    Next

                End If
                ProgressBarIncrease()
            Next

            ' From Xmin to the apex, peak acceleration is taken only among rows more than 4 m
            ' above the first flight row. Its time and altitude are kept for the chart marker.
            For i = Xmin To altmax(1)
                If (dt_flight.Rows(i).Item(12) > gmax(0) And dt_flight.Rows(i).Item(8) > 4) Then
                    gmax(0) = dt_flight.Rows(i).Item(12)
                    gmax(1) = i
                    tgmax(0) = Double.Parse(dt_flight.Rows(i).Item(1)) - Double.Parse(dt_flight.Rows(Xmin).Item(1))
                    tgmax(0) = Math.Round(tgmax(0), 2)
                    tgmax(1) = i
                    altgmax(0) = dt_flight.Rows(i).Item(8)
                    altgmax(1) = i
                    ' A peak over 10 g marks a powered flight, and burnout is searched for only
                    ' after that.
                    If gmax(0) > 10 Then
                        active_flight = 1
                    End If
                End If
                'cautare 1-zero_cross 2-active_flight 3-burnout
                If (zero_cross = 0 And dt_flight.Rows(i).Item(12) < -0.7 And active_flight = 1) Then
                    zero_cross = 1
                    burnout(0) = dt_flight.Rows(i).Item(8)
                    burnout(1) = i
                End If
                ' gavg sums acceleration from Xmin until burnout is found, including rows before
                ' the 10 g peak. The burnout check runs first, so the burnout row itself is not
                ' added.
                If zero_cross = 0 Then
                    gavg(0) = gavg(0) + dt_flight.Rows(i).Item(12)
                    gavg(1) = gavg(1) + 1
                End If
                ProgressBarIncrease()
            Next

            ' The descent search runs from the apex to Xmax and keeps the highest speed in that
            ' span.
            For i = altmax(1) To Xmax
                If dt_flight.Rows(i).Item(11) > vmaxdesc(0) Then
                    vmaxdesc(0) = dt_flight.Rows(i).Item(11)
                    vmaxdesc(1) = i
                End If
                ProgressBarIncrease()
            Next

            ' Descent time is the span from the apex to Xmax, made positive and rounded to 1 ms.
            ' Mean descent speed divides the apex altitude by it, so 200 m over 20.0 s gives 10
            ' m/s.
            tdesc(0) = Double.Parse(dt_flight.Rows(altmax(1)).Item(1)) - Double.Parse(dt_flight.Rows(Xmax).Item(1))
            tdesc(0) = Math.Abs(Math.Round(tdesc(0), 3))
            vdesc(0) = altmax(0) / tdesc(0)
            ' The sum of accelerations is divided by the number of rows that were summed.
            gavg(0) = gavg(0) / gavg(1)
            'DATA VIZUALISATION****************************************************************************************************
            j = 0
            For i = Xmin To Xmax

                ' All five flight charts share the same x value, the time since row Xmin rounded
                ' to 0.01 s. Pressure is divided by 1000 to match the kPa tooltip, and each
                ' tooltip starts with the row number from column 0.
                Chart_ALT.Series("ALT").Points.AddXY(Math.Round(Double.Parse(dt_flight.Rows(i).Item(1)) - Double.Parse(dt_flight.Rows(Xmin).Item(1)), 2), dt_flight.Rows(i).Item(8))
                Chart_ALT.Series("ALT").Points(j).ToolTip = "#" & Double.Parse(dt_flight.Rows(i).Item(0)).ToString & "\nAltitude" + "\n#VALX s" + "\n#VALY{N1} m"

                Chart_TMP.Series("TMP").Points.AddXY(Math.Round(Double.Parse(dt_flight.Rows(i).Item(1)) - Double.Parse(dt_flight.Rows(Xmin).Item(1)), 2), dt_flight.Rows(i).Item(9))
                Chart_TMP.Series("TMP").Points(j).ToolTip = "#" & Double.Parse(dt_flight.Rows(i).Item(0)).ToString & "\nTemperature" + "\n#VALX s" + "\n#VALY{N2} C"

                Chart_PRE.Series("PRE").Points.AddXY(Math.Round(Double.Parse(dt_flight.Rows(i).Item(1)) - Double.Parse(dt_flight.Rows(Xmin).Item(1)), 2), dt_flight.Rows(i).Item(10) / 1000)
                Chart_PRE.Series("PRE").Points(j).ToolTip = "#" & Double.Parse(dt_flight.Rows(i).Item(0)).ToString & "\nPressure" + "\n#VALX s" + "\n#VALY{N2} kPa"

                Chart_VEL.Series("VEL").Points.AddXY(Math.Round(Double.Parse(dt_flight.Rows(i).Item(1)) - Double.Parse(dt_flight.Rows(Xmin).Item(1)), 2), dt_flight.Rows(i).Item(11))
                Chart_VEL.Series("VEL").Points(j).ToolTip = "#" & Double.Parse(dt_flight.Rows(i).Item(0)).ToString & "\nSpeed" + "\n#VALX s" + "\n#VALY{N2} m/s"

                Chart_ACC.Series("ACC").Points.AddXY(Math.Round(Double.Parse(dt_flight.Rows(i).Item(1)) - Double.Parse(dt_flight.Rows(Xmin).Item(1)), 2), dt_flight.Rows(i).Item(12))
                Chart_ACC.Series("ACC").Points(j).ToolTip = "#" & Double.Parse(dt_flight.Rows(i).Item(0)).ToString & "\nAcceleration" + "\n#VALX s" + "\n#VALY{N2} g"

                j = j + 1
                ProgressBarIncrease()
            Next
            ' A row index of 0 is treated as not found, so an event at flight row 0 gets no
            ' marker. Every marked row was found between Xmin and Xmax, so subtracting Xmin gives
            ' a valid point index.
            If altgmax(1) <> 0 Then
                Chart_ALT.Series("ALT").Points(altgmax(1) - Xmin).BorderWidth = 5
                Chart_ALT.Series("ALT").Points(altgmax(1) - Xmin).Color = Color.Red
                Chart_ALT.Series("ALT").Points(altgmax(1) - Xmin).Label = "G max"
                Chart_ALT.Series("ALT").Points(altgmax(1) - Xmin).LabelForeColor = Color.Red
            End If
            If altvmax(1) <> 0 Then
                Chart_ALT.Series("ALT").Points(altvmax(1) - Xmin).BorderWidth = 5
                Chart_ALT.Series("ALT").Points(altvmax(1) - Xmin).Color = Color.Red
                Chart_ALT.Series("ALT").Points(altvmax(1) - Xmin).Label = "V max"
                Chart_ALT.Series("ALT").Points(altvmax(1) - Xmin).LabelForeColor = Color.Red
            End If
            If burnout(1) <> 0 Then
                Chart_ALT.Series("ALT").Points(burnout(1) - Xmin).BorderWidth = 5
                Chart_ALT.Series("ALT").Points(burnout(1) - Xmin).Color = Color.Red
                Chart_ALT.Series("ALT").Points(burnout(1) - Xmin).Label = "Burn Out"
                Chart_ALT.Series("ALT").Points(burnout(1) - Xmin).LabelForeColor = Color.Red
            End If
        End If

        'SAVE & SHOW SETTINGS TO USER**************************************************************************************
        Label_ALmax.Text = "ALmax=" & altmax(0).ToString("F1") & "m"
        ' F0 and F1 format to zero or one decimal. With no flight rows, this method does not
        ' recompute these fields before showing them.
        Label_ALvma.Text = "ALvma=" & altvmax(0).ToString("F1") & "m"
        Label_ALgma.Text = "ALgma=" & altgmax(0).ToString("F1") & "m"
        Label_Vasc.Text = "Vasc=" & vasc(0).ToString("F0") & "m/s"
        Label_Vmas.Text = "Vmas=" & vmaxasc(0).ToString("F0") & "m/s"
        Label_Tasc.Text = "Tasc=" & tasc(0).ToString("F1") & "s"
        Label_Vdes.Text = "Vdes=" & vdesc(0).ToString("F0") & "m/s"
        Label_Vmde.Text = "Vmde=" & vmaxdesc(0).ToString("F0") & "m/s"
        Label_Tdes.Text = "Tdes=" & tdesc(0).ToString("F1") & "s"
        Label_Gmax.Text = "Gmax=" & gmax(0).ToString("F0") & "g"
        Label_Tgmax.Text = "Tgmax=" & tgmax(0).ToString("F1") & "s"
        Label_Gavg.Text = "Gavg=" & gavg(0).ToString("F0") & "g"
        ' The status is cleared and the bar hidden only on this path; the early Exit Sub branches
        ' leave both as they were.
        Label_Status1.Text = ""
        ProgressBar_Main.Visible = False
    End Sub


    ' OPEN FILE: a data file as DownloadMemory writes it.
    Public Sub OpenFile()
        ' The dialog opens in the DATA FILES folder under the current working directory and lists
        ' .txt files; cancelling loads nothing.
        Dim openFileDialog1 As New OpenFileDialog
        openFileDialog1.InitialDirectory = Directory.GetCurrentDirectory() & "\DATA FILES"
        openFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            OpenDataFile(openFileDialog1.FileName)
        End If
        ' The main radio button is checked whether or not a file was chosen.
        RadioButton_Main.Checked = True
    End Sub

    ''' <summary>
    ''' Shows the file in TextBox_Data and puts each "n;time;line" data line into columns 0 to 6 of
    ''' dt_signature, or of dt_flight after "'===FLIGHT RECORD===". Lines that begin with an
    ''' apostrophe are comments, settings or markers.
    ''' </summary>
    Public Sub OpenDataFile(ByVal file_name As String)
        ' Data lines go to dt_signature until the flight marker and to dt_flight after it; the
        ' switch happens once and never goes back.
        Dim table As DataTable = dt_signature
        ' The whole file is read before either table is cleared, so a read that throws leaves the
        ' previous data in place.
        Dim lines() As String = File.ReadAllLines(file_name)
        dt_signature.Rows.Clear()
        dt_flight.Rows.Clear()
        ' The header's zero characters would end the text that the box shows.
        TextBox_Data.Text = String.Join(vbCrLf, lines).Replace(vbNullChar, "")
        For Each line As String In lines
            If line.StartsWith("'===FLIGHT RECORD===") Then
                table = dt_flight
            ElseIf line <> "" And Not line.StartsWith("'") Then
                ' Split fields fill the columns in order. A line with fewer fields leaves the
                ' remaining columns at their defaults, and a line with more fields than the table
                ' has columns makes Rows.Add throw.
                table.Rows.Add(line.Split(";"c))
            End If
        Next
        ' The counts cover every data line read, so a flight count of 0 shows that no flight
        ' marker, or no line after it, was found.
        Label_Status1.Text = "LOADED " & dt_signature.Rows.Count & " SIGNATURE AND " & dt_flight.Rows.Count & " FLIGHT LINES"
    End Sub

End Class
