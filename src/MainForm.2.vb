Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents NoteBox As TextBox
    Friend WithEvents CountUpDown As NumericUpDown
    Friend WithEvents DelayUpDown As NumericUpDown
    Friend WithEvents FirstRangeBox As NumericUpDown
    Friend WithEvents IntervalUpDown As NumericUpDown
    Friend WithEvents EndInput As NumericUpDown
    Friend WithEvents FourthRangeBox As NumericUpDown

    ''' <summary>
    ''' Builds the start and end text from six up-down controls and adds them, with the note, as
    ''' cells of a new grid row.
    ''' </summary>
    Private Sub OnAddClicked(ByVal sender As Object, ByVal e As EventArgs)

        Dim startText As String = ""
        Dim rowIndex As Integer
        Dim endText As String = ""

        ' Each control's value is compared against a threshold. Values below it take a different
        ' string than those at or above it, so both branches of each pair must change together.
        If SelfHolder072.Invoke(SenarySentinel.Call(FirstRangeBox), New Decimal(ConstantTable.GetValue(3068))) < ConstantTable.GetValue(3072) Then
            startText = SingletonHolder82.Invoke(ResourceStrings.GetString(9229), SelfHolder069.Invoke(SenarySentinel.Call(FirstRangeBox)))
        Else
            startText = SelfHolder069.Invoke(SenarySentinel.Call(FirstRangeBox))
        End If

        If SelfHolder072.Invoke(SenarySentinel.Call(DelayUpDown), New Decimal(ConstantTable.GetValue(3076))) < ConstantTable.GetValue(3080) Then
            ' The start text is built in order from FirstRangeBox, then DelayUpDown, then
            ' CountUpDown. Reordering these blocks changes the text written into the grid.
            startText = SelfHolder123.Invoke(startText, ResourceStrings.GetString(9232), SelfHolder069.Invoke(SenarySentinel.Call(DelayUpDown)))
        Else
            startText = SelfHolder123.Invoke(startText, ResourceStrings.GetString(9226), SelfHolder069.Invoke(SenarySentinel.Call(DelayUpDown)))
        End If

        If SelfHolder072.Invoke(SenarySentinel.Call(CountUpDown), New Decimal(ConstantTable.GetValue(3084))) < ConstantTable.GetValue(3088) Then
            startText = SelfHolder123.Invoke(startText, ResourceStrings.GetString(9232), SelfHolder069.Invoke(SenarySentinel.Call(CountUpDown)))
        Else
            startText = SelfHolder123.Invoke(startText, ResourceStrings.GetString(9226), SelfHolder069.Invoke(SenarySentinel.Call(CountUpDown)))
        End If

        ' The end text follows the same pattern from FourthRangeBox, EndInput and IntervalUpDown.
        If SelfHolder072.Invoke(SenarySentinel.Call(FourthRangeBox), New Decimal(ConstantTable.GetValue(3092))) < ConstantTable.GetValue(3096) Then
            endText = SingletonHolder82.Invoke(ResourceStrings.GetString(9229), SelfHolder069.Invoke(SenarySentinel.Call(FourthRangeBox)))
        Else
            endText = SelfHolder069.Invoke(SenarySentinel.Call(FourthRangeBox))
        End If

        If SelfHolder072.Invoke(SenarySentinel.Call(EndInput), New Decimal(ConstantTable.GetValue(3100))) < ConstantTable.GetValue(3104) Then
            endText = SelfHolder123.Invoke(endText, ResourceStrings.GetString(9232), SelfHolder069.Invoke(SenarySentinel.Call(EndInput)))
        Else
            endText = SelfHolder123.Invoke(endText, ResourceStrings.GetString(9226), SelfHolder069.Invoke(SenarySentinel.Call(EndInput)))
        End If

        If SelfHolder072.Invoke(SenarySentinel.Call(IntervalUpDown), New Decimal(ConstantTable.GetValue(3108))) < ConstantTable.GetValue(3112) Then
            endText = SelfHolder123.Invoke(endText, ResourceStrings.GetString(9232), SelfHolder069.Invoke(SenarySentinel.Call(IntervalUpDown)))
        Else
            endText = SelfHolder123.Invoke(endText, ResourceStrings.GetString(9226), SelfHolder069.Invoke(SenarySentinel.Call(IntervalUpDown)))
        End If

        SingletonHolder142.Call(SingletonHolder22.Call(SelfHolder087.Call(SelfHolder088.Call(ResultsGrid)), ConstantTable.GetValue(3116)), startText)
        SingletonHolder142.Call(SingletonHolder22.Call(SelfHolder087.Call(SelfHolder088.Call(ResultsGrid)), ConstantTable.GetValue(3120)), endText)
        SingletonHolder142.Call(SingletonHolder22.Call(SelfHolder087.Call(SelfHolder088.Call(ResultsGrid)), ConstantTable.GetValue(3124)), SingletonHolder53.Call(NoteBox))

        ' The row index is read after the three cells are set, so it reflects the row just filled.
        rowIndex = SelfHolder028.Call(SelfHolder088.Call(ResultsGrid))

        ' Any exception here is swallowed. If the cell call throws, OnLoadDefaults is skipped and
        ' the row keeps its current state.
        Try
            CellEnabledSetter.Call(SingletonHolder22.Call(SelfHolder087.Call(SingletonHolder101.Call(QuaternarySentinel.Call(ResultsGrid), rowIndex + ConstantTable.GetValue(3128))), ConstantTable.GetValue(3132)), ConstantTable.GetValue(3136) <> 0)
            OnLoadDefaults(sender, e)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Readies the entry for the next row: it becomes the current row, and the boxes are emptied.
    ''' </summary>
    Private Sub OnLoadDefaults(ByVal sender As Object, ByVal e As EventArgs)
        ResultsGrid.CurrentCell = ResultsGrid.Rows(ResultsGrid.CurrentRow.Index + 1).Cells(1)
        For Each timeBox As NumericUpDown In New NumericUpDown() {FirstRangeBox, DelayUpDown, CountUpDown, FourthRangeBox, EndInput, IntervalUpDown}
            timeBox.Value = 0
        Next
        NoteBox.Clear()
    End Sub

    Private Sub OnExportClicked(ByVal sender As Object, ByVal e As EventArgs)

        Dim writer As System.IO.StreamWriter

        ' If this check passes and the following call throws, a message is shown and the method
        ' returns before any writer is opened or any row is written.
        If SelfHolder125.Invoke(SelfHolder137.Invoke(SelfHolder137.Invoke(SingletonHolder107.Call(Me), ResourceStrings.GetString(9153), "", ConstantTable.GetValue(3140), ConstantTable.GetValue(3144), ConstantTable.GetValue(3148)), ResourceStrings.GetString(9511), ResourceStrings.GetString(9520), ConstantTable.GetValue(3152), ConstantTable.GetValue(3156), ConstantTable.GetValue(3160))) Then
            Try
                SingletonHolder76.Invoke(SelfHolder137.Invoke(SelfHolder137.Invoke(SingletonHolder107.Call(Me), ResourceStrings.GetString(9153), "", ConstantTable.GetValue(3164), ConstantTable.GetValue(3168), ConstantTable.GetValue(3172)), ResourceStrings.GetString(9511), ResourceStrings.GetString(9520), ConstantTable.GetValue(3176), ConstantTable.GetValue(3180), ConstantTable.GetValue(3184)))
            Catch ex As Exception
                Dim failResult As DialogResult = SelfHolder068.Invoke(SelfHolder123.Invoke(ResourceStrings.GetString(9541), SelfHolder137.Invoke(SelfHolder137.Invoke(SingletonHolder107.Call(Me), ResourceStrings.GetString(9153), "", ConstantTable.GetValue(3188), ConstantTable.GetValue(3192), ConstantTable.GetValue(3196)), ResourceStrings.GetString(9511), ResourceStrings.GetString(9520), ConstantTable.GetValue(3200), ConstantTable.GetValue(3204), ConstantTable.GetValue(3208)), ResourceStrings.GetString(9560)))
                Exit Sub
            End Try
        End If

        writer = SelfHolder085.Invoke(SelfHolder137.Invoke(SelfHolder137.Invoke(SingletonHolder107.Call(Me), ResourceStrings.GetString(9153), "", ConstantTable.GetValue(3212), ConstantTable.GetValue(3216), ConstantTable.GetValue(3220)), ResourceStrings.GetString(9511), ResourceStrings.GetString(9520), ConstantTable.GetValue(3224), ConstantTable.GetValue(3228), ConstantTable.GetValue(3232)), ConstantTable.GetValue(3236) <> 0, SelfHolder139.Invoke())

        Dim firstRow As Integer = ConstantTable.GetValue(3240)
        Dim rowNumber As Integer
        ' lastRow is inclusive, so the loop covers firstRow through lastRow. When the derived
        ' lastRow is below firstRow, the loop body never runs.
        Dim lastRow As Integer = SingletonHolder92.Call(QuaternarySentinel.Call(ResultsGrid)) - ConstantTable.GetValue(3244)

        rowNumber = firstRow
        Do While rowNumber <= lastRow
            ' Each line holds an entry number derived from rowNumber, followed by three cells of
            ' that row joined by separator strings.
            LineWriterHolder.Call(writer, SelfHolder025.Invoke(SelfHolder025.Invoke(SelfHolder025.Invoke(SelfHolder025.Invoke(SelfHolder025.Invoke(SelfHolder025.Invoke(SelfHolder025.Invoke(SingletonHolder82.Invoke(PrimarySentinel.Invoke(rowNumber + ConstantTable.GetValue(3248)), ResourceStrings.GetString(9639)), SelfHolder038.Call(SingletonHolder22.Call(SelfHolder087.Call(SingletonHolder101.Call(QuaternarySentinel.Call(ResultsGrid), rowNumber)), ConstantTable.GetValue(3252)))), ResourceStrings.GetString(9644)), SelfHolder038.Call(SingletonHolder22.Call(SelfHolder087.Call(SingletonHolder101.Call(QuaternarySentinel.Call(ResultsGrid), rowNumber)), ConstantTable.GetValue(3256)))), ResourceStrings.GetString(9639)), SelfHolder038.Call(SingletonHolder22.Call(SelfHolder087.Call(SingletonHolder101.Call(QuaternarySentinel.Call(ResultsGrid), rowNumber)), ConstantTable.GetValue(3260)))), ResourceStrings.GetString(9639)), ResourceStrings.GetString(9639)))
            ' No exception handling surrounds the loop. A throw while reading a cell or writing
            ' ends the method before the writer call below and before the confirmation.
            rowNumber = rowNumber + ConstantTable.GetValue(3264)
        Loop

        SingletonHolder35.Call(writer)

        ' The confirmation is shown only after every row has been written and the writer call has
        ' returned.
        Dim doneResult As DialogResult = SelfHolder068.Invoke(SingletonHolder82.Invoke(ResourceStrings.GetString(9655), SelfHolder137.Invoke(SelfHolder137.Invoke(SingletonHolder107.Call(Me), ResourceStrings.GetString(9153), "", ConstantTable.GetValue(3268), ConstantTable.GetValue(3272), ConstantTable.GetValue(3276)), ResourceStrings.GetString(9511), ResourceStrings.GetString(9520), ConstantTable.GetValue(3280), ConstantTable.GetValue(3284), ConstantTable.GetValue(3288))))

    End Sub

    Private Sub OnKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        ' Only one key value triggers the deletion. Any exception from the removal, such as when
        ' there is no current row, is ignored.
        If SelfHolder109.Call(e) = ConstantTable.GetValue(3292) Then
            Try
                SelfHolder079.Call(QuaternarySentinel.Call(ResultsGrid), SelfHolder028.Call(SelfHolder088.Call(ResultsGrid)))
            Catch ex As Exception
            End Try
        End If

    End Sub

End Class
