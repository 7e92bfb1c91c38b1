Public Class FormZoom

    ''' <summary>
    ''' The window is borderless, so clicking the image is the way to hide it.
    ''' </summary>
    Private Sub ZoomImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomImg.Click
        Me.Hide()
    End Sub
End Class
