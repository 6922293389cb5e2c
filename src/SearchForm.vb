''' <summary>
''' Searches MainForm's ResultsGrid downward for the next row whose fourth cell contains the typed
''' text, and selects that cell. FindLine holds the starting row between clicks. Closing the form
''' resets FindLine to the grid's current row and clears the box.
''' </summary>
Public NotInheritable Class SearchForm

    Private FindLine As Integer = 0

    Private Sub SearchForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub SearchForm_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Closed
        Try
            FindLine = My.Forms.MainForm.ResultsGrid.CurrentRow.Index
        Catch ex As System.Exception
            ' With no current row, the next search starts from the top.
            FindLine = 0
            Beep()
        End Try
        FindTextBox.Clear()
        FindTextBox.ResetBackColor()
    End Sub

    Private Sub FindButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindButton.Click
        Try
            For i As Integer = FindLine To My.Forms.MainForm.ResultsGrid.Rows.Count - 1
                ' The match is case-sensitive. A Nothing cell value throws here and ends the
                ' search with a beep.
                If My.Forms.MainForm.ResultsGrid.Rows(i).Cells(3).Value.ToString().Contains(FindTextBox.Text) Then
                    My.Forms.MainForm.ResultsGrid.CurrentCell = My.Forms.MainForm.ResultsGrid.Rows(i).Cells(3)
                    ' The next search starts just past the match: a hit on row 4 resumes at row 5.
                    ' With no hit, FindLine stays unchanged.
                    FindLine = My.Forms.MainForm.ResultsGrid.CurrentRow.Index + 1
                    Return
                End If
            Next
        Catch ex As Exception
            Beep()
        End Try
    End Sub

End Class
