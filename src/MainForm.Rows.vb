' Fills rows of a grid from six NumericUpDown boxes and a note box, exports the grid to a text
' file, and removes rows on a key press. OnAddClicked builds a start text and an end text from the
' boxes. It writes them and NoteBox's text into ResultsGrid's current row. It then tries to select
' a cell in a later row and call OnLoadDefaults, which moves the current cell down one row, sets
' all six boxes to 0 and clears the note. OnExportClicked derives a file path from the form's
' caption, deletes any existing file at that path, and writes one line per grid row.
' ResultsGrid_KeyDown passes the current row index to RemoveRow when one configured key is
' pressed.
Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its text is copied unchanged into the third written cell of the current row, and
    ''' OnLoadDefaults clears it after a successful add.
    ''' </summary>
    Friend WithEvents NoteBox As TextBox
    ''' <summary>
    ''' Only each box's Value is read. The result of comparing it with a table constant chooses
    ''' which text goes before it, and OnLoadDefaults sets all six back to 0.
    ''' </summary>
    Friend WithEvents StartSecondsUpDown As NumericUpDown
    Friend WithEvents StartMinutesUpDown As NumericUpDown
    Friend WithEvents StartHoursUpDown As NumericUpDown
    Friend WithEvents EndSecondsUpDown As NumericUpDown
    Friend WithEvents EndMinutesUpDown As NumericUpDown
    Friend WithEvents EndHoursUpDown As NumericUpDown

    ''' <summary>
    ''' Writes into the row that is current when the button is clicked, not into a new row.
    ''' </summary>
    Private Sub OnAddClicked(ByVal sender As Object, ByVal e As EventArgs)

        Dim startText As String = ""
        Dim rowIndex As Integer
        Dim endText As String = ""

        ' Decimal.Compare returns a negative, zero or positive number. Testing that number against
        ' a table constant picks between a resource-string prefix and the bare value converted by
        ' CStr.
        If Decimal.Compare(StartHoursUpDown.Value, New Decimal(ConstantTable.GetValue(3068))) < ConstantTable.GetValue(3072) Then
            startText = ResourceStrings.GetString(9229) & StartHoursUpDown.Value
        Else
            startText = CStr(StartHoursUpDown.Value)
        End If

        If Decimal.Compare(StartMinutesUpDown.Value, New Decimal(ConstantTable.GetValue(3076))) < ConstantTable.GetValue(3080) Then
            ' The start text is built in order from StartHoursUpDown, then StartMinutesUpDown, then
            ' StartSecondsUpDown. Reordering these blocks changes the text written into the grid.
            startText = startText & ResourceStrings.GetString(9232) & StartMinutesUpDown.Value
        Else
            ' When the comparison fails, a different resource string joins the minutes to the text
            ' built so far.
            startText = startText & ResourceStrings.GetString(9226) & StartMinutesUpDown.Value
        End If

        If Decimal.Compare(StartSecondsUpDown.Value, New Decimal(ConstantTable.GetValue(3084))) < ConstantTable.GetValue(3088) Then
            startText = startText & ResourceStrings.GetString(9232) & StartSecondsUpDown.Value
        Else
            startText = startText & ResourceStrings.GetString(9226) & StartSecondsUpDown.Value
        End If

        ' The end text follows the same pattern from EndHoursUpDown, EndMinutesUpDown and EndSecondsUpDown.
        If Decimal.Compare(EndHoursUpDown.Value, New Decimal(ConstantTable.GetValue(3092))) < ConstantTable.GetValue(3096) Then
            endText = ResourceStrings.GetString(9229) & EndHoursUpDown.Value
        Else
            endText = CStr(EndHoursUpDown.Value)
        End If

        If Decimal.Compare(EndMinutesUpDown.Value, New Decimal(ConstantTable.GetValue(3100))) < ConstantTable.GetValue(3104) Then
            endText = endText & ResourceStrings.GetString(9232) & EndMinutesUpDown.Value
        Else
            endText = endText & ResourceStrings.GetString(9226) & EndMinutesUpDown.Value
        End If

        If Decimal.Compare(EndSecondsUpDown.Value, New Decimal(ConstantTable.GetValue(3108))) < ConstantTable.GetValue(3112) Then
            endText = endText & ResourceStrings.GetString(9232) & EndSecondsUpDown.Value
        Else
            endText = endText & ResourceStrings.GetString(9226) & EndSecondsUpDown.Value
        End If

        ' The three cell indexes come from the table, so changing the grid's column order means
        ' changing those constants too.
        ResultsGrid.CurrentRow.Cells(ConstantTable.GetValue(3116)).Value = startText
        ResultsGrid.CurrentRow.Cells(ConstantTable.GetValue(3120)).Value = endText
        ResultsGrid.CurrentRow.Cells(ConstantTable.GetValue(3124)).Value = NoteBox.Text

        ' The index is read after the cells are written, so it still names the row that was just
        ' filled.
        rowIndex = ResultsGrid.CurrentRow.Index

        Try
            ' The table constant is compared with 0 to give the Boolean for Selected.
            ResultsGrid.Rows(rowIndex + ConstantTable.GetValue(3128)).Cells(ConstantTable.GetValue(3132)).Selected = ConstantTable.GetValue(3136) <> 0
            ' Any exception from indexing the later row or from OnLoadDefaults is swallowed. If
            ' the exception comes before OnLoadDefaults finishes, the boxes keep their values.
            OnLoadDefaults(sender, e)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Readies the entry for the next row: it becomes the current row, and the boxes are emptied.
    ''' </summary>
    Private Sub OnLoadDefaults(ByVal sender As Object, ByVal e As EventArgs)
        ' Rows(index + 1) throws when the current row is the grid's last row, and that ends the
        ' method before any box is reset.
        ResultsGrid.CurrentCell = ResultsGrid.Rows(ResultsGrid.CurrentRow.Index + 1).Cells(1)
        For Each timeBox As NumericUpDown In New NumericUpDown() {StartHoursUpDown, StartMinutesUpDown, StartSecondsUpDown, EndHoursUpDown, EndMinutesUpDown, EndSecondsUpDown}
            timeBox.Value = 0
        Next
        NoteBox.Clear()
    End Sub

    Private Sub OnExportClicked(ByVal sender As Object, ByVal e As EventArgs)

        Dim writer As System.IO.StreamWriter

        ' The path is Me.Text with one resource string removed and another replaced, and Replace's
        ' start, count and compare arguments come from the table. The same expression is
        ' recomputed at each use, so every use agrees only while the caption is unchanged.
        If IO.File.Exists(Replace(Replace(Me.Text, ResourceStrings.GetString(9153), "", ConstantTable.GetValue(3140), ConstantTable.GetValue(3144), ConstantTable.GetValue(3148)), ResourceStrings.GetString(9511), ResourceStrings.GetString(9520), ConstantTable.GetValue(3152), ConstantTable.GetValue(3156), ConstantTable.GetValue(3160))) Then
            Try
                IO.File.Delete(Replace(Replace(Me.Text, ResourceStrings.GetString(9153), "", ConstantTable.GetValue(3164), ConstantTable.GetValue(3168), ConstantTable.GetValue(3172)), ResourceStrings.GetString(9511), ResourceStrings.GetString(9520), ConstantTable.GetValue(3176), ConstantTable.GetValue(3180), ConstantTable.GetValue(3184)))
            Catch ex As Exception
                ' If the old file cannot be deleted, a message naming the path is shown and
                ' nothing is written.
                MessageBox.Show(ResourceStrings.GetString(9541) & Replace(Replace(Me.Text, ResourceStrings.GetString(9153), "", ConstantTable.GetValue(3188), ConstantTable.GetValue(3192), ConstantTable.GetValue(3196)), ResourceStrings.GetString(9511), ResourceStrings.GetString(9520), ConstantTable.GetValue(3200), ConstantTable.GetValue(3204), ConstantTable.GetValue(3208)) & ResourceStrings.GetString(9560))
                Exit Sub
            End Try
        End If

        ' The second argument is StreamWriter's append flag, formed by comparing a table constant
        ' with 0. The file is encoded as UTF-8.
        writer = New System.IO.StreamWriter(Replace(Replace(Me.Text, ResourceStrings.GetString(9153), "", ConstantTable.GetValue(3212), ConstantTable.GetValue(3216), ConstantTable.GetValue(3220)), ResourceStrings.GetString(9511), ResourceStrings.GetString(9520), ConstantTable.GetValue(3224), ConstantTable.GetValue(3228), ConstantTable.GetValue(3232)), ConstantTable.GetValue(3236) <> 0, System.Text.Encoding.UTF8)

        Dim firstRow As Integer = ConstantTable.GetValue(3240)
        Dim rowNumber As Integer
        ' Rows from firstRow through lastRow inclusive are written. Both bounds come from the
        ' table, and lastRow is the row count minus a constant.
        Dim lastRow As Integer = ResultsGrid.Rows.Count - ConstantTable.GetValue(3244)

        rowNumber = firstRow
        Do While rowNumber <= lastRow
            ' Each line is the row number offset by a constant, then three cell values joined by
            ' resource-string separators, then two more copies of one separator.
            writer.WriteLine(rowNumber + ConstantTable.GetValue(3248) & ResourceStrings.GetString(9639) & ResultsGrid.Rows(rowNumber).Cells(ConstantTable.GetValue(3252)).Value & ResourceStrings.GetString(9644) & ResultsGrid.Rows(rowNumber).Cells(ConstantTable.GetValue(3256)).Value & ResourceStrings.GetString(9639) & ResultsGrid.Rows(rowNumber).Cells(ConstantTable.GetValue(3260)).Value & ResourceStrings.GetString(9639) & ResourceStrings.GetString(9639))
            rowNumber = rowNumber + ConstantTable.GetValue(3264)
        Loop

        ' If a write throws inside the loop, the exception leaves the method, so Close and the
        ' completion message are skipped.
        writer.Close()

        MessageBox.Show(ResourceStrings.GetString(9655) & Replace(Replace(Me.Text, ResourceStrings.GetString(9153), "", ConstantTable.GetValue(3268), ConstantTable.GetValue(3272), ConstantTable.GetValue(3276)), ResourceStrings.GetString(9511), ResourceStrings.GetString(9520), ConstantTable.GetValue(3280), ConstantTable.GetValue(3284), ConstantTable.GetValue(3288)))

    End Sub

    Private Sub ResultsGrid_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        ' Only the key equal to this table constant triggers removal. Any exception from
        ' RemoveRow, or from having no current row, is ignored.
        If e.KeyCode = ConstantTable.GetValue(3292) Then
            Try
                RemoveRow(ResultsGrid.Rows, ResultsGrid.CurrentRow.Index)
            Catch ex As Exception
            End Try
        End If

    End Sub

End Class
