Public Class FormZoom

    ''' <summary>
    ''' The window is borderless, so clicking the image is the way to close it. Closing, unlike
    ''' hiding, gives Mono the cue to enable the main window again.
    ''' </summary>
    Private Sub ZoomImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomImg.Click
        Me.Close()
    End Sub
End Class
