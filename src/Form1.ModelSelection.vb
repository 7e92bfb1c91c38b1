' Lets the user pick a solution model from a shared popup menu and keeps two model buttons showing
' the same choice. A click on either button records that button and opens the menu beside it.
' Choosing a menu item copies the item's text and tag onto the recorded button and mirrors them
' onto its partner. It then returns to the first tab and refreshes whether calculation is allowed.
' The chosen model lives in each button's Tag, which is what the selection check reads.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Global Variables, Enums, Classes..."

    ''' <summary>
    ''' Values are fixed explicitly, so reordering members does not change their numbers;
    ''' AxisY2Title is 4 and AxisX2Title is 5.
    ''' </summary>
    Public Enum ChartDescProperty As Integer
        Title = 0
        AxisXTitle = 1
        AxisYTitle = 2
        PrintTitle = 3
        AxisY2Title = 4
        AxisX2Title = 5
    End Enum

#End Region

    Private Sub Panel4_Paint(sender As Object, e As PaintEventArgs) Handles Panel4.Paint
    End Sub

    Private Sub lblIsoterm1_Click(sender As Object, e As EventArgs) Handles lblIsoterm1.Click
    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click
    End Sub

    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click
    End Sub

    Private Sub Chart23_Click(sender As Object, e As EventArgs) Handles Chart23.Click
    End Sub

    Private Sub MenuStrip1_MouseMove(sender As Object, e As MouseEventArgs) Handles MenuStrip1.MouseMove
    End Sub

#Region "Solution Model"

    Private Sub ModelItemClick(sender As Object, e As EventArgs)
        'Gets the selected model of the MenuItem and set the ModelButton.Text to it
        SelectedModelButton.Text = DirectCast(sender, MenuItem).Text
        ' The Tag, not the Text, marks a button as having a model, so a menu item without a Tag
        ' leaves IsModelSelected false even though the text changes.
        SelectedModelButton.Tag = DirectCast(sender, MenuItem).Tag
        ' Whichever button opened the menu, the other one receives the same Text and Tag, so both
        ' always show one model.
        If SelectedModelButton.Name = "ButtonSolutionModel1" Then
            ButtonStartModel1.Text = SelectedModelButton.Text
            ButtonStartModel1.Tag = SelectedModelButton.Tag
            TabControl1.SelectedIndex = 0
            ' The model choice affects readiness, so the calculate state is re-evaluated from the
            ' current DataIsValid.
            CanCalculate(DataIsValid)
        End If
        If SelectedModelButton.Name = "ButtonStartModel1" Then
            ButtonSolutionModel1.Text = SelectedModelButton.Text
            ButtonSolutionModel1.Tag = SelectedModelButton.Tag
            TabControl1.SelectedIndex = 0
            CanCalculate(DataIsValid)
        End If
    End Sub

    ''' <summary>
    ''' Only a Nothing Tag counts as unselected; any non-Nothing Tag returns True.
    ''' </summary>
    Function IsModelSelected(btn As Button) As Boolean
        'Identify if the model was selected by checking its tag
        If (btn.Tag Is Nothing) Then
            Return False
        End If
        Return True
    End Function

    Private Sub ShowModelMenu(sender As Object, e As EventArgs) Handles ButtonSolutionModel1.Click, ButtonStartModel1.Click
        ' This must run before a menu item is clicked, since ModelItemClick writes into whichever
        ' button is stored here.
        SelectedModelButton = DirectCast(sender, Button)
        Models.Menu.Show(SelectedModelButton, New Point(20, 20))
    End Sub

#End Region

    Private Sub Label18_Click(sender As Object, e As EventArgs) Handles Label18.Click
    End Sub

    Private Sub gvResultTab1_CellContentClick_1(sender As Object, e As DataGridViewCellEventArgs) Handles gvResultTab1.CellContentClick
    End Sub

    Private Sub Label20_Click(sender As Object, e As EventArgs) Handles Label20.Click
    End Sub

    Private Sub Label21_Click(sender As Object, e As EventArgs) Handles Label21.Click
    End Sub

    Private Sub Panel9_Paint(sender As Object, e As PaintEventArgs) Handles Panel9.Paint
    End Sub

End Class
