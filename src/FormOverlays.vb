Public Class FormOverlays

    ''' <summary>
    ''' The analysis chosen with OK, or Nothing when OK is pressed with no analysis selected.
    ''' </summary>
    Public LoadedAnalysis As Analysis

    ''' <summary>
    ''' Lists the analyses that "Save results as..." saved in Settings.PathSave, by name.
    ''' </summary>
    Public Sub CreateList()
        lbOverlays.Items.Clear()
        For Each aFile As String In IO.Directory.GetFiles(Settings.PathSave, "*.sav")
            lbOverlays.Items.Add(Analysis.LoadSaveFile(Settings.PathSave, IO.Path.GetFileNameWithoutExtension(aFile), False).Name)
        Next
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If lbOverlays.SelectedIndex < 0 Then
            LoadedAnalysis = Nothing
        Else
            LoadedAnalysis = Analysis.LoadSaveFile(Settings.PathSave, lbOverlays.SelectedItem.ToString, True)
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected saved analysis, its .sav and its folder, and lists the rest.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If lbOverlays.SelectedIndex >= 0 Then
            Analysis.DeleteSaveFile(Settings.PathSave, lbOverlays.SelectedItem.ToString)
            CreateList()
        End If
    End Sub
End Class
