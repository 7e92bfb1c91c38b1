''' <summary>
''' Both buttons only hide the dialog, without closing or disposing it, so the same instance can be
''' shown again.
''' </summary>
Public Class SaveDialog


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Hide()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Hide()
    End Sub
End Class
