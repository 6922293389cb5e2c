' Loads a subtitle file chosen through FileDialog into ResultsGrid and lets the user drop
' subtitles whose fourth column is blank. BrowseSubtitleFile prepares and shows the dialog.
' ShowSubtitleGrid then reads FileDialog.FileName, parses it with SubtitleParser and binds the
' resulting table to the grid. RemoveEmptySubs walks the grid and hands each blank row to
' RemoveRow, which deletes through the bound table when there is one. UpdateOptionStates seeds a
' registry setting when a comparison on its current value matches, and resets two check boxes.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents NewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveEmptySubsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OptionsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents StartPositionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents StartValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents DirectionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CurrentCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FromCurrentCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FromTopCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents BackwardsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ForwardCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GoButton As System.Windows.Forms.Button
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents FileDialog As System.Windows.Forms.OpenFileDialog

    Private Sub UpdateOptionStates(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A missing value name yields the "" default, so the comparison below sees an empty string
        ' rather than failing.
        Dim settingValue As String = CStr(My.Computer.Registry.GetValue(ResourceStrings.GetString(499), ResourceStrings.GetString(594), ""))
        ' The third argument selects text or binary comparison. When the result equals the stored
        ' constant, a resource string is written back under the same key and value name.
        If CompilerServices.Operators.CompareString(settingValue, "", ConstantTable.GetValue(2568) <> 0) = ConstantTable.GetValue(2572) Then My.Computer.Registry.SetValue(ResourceStrings.GetString(499), ResourceStrings.GetString(594), ResourceStrings.GetString(3369))
        ' Both check boxes are set from constants, so every call overwrites whatever the user had
        ' ticked.
        ForwardCheckBox.Checked = ConstantTable.GetValue(2576) <> 0
        FromTopCheckBox.Checked = ConstantTable.GetValue(2580) <> 0
    End Sub

    Private Sub BrowseSubtitleFile(ByVal sender As Object, ByVal e As System.EventArgs)
        FileDialog.Title = ResourceStrings.GetString(9087)
        FileDialog.Filter = ResourceStrings.GetString(9126)
        ' Clearing FileName keeps the previous file's path from being offered again in the dialog.
        FileDialog.FileName = ""
        FileDialog.ShowDialog()
    End Sub

    Private Sub ShowSubtitleGrid(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            ' Unbinding first is required, because Rows.Clear throws on a grid that still has a
            ' DataSource.
            ResultsGrid.DataSource = Nothing
            Dim datatableSubs As DataTable
            Dim clsSubtitles As New SubtitleParser
            datatableSubs = clsSubtitles.ParseFile(FileDialog.FileName)
            ResultsGrid.Rows.Clear()
            ResultsGrid.DataSource = datatableSubs
            ' Columns are picked by index. If the parsed table has fewer columns, this throws and
            ' the catch below reports it, leaving the new table bound.
            ResultsGrid.Columns(ConstantTable.GetValue(2584)).AutoSizeMode = CType(ConstantTable.GetValue(2588), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
            ResultsGrid.Columns(ConstantTable.GetValue(2592)).AutoSizeMode = CType(ConstantTable.GetValue(2596), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
            ResultsGrid.Columns(ConstantTable.GetValue(2600)).AutoSizeMode = CType(ConstantTable.GetValue(2604), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
            ResultsGrid.Columns(ConstantTable.GetValue(2608)).AutoSizeMode = CType(ConstantTable.GetValue(2612), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
            ResultsGrid.Columns(ConstantTable.GetValue(2616)).DefaultCellStyle.WrapMode = CType(ConstantTable.GetValue(2620), System.Windows.Forms.DataGridViewTriState)
            clsSubtitles.Release()
            ' The window title shows the resource prefix followed by the full path of the loaded
            ' file.
            Me.Text = ResourceStrings.GetString(9153) & FileDialog.FileName
            ResultsGrid.Columns(ConstantTable.GetValue(2624)).ReadOnly = ConstantTable.GetValue(2628) <> 0
            ResultsGrid.Columns(ConstantTable.GetValue(2632)).ReadOnly = ConstantTable.GetValue(2636) <> 0

        Catch ex As Exception
            ' Parse failures and column-setup failures both end here, and e.Cancel is left unset.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub RemoveEmptySubs(ByVal sender As Object, ByVal e As EventArgs)
        ' Backwards, so a removal does not shift the rows still to be checked.
        For rowIndex As Integer = ResultsGrid.Rows.Count - 2 To 0 Step -1
            ' Starting at Count - 2 leaves the last row unchecked: with 5 rows, indices 3 down to
            ' 0 are tested. A DBNull cell gives "" from ToString, and whitespace-only text trims
            ' to "", so both count as empty.
            If Trim(ResultsGrid.Rows(rowIndex).Cells(3).Value.ToString()) = "" Then RemoveRow(ResultsGrid.Rows, rowIndex)
        Next
    End Sub

    ' A bound row goes by deleting its item from the bound table, as RemoveAt does on .NET;
    ' under Mono, RemoveAt on a bound grid only takes the row out of view.
    Private Shared Sub RemoveRow(ByVal rows As DataGridViewRowCollection, ByVal index As Integer)
        ' TryCast gives Nothing for an unbound row, which then falls back to RemoveAt.
        Dim item As DataRowView = TryCast(rows(index).DataBoundItem, DataRowView)
        If item Is Nothing Then rows.RemoveAt(index) Else item.Delete()
    End Sub


End Class
