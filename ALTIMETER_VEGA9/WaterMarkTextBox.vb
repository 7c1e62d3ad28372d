''' <summary>
''' A TextBox that shows WaterMarkText in WaterMarkColor while it is empty and not focused. The
''' watermark is only drawn: Text stays empty, so DownloadMemory writes no note into the file.
''' </summary>
Public Class WaterMarkTextBox
    Inherits TextBox

    Public Property WaterMarkText As String
    Public Property WaterMarkColor As Color = Color.Gray

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        ' &HF is WM_PAINT: the watermark is drawn over the box's own painting.
        If m.Msg = &HF AndAlso Text = "" AndAlso Not Focused Then
            Using g As Graphics = CreateGraphics()
                TextRenderer.DrawText(g, WaterMarkText, Font, ClientRectangle, WaterMarkColor, TextFormatFlags.Left)
            End Using
        End If
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        MyBase.OnLostFocus(e)
        Invalidate()
    End Sub
End Class
