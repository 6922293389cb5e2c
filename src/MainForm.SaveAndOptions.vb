' Exports the results grid to a UTF-8 text file chosen in the save dialog, keeps a set of
' direction and start-position checkboxes in step with each other, and turns the number in
' StartValue into an hours, minutes, seconds and milliseconds readout. The checkbox handlers only
' write to other boxes' Checked properties, which raises those boxes' own handlers in turn.
' GoButton_Click reads the resulting checkbox states to decide whether to show a warning or run
' the conversion.
Imports System.ComponentModel

Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Matches the FileOk event's signature and never sets e.Cancel, so the dialog goes ahead once
    ''' the file is written. The second StreamWriter argument chooses between appending and
    ''' overwriting, taken as a Boolean from the table value.
    ''' </summary>
    Private Sub SaveFileOk(ByVal sender As Object, ByVal e As CancelEventArgs)
        Dim fs As System.IO.StreamWriter = New System.IO.StreamWriter(Me.SaveDialog.FileName, CBool(ConstantTable.GetInt32(3496)), System.Text.Encoding.UTF8)

        ' Rows are walked from this start index up to Rows.Count less a table offset. The written
        ' row number is the index plus its own offset, and each line joins three cells of that row
        ' with resource-string separators.
        Dim rowIndex As Integer = ConstantTable.GetInt32(3500)
        Dim lastRow As Integer = Me.ResultsGrid.Rows.Count - ConstantTable.GetInt32(3504)
        Do While rowIndex <= lastRow
            fs.WriteLine(
            rowIndex + ConstantTable.GetInt32(3508) & ResourceStrings.GetString(9639) & Me.ResultsGrid.Rows(rowIndex).Cells(ConstantTable.GetInt32(3512)).Value & ResourceStrings.GetString(9644) & Me.ResultsGrid.Rows(rowIndex).Cells(ConstantTable.GetInt32(3516)).Value & ResourceStrings.GetString(9639) & Me.ResultsGrid.Rows(rowIndex).Cells(ConstantTable.GetInt32(3520)).Value & ResourceStrings.GetString(9639) & ResourceStrings.GetString(9639))
            rowIndex += ConstantTable.GetInt32(3524)
        Loop
        ' The confirmation message comes only after the writer is flushed and closed, so it
        ' appears once the whole file is on disk.
        fs.Flush()
        fs.Close()

        MessageBox.Show(ResourceStrings.GetString(10132))
    End Sub

    ''' <summary>
    ''' Writes to the other box only while this one is checked. That write raises the other box's
    ''' handler, which does nothing unless that box also ends up checked.
    ''' </summary>
    Private Sub ForwardCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Me.ForwardCheckBox.Checked Then
            Me.BackwardsCheckBox.Checked = CBool(ConstantTable.GetInt32(3528))
        End If
    End Sub

    Private Sub BackwardsCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Me.BackwardsCheckBox.Checked Then
            Me.ForwardCheckBox.Checked = CBool(ConstantTable.GetInt32(3532))
        End If
    End Sub

    ''' <summary>
    ''' The three start-position boxes follow the same pattern: whichever is checked sets the other
    ''' two from its own table values.
    ''' </summary>
    Private Sub FromTopCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Me.FromTopCheckBox.Checked Then
            Me.FromCurrentCheckBox.Checked = CBool(ConstantTable.GetInt32(3536))
            Me.CurrentCheckBox.Checked = CBool(ConstantTable.GetInt32(3540))
        End If
    End Sub

    Private Sub FromCurrentCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Me.FromCurrentCheckBox.Checked Then
            Me.FromTopCheckBox.Checked = CBool(ConstantTable.GetInt32(3544))
            Me.CurrentCheckBox.Checked = CBool(ConstantTable.GetInt32(3548))
        End If
    End Sub

    Private Sub CurrentCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Me.CurrentCheckBox.Checked Then
            Me.FromTopCheckBox.Checked = CBool(ConstantTable.GetInt32(3552))
            Me.FromCurrentCheckBox.Checked = CBool(ConstantTable.GetInt32(3556))
        End If
    End Sub

    Private Sub GoButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim number As Double
        ' If StartValue cannot be converted to Double, a message is shown and the method returns
        ' before any check or conversion.
        Try
            number = CDbl(Me.StartValue.Value)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(10181))
            Exit Sub
        End Try

        ' Each Checked state becomes 1 or 0 before it is compared with its table value. VB's And
        ' evaluates both sides, and the Else branch runs only when neither warning condition
        ' holds.
        If (If(Me.ForwardCheckBox.Checked, 1, 0) = ConstantTable.GetInt32(3560)) And (If(Me.BackwardsCheckBox.Checked, 1, 0) = ConstantTable.GetInt32(3564)) Then
            MessageBox.Show(ResourceStrings.GetString(10252))
        ElseIf (If(Me.FromTopCheckBox.Checked, 1, 0) = ConstantTable.GetInt32(3568)) And (If(Me.FromCurrentCheckBox.Checked, 1, 0) = ConstantTable.GetInt32(3572)) And (If(Me.CurrentCheckBox.Checked, 1, 0) = ConstantTable.GetInt32(3576)) Then
            MessageBox.Show(ResourceStrings.GetString(10341))
        Else
            Dim remaining As Double
            Try
                remaining = CDbl(Me.StartValue.Value)
                Dim hours As Integer = ConstantTable.GetInt32(3580)
                Dim minutes As Integer = ConstantTable.GetInt32(3584)
                Dim seconds As Double = ConstantTable.GetDouble(3588)
                Dim msec As Integer = ConstantTable.GetInt32(3596)
                ' Do...Loop While always runs its body once, so this flag is what keeps the
                ' minutes loop from running when no whole unit can be taken from what remains.
                Dim carry As Boolean = (If(Not (remaining >= ConstantTable.GetDouble(3600)), 1, 0) = ConstantTable.GetInt32(3608))
                If carry Then
                    Do
                        minutes = minutes + ConstantTable.GetInt32(3612)
                        remaining = remaining - ConstantTable.GetDouble(3616)
                        carry = (If(remaining < ConstantTable.GetDouble(3624), 1, 0) = ConstantTable.GetInt32(3632))
                    Loop While carry
                End If
                ' Format follows the current culture, so this separator must match it. "0.000" always
                ' writes it, so a whole number of seconds has one too, and the three digits after it
                ' are the milliseconds.
                Dim dotPos As Integer = InStr(Format(remaining, "0.000"), ResourceStrings.GetString(10513), CType(ConstantTable.GetInt32(3636), CompareMethod))
                ' seconds comes from Val over the text left of the separator position in
                ' CStr(remaining). msec is everything after that same position in the rounded
                ' value written with "0.000".
                seconds = Val(Strings.Left(CStr(remaining), dotPos - ConstantTable.GetInt32(3640)))
                msec = CInt(Mid(Format(Math.Round(remaining, ConstantTable.GetInt32(3644)), "0.000"), dotPos + ConstantTable.GetInt32(3648)))
                ' The same guard as above applies to the hours loop. Minutes are only carried into
                ' hours after seconds and msec have been read, so the carry never changes the value
                ' they come from.
                carry = (If(minutes < ConstantTable.GetInt32(3652), 1, 0) = ConstantTable.GetInt32(3656))
                If carry Then
                    Do
                        hours = hours + ConstantTable.GetInt32(3660)
                        minutes = minutes - ConstantTable.GetInt32(3664)
                        carry = (If(minutes < ConstantTable.GetInt32(3668), 1, 0) = ConstantTable.GetInt32(3672))
                    Loop While carry
                End If
                ' All four parts are joined by the same resource-string separator. Any exception
                ' inside this Try is caught and dropped, so in that case no message appears at
                ' all.
                MessageBox.Show(hours & ResourceStrings.GetString(9226) & minutes & ResourceStrings.GetString(9226) & seconds & ResourceStrings.GetString(9226) & msec)
            Catch ex As Exception
            End Try
        End If
    End Sub

End Class
