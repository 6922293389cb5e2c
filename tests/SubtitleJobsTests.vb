Imports System.IO

Public Class SubtitleJobsTests

    ''' <summary>
    ''' Each entry is a row as Lines renders it: number, trimmed start and end, and text, with cue
    ''' 2's two lines kept in one cell joined by CRLF.
    ''' </summary>
    Private ReadOnly SampleLines As String() = {
        "1|00:00:01,000|00:00:02,000|Hello",
        "2|00:00:03,000|00:00:04,000|First line" & vbCrLf & "second line",
        "3|00:00:05,000|00:00:06,000|Bye"}

    <Fact>
    Public Sub OpenFillsTheGridWithNumberStartEndAndText()
        Dim path As String = WriteFile(Sample)
        Using form As MainForm = OpenFile(path)
            Assert.Equal(SampleLines, Lines(form.ResultsGrid))
            ' Export and its messages derive the output path from the title text, so the title
            ' must end with the opened path.
            Assert.EndsWith(path, form.Text)
            Assert.True(form.ResultsGrid.Columns(1).ReadOnly And form.ResultsGrid.Columns(2).ReadOnly)
            Assert.Equal(DataGridViewTriState.True, form.ResultsGrid.Columns(3).DefaultCellStyle.WrapMode)
        End Using
    End Sub

    <Fact>
    Public Sub OpenOfAFileThatDoesNotParseSaysSoAndLeavesTheGridEmpty()
        Using form As MainForm = OpenFile(WriteFile(Sample))
            Dim message As String = Nothing
            ' "no times" splits on "-->" into one piece, so ParseFile throws at times(1), and the
            ' open shows a message instead of rows.
            Answer(Sub(dialog) message = MessageOf(AddressOf PickFile(form.FileDialog, WriteFile("1" & vbCrLf & "no times")).PerformClick))
            form.NewMenuItem.PerformClick()
            Assert.NotNull(message)
            Assert.Empty(Lines(form.ResultsGrid))
        End Using
    End Sub

    <Fact>
    Public Sub AddFillsTheCurrentRowThenReadiesTheNext()
        Using form As MainForm = OpenFile(WriteFile(Sample))
            form.StartHoursUpDown.Value = 1
            form.StartMinutesUpDown.Value = 2
            form.StartSecondsUpDown.Value = 30
            form.EndHoursUpDown.Value = 10
            form.EndMinutesUpDown.Value = 20
            form.EndSecondsUpDown.Value = 3
            form.NoteBox.Text = "Note"
            form.AddButton.PerformClick()
            ' Start hours 1 is below 10 and gets "0", minutes 2 gets ":0" and seconds 30 gets ":",
            ' giving 01:02:30; end values 10, 20 and 3 give 10:20:03, and column 0 keeps number 1.
            Assert.Equal("1|01:02:30|10:20:03|Note", Lines(form.ResultsGrid)(0))
            Assert.Equal(1, form.ResultsGrid.CurrentRow.Index)
            Assert.Equal("", form.NoteBox.Text)
            ' OnLoadDefaults moved the current cell to row 1 and cleared the boxes, so a second
            ' click writes zeros there.
            form.AddButton.PerformClick()
            Assert.Equal("2|00:00:00|00:00:00|", Lines(form.ResultsGrid)(1))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteKeyRemovesTheCurrentRowAndOtherKeysNothing()
        Using form As MainForm = OpenFile(WriteFile(Sample))
            form.ResultsGrid.CurrentCell = form.ResultsGrid.Rows(1).Cells(0)
            ' Press calls OnKeyDown directly, so the grid need not have focus; Keys.A leaves every
            ' row in place.
            Press(form.ResultsGrid, Keys.A)
            Assert.Equal(SampleLines, Lines(form.ResultsGrid))
            Press(form.ResultsGrid, Keys.Delete)
            Assert.Equal({SampleLines(0), SampleLines(2)}, Lines(form.ResultsGrid))
        End Using
    End Sub

    <Fact>
    Public Sub RemoveEmptyRemovesRowsWithoutTextAndKeepsTheOrder()
        ' Cue 4 has no text lines, so its Text cell stays empty; together with the spaces put into
        ' row 1, two rows must go.
        Using form As MainForm = OpenFile(WriteFile(Sample & vbCrLf & "4" & vbCrLf & "00:00:07,000 --> 00:00:08,000" & vbCrLf))
            form.ResultsGrid.Rows(1).Cells(3).Value = "   "
            form.RemoveEmptySubsMenuItem.PerformClick()
            Assert.Equal({SampleLines(0), SampleLines(2)}, Lines(form.ResultsGrid))
        End Using
    End Sub

    ''' <summary>Writes an older export beside the file at path and gives back its name.</summary>
    Private Shared Function WriteOlderExport(ByVal path As String) As String
        Dim exported As String = path.Replace(".srt", ".export.srt")
        ' The older content shows afterwards whether export replaced it or left it.
        File.WriteAllText(exported, "older export")
        Return exported
    End Function

    <Fact>
    Public Sub ExportWritesSubRipBesideTheOpenedFileThatOpensAgain()
        Dim path As String = WriteFile(Sample)
        Dim exported As String = WriteOlderExport(path)
        Using form As MainForm = OpenFile(path)
            Assert.Equal("#9655" & exported, MessageOf(AddressOf form.ExportMenuItem.PerformClick))
            ' Each cue is written as the row index plus 1, then the times joined by " --> ", then
            ' the text, each part on its own line.
            Assert.StartsWith("1" & vbCrLf & "00:00:01,000 --> 00:00:02,000" & vbCrLf & "Hello" & vbCrLf, File.ReadAllText(exported))
            OpenWith(form, exported)
            Assert.Equal(SampleLines, Lines(form.ResultsGrid))
        End Using
    End Sub

    <Fact>
    Public Sub ExportThatCannotDeleteTheOlderExportShowsTheErrorAndWritesNothing()
        Dim path As String = WriteFile(Sample)
        Dim exported As String = WriteOlderExport(path)
        ' The immutable attribute makes File.Delete throw; Finally clears it again so the file
        ' does not stay immutable.
        Process.Start("chattr", "+i " & exported).WaitForExit()
        Try
            Using form As MainForm = OpenFile(path)
                ' The delete failure returns before any writer opens, so the older content stays.
                Assert.Equal("#9541" & exported & "#9560", MessageOf(AddressOf form.ExportMenuItem.PerformClick))
                Assert.Equal("older export", File.ReadAllText(exported))
            End Using
        Finally
            Process.Start("chattr", "-i " & exported).WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub SaveAsWritesUtf8WithByteOrderMarkThatOpensAgain()
        ' WriteFile("") gives a fresh folder, and saved.srt in it does not exist yet, so
        ' SaveFileOk creates it.
        Dim saved As String = WriteFile("").Replace("sample.srt", "saved.srt")
        Using form As MainForm = OpenFile(WriteFile(Sample))
            Dim message As String = Nothing
            Answer(Sub(dialog) message = MessageOf(AddressOf PickFile(form.SaveDialog, saved).PerformClick))
            form.SaveAsMenuItem.PerformClick()
            Assert.Equal("#10132", message)
            ' EF BB BF is the UTF-8 byte-order mark from Encoding.UTF8, and &H31 is "1", the first
            ' cue number.
            Assert.Equal(New Byte() {&HEF, &HBB, &HBF, &H31}, File.ReadAllBytes(saved).Take(4).ToArray())
            OpenWith(form, saved)
            Assert.Equal(SampleLines, Lines(form.ResultsGrid))
        End Using
    End Sub

End Class
