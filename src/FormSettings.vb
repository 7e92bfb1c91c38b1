Public Class FormSettings

    Private Sub Panel12_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub
    ''' <summary>
    ''' Settings are already applied by the combo handlers; this only persists them. A failed save
    ''' is reported, and the dialog still closes. Closing, unlike hiding, gives Mono the cue to enable
    ''' the main window again.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Form1.sett.Save()
        Catch ex As Exception
            MessageBox.Show("Save error" + ex.Message)
        End Try
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without reverting; any separator already chosen stays in effect, unsaved.
    ''' </summary>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub FormSettings_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Each selection goes straight to the shared settings, before OK is pressed.
    ''' </summary>
    Private Sub cbxDecSep_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxDecSep.SelectedIndexChanged
        Form1.sett.SetDecimalSeparator(DirectCast(sender, Windows.Forms.ComboBox).SelectedValue.ToString())
    End Sub

    Private Sub cbxFldSep_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxFldSep.SelectedIndexChanged
        Form1.sett.SetFieldSeparator(DirectCast(sender, Windows.Forms.ComboBox).SelectedValue.ToString())
    End Sub
End Class
