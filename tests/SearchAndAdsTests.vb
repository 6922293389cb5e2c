Imports Microsoft.Win32

Public Class SearchAndAdsTests

    <Fact>
    Public Sub FindGoesFromMatchToMatchAndEscapeCloses()
        ' "l" occurs in row 0 ("Hello") and in row 1 but not in "Bye", and the expected rows 0, 1,
        ' 1 show the third search leaving the current row at 1.
        Using form As MainForm = OpenFile(WriteFile(Sample))
            Dim found As New List(Of Integer)
            ' The reply is armed before the menu click because the search window is modal; the
            ' click returns only after Escape closes it.
            Answer(Sub(window)
                       Dim search As SearchForm = window
                       search.FindTextBox.Text = "l"
                       For times As Integer = 1 To 3
                           search.FindButton.PerformClick()
                           found.Add(form.ResultsGrid.CurrentRow.Index)
                       Next
                       Press(search, Keys.Escape)
                   End Sub)
            form.FindMenuItem.PerformClick()
            Assert.Equal({0, 1, 1}, found)
        End Using
    End Sub

    <Fact>
    Public Sub AdListShowsAddsAndSavesTheStoredWords()
        ' The stored list ends with CRLF, which Split drops as an empty last piece, so the grid
        ' shows two words.
        Registry.SetValue(SettingsKey, "Ads", "one" & vbCrLf & "two" & vbCrLf)
        Dim words = Function(ads As AdsForm) Lines(ads.AdsGrid)
        Using form As MainForm = OpenMainForm()
            Dim shown As String() = Nothing, added As String() = Nothing, message As String = Nothing, storedAfterSpaces As Object = Nothing
            Answer(Sub(window)
                       Dim ads As AdsForm = window
                       shown = words(ads)
                       ' Spaces alone give the asserted message and leave the stored list as it
                       ' was.
                       ads.AdTextBox.Text = "   "
                       message = MessageOf(AddressOf ads.AddButton.PerformClick)
                       storedAfterSpaces = Registry.GetValue(SettingsKey, "Ads", Nothing)
                       ads.AdTextBox.Text = "three"
                       ads.AddButton.PerformClick()
                       added = words(ads)
                       ' The first cell is edited just before closing, and the last assertion
                       ' shows the edit stored with every word followed by CRLF.
                       ads.AdsGrid.Rows(0).Cells(0).Value = "uno"
                       ads.Close()
                   End Sub)
            form.AdsMenuItem.PerformClick()
            Assert.Equal({"one", "two"}, shown)
            Assert.Equal("Από log", message)
            Assert.Equal("one" & vbCrLf & "two" & vbCrLf, storedAfterSpaces)
            Assert.Equal({"one", "two", "three"}, added)
            Assert.Equal("uno" & vbCrLf & "two" & vbCrLf & "three" & vbCrLf, Registry.GetValue(SettingsKey, "Ads", Nothing))
        End Using
    End Sub

End Class
