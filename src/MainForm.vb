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

    ' SearchForm reaches the grid as PathSource.MainView.LineList.Grid.
    Friend ReadOnly LineList As MainForm = Me

    Friend ReadOnly Property Grid As DataGridView
        Get
            Return ResultsGrid
        End Get
    End Property

    ''' <summary>
    ''' Reads the stored setting and, on one value, writes it back before setting the check boxes.
    ''' </summary>
    Private Sub UpdateOptionStates(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim settingValue As String = SelfHolder076.Run(SelfHolder004.Invoke(SingletonHolder95.Invoke(PathSource.Value), ResourceStrings.GetString(499), ResourceStrings.GetString(594), ""))
        If SelfHolder133.Run(settingValue, "", ConstantTable.GetValue(2568) <> 0) = ConstantTable.GetValue(2572) Then SelfHolder129.Invoke(SingletonHolder95.Invoke(PathSource.Value), ResourceStrings.GetString(499), ResourceStrings.GetString(594), ResourceStrings.GetString(3369))
        ' These check box states come from constants alone, not from the setting value read above.
        SelfHolder106.Invoke(ForwardCheckBox, ConstantTable.GetValue(2576) <> 0)
        SelfHolder106.Invoke(FromTopCheckBox, ConstantTable.GetValue(2580) <> 0)
    End Sub

    Private Sub BrowseSubtitleFile(ByVal sender As Object, ByVal e As System.EventArgs)
        SelfHolder001.Invoke(FileDialog, ResourceStrings.GetString(9087))
        SelfHolder078.Invoke(FileDialog, ResourceStrings.GetString(9126))
        ' Cleared each time so the dialog does not start from the last chosen name.
        FileNameSetter.Invoke(FileDialog, "")
        Dim result As System.Windows.Forms.DialogResult = SingletonHolder127.Invoke(FileDialog)
    End Sub

    ''' <summary>
    ''' Parses the file picked in FileDialog and binds it to ResultsGrid. e.Cancel is never set, so
    ''' the dialog closes even when parsing fails.
    ''' </summary>
    Private Sub ShowSubtitleGrid(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            ' Unbinding first means a file that fails to parse leaves the grid empty rather than
            ' showing the previous file's entries.
            SelfHolder016.Invoke(ResultsGrid, Nothing)
            Dim datatableSubs As DataTable
            Dim clsSubtitles As New SubtitleParser
            datatableSubs = clsSubtitles.ParseFile(SingletonHolder69.Invoke(FileDialog))
            SelfHolder138.Invoke(QuaternarySentinel.Invoke(ResultsGrid))
            SelfHolder016.Invoke(ResultsGrid, datatableSubs)
            ' Column layout is applied after binding, since the columns it looks up come from the
            ' bound table.
            SelfHolder096.Invoke(SelfHolder026.Invoke(SingletonHolder120.Invoke(ResultsGrid), ConstantTable.GetValue(2584)), CType(ConstantTable.GetValue(2588), System.Windows.Forms.DataGridViewAutoSizeColumnMode))
            SelfHolder096.Invoke(SelfHolder026.Invoke(SingletonHolder120.Invoke(ResultsGrid), ConstantTable.GetValue(2592)), CType(ConstantTable.GetValue(2596), System.Windows.Forms.DataGridViewAutoSizeColumnMode))
            SelfHolder096.Invoke(SelfHolder026.Invoke(SingletonHolder120.Invoke(ResultsGrid), ConstantTable.GetValue(2600)), CType(ConstantTable.GetValue(2604), System.Windows.Forms.DataGridViewAutoSizeColumnMode))
            SelfHolder096.Invoke(SelfHolder026.Invoke(SingletonHolder120.Invoke(ResultsGrid), ConstantTable.GetValue(2608)), CType(ConstantTable.GetValue(2612), System.Windows.Forms.DataGridViewAutoSizeColumnMode))
            ColumnAlignSetter.Invoke(SelfHolder012.Invoke(SelfHolder026.Invoke(SingletonHolder120.Invoke(ResultsGrid), ConstantTable.GetValue(2616))), CType(ConstantTable.GetValue(2620), System.Windows.Forms.DataGridViewTriState))
            clsSubtitles.Release()
            ' Reached only when parsing and grid setup did not throw, so the file name is used
            ' only for a file that loaded.
            SelfHolder027.Invoke(Me, SingletonHolder82.Run(ResourceStrings.GetString(9153), SingletonHolder69.Invoke(FileDialog)))
            SingletonHolder88.Invoke(SelfHolder026.Invoke(SingletonHolder120.Invoke(ResultsGrid), ConstantTable.GetValue(2624)), ConstantTable.GetValue(2628) <> 0)
            SingletonHolder88.Invoke(SelfHolder026.Invoke(SingletonHolder120.Invoke(ResultsGrid), ConstantTable.GetValue(2632)), ConstantTable.GetValue(2636) <> 0)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub RemoveEmptySubs(ByVal sender As Object, ByVal e As EventArgs)
        ' Backwards, so a removal does not shift the rows still to be checked.
        For rowIndex As Integer = ResultsGrid.Rows.Count - 2 To 0 Step -1
            If Trim(ResultsGrid.Rows(rowIndex).Cells(3).Value.ToString()) = "" Then SelfHolder079.Call(ResultsGrid.Rows, rowIndex)
        Next
    End Sub


End Class
