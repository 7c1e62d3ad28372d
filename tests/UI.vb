''' <summary>
''' Runs each test's body on one UI thread, where every form of the tests lives, and answers the
''' program's modal dialogs by pressing their buttons.
''' </summary>
Module UI

    ''' <summary>
    ''' Actions for the single UI thread, run in the order added.
    ''' </summary>
    Private ReadOnly work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    ''' <summary>
    ''' Dialog button texts in the order the dialogs are expected; "text|input" also types input
    ''' into the dialog.
    ''' </summary>
    Private ReadOnly answers As New Queue(Of String)
    Private WithEvents answerer As Timer
    Private ui_thread As Threading.Thread

    Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        If ui_thread Is Nothing Then
            ui_thread = New Threading.Thread(Sub()
                                                 For Each item As Action In work.GetConsumingEnumerable()
                                                     item()
                                                 Next
                                             End Sub)
            ' A background thread, so it does not keep the test process alive after the last test.
            ui_thread.IsBackground = True
            ' Windows Forms and its common dialogs need a single-threaded apartment.
            ui_thread.SetApartmentState(Threading.ApartmentState.STA)
            ui_thread.Start()
        End If
        Using done As New Threading.ManualResetEventSlim
            work.Add(Sub()
                         ' A failure is caught on the UI thread and handed back, so the thread
                         ' lives on for the next test.
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         End Try
                         ' Drops answers a failed test left and the default form instances, so the
                         ' next test's My.Forms makes new windows.
                         answers.Clear()
                         Global.ALTIMETER_VEGA9.My.MyProject.Forms.GARVEVEL_APP = Nothing
                         Global.ALTIMETER_VEGA9.My.MyProject.Forms.DisclaimerForm = Nothing
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        ' Rethrown on the test thread with its original stack trace.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Presses, in turn, each dialog button whose text is given, as the dialogs open.</summary>
    Sub Answer(ByVal ParamArray buttons() As String)
        For Each text As String In buttons
            answers.Enqueue(text)
        Next
        ' Created on the UI thread where Answer is called, so it ticks there, also inside a modal
        ' dialog's message loop.
        If answerer Is Nothing Then answerer = New Timer With {.Interval = 50}
        answerer.Start()
    End Sub

    Private Sub answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles answerer.Tick
        If answers.Count = 0 Then Return
        For Each dialog As Form In Application.OpenForms
            If dialog.Visible AndAlso dialog.Modal Then
                For Each button As Control In dialog.Controls
                    ' The "&" of a mnemonic is removed before comparing with the text before "|".
                    If TypeOf button Is Button AndAlso button.Text.Replace("&", "") = answers.Peek().Split("|"c)(0) Then
                        ' The text after "|" goes into the control with focus, such as a save
                        ' dialog's file name box.
                        If answers.Peek().Contains("|") Then dialog.ActiveControl.Text = answers.Peek().Split("|"c)(1)
                        answers.Dequeue()
                        CType(button, Button).PerformClick()
                        ' One press per tick: the next dialog may not be open yet.
                        Return
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>The program's main window, started as the program starts it, the disclaimer agreed.</summary>
    Function StartMain() As GARVEVEL_APP
        Dim main As GARVEVEL_APP = Global.ALTIMETER_VEGA9.My.MyProject.Forms.GARVEVEL_APP
        Answer("I AGREE")
        main.Show()
        WaitAnswered()
        Return main
    End Function

    ''' <summary>Pumps messages until every answer given is pressed, for 10 s at most.</summary>
    Sub WaitAnswered()
        Dim start As Date = Now
        While answers.Count > 0 And (Now - start).TotalSeconds < 10
            Application.DoEvents()
        End While
        ' Fails the test when a dialog never opened within the 10 s.
        Assert.Empty(answers)
    End Sub

    ''' <summary>Writes the MAV's memory for the stand-in and names it in MAV_MEMORY.</summary>
    Function WriteMemory(ByVal rate As String, ByVal flight_lines As Integer) As String
        Dim memory As New List(Of String) From {"'7C4Q", "'5", "'0"}
        For n As Integer = 4 To 36
            memory.Add(If(n = 9, rate, "'SETTING" & n))
        Next
        For n As Integer = 0 To 255 + flight_lines
            ' 256 pre-flight lines, then the flight lines; n = 300 gives
            ' "300;44;101325;21.50;450".
            memory.Add(n & ";" & n Mod 256 & ";101325;21.50;" & (150 + n))
        Next
        Dim file_name As String = Path.GetTempFileName()
        File.WriteAllLines(file_name, memory)
        Environment.SetEnvironmentVariable("MAV_MEMORY", file_name)
        Return file_name
    End Function

    ''' <summary>Writes a data file as DownloadMemory does, from altitudes in metres.</summary>
    Function WriteDataFile(ByVal signature As IEnumerable(Of Double), ByVal flight As IEnumerable(Of Double)) As String
        ' Header lines with null characters, then the "'20" rate line.
        Dim lines As New List(Of String) From {"'DOWNLOAD DATE" & vbNullChar, "'|MEMORY DATA STARTS HERE|" & vbNullChar, "'20"}
        lines.AddRange(signature.Select(Function(altitude, n) DataLine(n, n * 0.25, altitude)))
        lines.Add("'===FLIGHT RECORD===")
        lines.AddRange(flight.Select(Function(altitude, n) DataLine(n, n * 0.05, altitude)))
        lines.Add("'===END OF RECORD===")
        Dim file_name As String = Path.GetTempFileName()
        File.WriteAllLines(file_name, lines)
        Return file_name
    End Function

    Private Function DataLine(ByVal n As Integer, ByVal time As Double, ByVal altitude As Double) As String
        ' Pressure falls 12 per metre and temperature 1 per 100 m: flight row 2 at 100 m gives
        ' "2;0.100;2;0;100125;19;100".
        Return n & ";" & time.ToString("F3") & ";" & n & ";0;" & (101325 - 12 * altitude) & ";" & (20 - altitude / 100) & ";" & altitude
    End Function

    ''' <summary>A flight that climbs 10 m a row to 200 m at row 20 and falls back to 0 at row 40.</summary>
    Function Triangle() As IEnumerable(Of Double)
        Return Enumerable.Range(0, 41).Select(Function(n) 10.0 * Math.Min(n, 40 - n))
    End Function

    Function YValues(ByVal chart As DataVisualization.Charting.Chart, ByVal series As String) As Double()
        ' Rounded to 3 decimals so averages compare exactly with literal arrays.
        Return chart.Series(series).Points.Select(Function(p) Math.Round(p.YValues(0), 3)).ToArray()
    End Function

    Sub Pump(ByVal milliseconds As Integer)
        Dim start As Date = Now
        While (Now - start).TotalMilliseconds < milliseconds
            ' Lets timers and posted notices run while waiting.
            Application.DoEvents()
        End While
    End Sub

End Module
