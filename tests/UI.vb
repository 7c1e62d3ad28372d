''' <summary>
''' Runs each test's body on one UI thread, where every form of the tests lives, and answers the
''' program's modal dialogs by pressing their buttons.
''' </summary>
Module UI

    Private ReadOnly work As New System.Collections.Concurrent.BlockingCollection(Of Action)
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
            ui_thread.IsBackground = True
            ui_thread.SetApartmentState(Threading.ApartmentState.STA)
            ui_thread.Start()
        End If
        Using done As New Threading.ManualResetEventSlim
            work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         End Try
                         answers.Clear()
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Presses, in turn, each dialog button whose text is given, as the dialogs open.</summary>
    Sub Answer(ByVal ParamArray buttons() As String)
        For Each text As String In buttons
            answers.Enqueue(text)
        Next
        If answerer Is Nothing Then answerer = New Timer With {.Interval = 50}
        answerer.Start()
    End Sub

    Private Sub answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles answerer.Tick
        If answers.Count = 0 Then Return
        For Each dialog As Form In Application.OpenForms
            If dialog.Visible AndAlso dialog.Modal Then
                For Each button As Control In dialog.Controls
                    If TypeOf button Is Button AndAlso button.Text.Replace("&", "") = answers.Peek() Then
                        answers.Dequeue()
                        CType(button, Button).PerformClick()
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
        Assert.Empty(answers)
    End Sub

    Sub Pump(ByVal milliseconds As Integer)
        Dim start As Date = Now
        While (Now - start).TotalMilliseconds < milliseconds
            Application.DoEvents()
        End While
    End Sub

End Module
