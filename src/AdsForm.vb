''' <summary>
''' Keeps a list of ad lines in the current user's registry as one CRLF-joined string, shown one per
''' grid row. Loading splits the stored string into rows, adding appends the typed text to the
''' registry and reloads, and closing rebuilds the string from the grid and writes it back.
''' </summary>
Public NotInheritable Class AdsForm
    Private Sub AdsForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim words As String = ""
        Try
            For i As Integer = 0 To AdsGrid.Rows.Count - 1
                If words = "" Then
                    ' Every row, the last included, ends with CRLF: rows "a" and "b" give "a" CRLF
                    ' "b" CRLF.
                    words = AdsGrid.Rows.Item(i).Cells.Item(0).Value & vbCrLf
                Else
                    words = words & AdsGrid.Rows.Item(i).Cells.Item(0).Value & vbCrLf
                End If
            Next
            ' Any exception is swallowed, so closing is never blocked.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Subtitle Editor", "Ads", words)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub AdsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clearing first lets OnAddClick reuse this method without duplicating rows.
        AdsGrid.Rows.Clear()
        AdTextBox.Clear()
        AdTextBox.Focus()
        Dim parser As New SubtitleParser
        Try
            Dim words As ArrayList = parser.Split(CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Subtitle Editor", "Ads", "")))
            For i As Integer = 0 To words.Count - 1
                AdsGrid.Rows.Add()
                AdsGrid.Rows.Item(AdsGrid.Rows.Count - 1).Cells.Item(0).Value = words(i)
            Next
        Catch ex As Exception
        End Try
    End Sub
    Public Sub OnAddClick(sender As Object, e As EventArgs) Handles AddButton.Click
        Dim words As String
        ' Only spaces are stripped, so text made only of spaces is rejected.
        If Replace(AdTextBox.Text, " ", "") = "" Then
            MessageBox.Show("Από log")
        Else
            words = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Subtitle Editor", "Ads", ""))
            If words = "" Then
                words = AdTextBox.Text & vbCrLf
            Else
                words = words & AdTextBox.Text & vbCrLf
            End If
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Subtitle Editor", "Ads", words)
            ' The grid is rebuilt from the registry, so unsaved grid edits are dropped.
            AdsForm_Load(sender, e)
        End If
    End Sub
End Class
