<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub StartShowsTheDisclaimerAndAgreeingKeepsTheMainWindow()
        UI.Run(Sub()
                   Dim main As GARVEVEL_APP = UI.StartMain()
                   ' StartMain pressed I AGREE, so the disclaimer is hidden and the main window
                   ' stays.
                   Assert.False(Global.ALTIMETER_VEGA9.My.MyProject.Forms.DisclaimerForm.Visible)
                   Assert.True(main.Visible)
                   Assert.Equal("", main.Label_Status1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub DisagreeingClosesTheMainWindow()
        UI.Run(Sub()
                   Dim main As GARVEVEL_APP = Global.ALTIMETER_VEGA9.My.MyProject.Forms.GARVEVEL_APP
                   ' Queued before Show, because the disclaimer opens as a modal dialog while the
                   ' window shows.
                   UI.Answer("I DISAGREE")
                   main.Show()
                   UI.WaitAnswered()
                   ' Pumps messages so the window's close can finish.
                   UI.Pump(100)
                   Assert.True(main.IsDisposed)
               End Sub)
    End Sub

End Class
