<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.NewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveEmptySubsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.SubtitlesTabPage = New System.Windows.Forms.TabPage()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.StartHoursUpDown = New System.Windows.Forms.NumericUpDown()
        Me.StartMinutesUpDown = New System.Windows.Forms.NumericUpDown()
        Me.StartSecondsUpDown = New System.Windows.Forms.NumericUpDown()
        Me.EndHoursUpDown = New System.Windows.Forms.NumericUpDown()
        Me.EndMinutesUpDown = New System.Windows.Forms.NumericUpDown()
        Me.EndSecondsUpDown = New System.Windows.Forms.NumericUpDown()
        Me.NoteBox = New System.Windows.Forms.TextBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.OptionsTabPage = New System.Windows.Forms.TabPage()
        Me.StartPositionGroup = New System.Windows.Forms.GroupBox()
        Me.FromTopCheckBox = New System.Windows.Forms.CheckBox()
        Me.FromCurrentCheckBox = New System.Windows.Forms.CheckBox()
        Me.CurrentCheckBox = New System.Windows.Forms.CheckBox()
        Me.DirectionGroup = New System.Windows.Forms.GroupBox()
        Me.ForwardCheckBox = New System.Windows.Forms.CheckBox()
        Me.BackwardsCheckBox = New System.Windows.Forms.CheckBox()
        Me.StartValue = New System.Windows.Forms.NumericUpDown()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.GoButton = New System.Windows.Forms.Button()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.MainMenu.SuspendLayout()
        Me.MainTabs.SuspendLayout()
        Me.SubtitlesTabPage.SuspendLayout()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OptionsTabPage.SuspendLayout()
        Me.StartPositionGroup.SuspendLayout()
        Me.DirectionGroup.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewMenuItem, Me.SaveAsMenuItem, Me.ExportMenuItem, Me.RemoveEmptySubsMenuItem, Me.FindMenuItem, Me.AdsMenuItem})
        Me.MainMenu.Name = "MainMenu"
        Me.NewMenuItem.Text = "Open"
        Me.SaveAsMenuItem.Text = "Save As"
        Me.ExportMenuItem.Text = "Export"
        Me.RemoveEmptySubsMenuItem.Text = "Remove Empty"
        Me.FindMenuItem.Text = "Find"
        Me.AdsMenuItem.Text = "Ads"
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.SubtitlesTabPage)
        Me.MainTabs.Controls.Add(Me.OptionsTabPage)
        Me.MainTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabs.Name = "MainTabs"
        '
        'SubtitlesTabPage
        '
        Me.SubtitlesTabPage.Controls.Add(Me.ResultsGrid)
        Me.SubtitlesTabPage.Controls.Add(Me.StartHoursUpDown)
        Me.SubtitlesTabPage.Controls.Add(Me.StartMinutesUpDown)
        Me.SubtitlesTabPage.Controls.Add(Me.StartSecondsUpDown)
        Me.SubtitlesTabPage.Controls.Add(Me.EndHoursUpDown)
        Me.SubtitlesTabPage.Controls.Add(Me.EndMinutesUpDown)
        Me.SubtitlesTabPage.Controls.Add(Me.EndSecondsUpDown)
        Me.SubtitlesTabPage.Controls.Add(Me.NoteBox)
        Me.SubtitlesTabPage.Controls.Add(Me.AddButton)
        Me.SubtitlesTabPage.Name = "SubtitlesTabPage"
        Me.SubtitlesTabPage.Size = New System.Drawing.Size(624, 376)
        Me.SubtitlesTabPage.Text = "Subtitles"
        '
        'ResultsGrid
        '
        Me.ResultsGrid.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ResultsGrid.Location = New System.Drawing.Point(6, 6)
        Me.ResultsGrid.Name = "ResultsGrid"
        Me.ResultsGrid.Size = New System.Drawing.Size(612, 300)
        '
        'Start and end boxes: hours, minutes, seconds
        '
        Me.StartHoursUpDown.Location = New System.Drawing.Point(6, 316)
        Me.StartMinutesUpDown.Location = New System.Drawing.Point(66, 316)
        Me.StartSecondsUpDown.Location = New System.Drawing.Point(126, 316)
        Me.EndHoursUpDown.Location = New System.Drawing.Point(206, 316)
        Me.EndMinutesUpDown.Location = New System.Drawing.Point(266, 316)
        Me.EndSecondsUpDown.Location = New System.Drawing.Point(326, 316)
        For Each timeBox As System.Windows.Forms.NumericUpDown In New System.Windows.Forms.NumericUpDown() {Me.StartHoursUpDown, Me.StartMinutesUpDown, Me.StartSecondsUpDown, Me.EndHoursUpDown, Me.EndMinutesUpDown, Me.EndSecondsUpDown}
            timeBox.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
            timeBox.Size = New System.Drawing.Size(50, 20)
        Next
        '
        'NoteBox
        '
        Me.NoteBox.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.NoteBox.Location = New System.Drawing.Point(6, 346)
        Me.NoteBox.Name = "NoteBox"
        Me.NoteBox.Size = New System.Drawing.Size(520, 20)
        '
        'AddButton
        '
        Me.AddButton.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.AddButton.Location = New System.Drawing.Point(538, 344)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(80, 24)
        Me.AddButton.Text = "Add"
        '
        'OptionsTabPage
        '
        Me.OptionsTabPage.Controls.Add(Me.StartPositionGroup)
        Me.OptionsTabPage.Controls.Add(Me.DirectionGroup)
        Me.OptionsTabPage.Controls.Add(Me.StartValue)
        Me.OptionsTabPage.Controls.Add(Me.UnitLabel)
        Me.OptionsTabPage.Controls.Add(Me.GoButton)
        Me.OptionsTabPage.Name = "OptionsTabPage"
        Me.OptionsTabPage.Text = "Options"
        '
        'StartPositionGroup
        '
        Me.StartPositionGroup.Controls.Add(Me.FromTopCheckBox)
        Me.StartPositionGroup.Controls.Add(Me.FromCurrentCheckBox)
        Me.StartPositionGroup.Controls.Add(Me.CurrentCheckBox)
        Me.StartPositionGroup.Location = New System.Drawing.Point(6, 6)
        Me.StartPositionGroup.Size = New System.Drawing.Size(180, 100)
        Me.StartPositionGroup.Text = "Start Position"
        Me.FromTopCheckBox.Location = New System.Drawing.Point(10, 20)
        Me.FromTopCheckBox.Text = "From Top"
        Me.FromCurrentCheckBox.Location = New System.Drawing.Point(10, 45)
        Me.FromCurrentCheckBox.Text = "From Current"
        Me.CurrentCheckBox.Location = New System.Drawing.Point(10, 70)
        Me.CurrentCheckBox.Text = "Current"
        '
        'DirectionGroup
        '
        Me.DirectionGroup.Controls.Add(Me.ForwardCheckBox)
        Me.DirectionGroup.Controls.Add(Me.BackwardsCheckBox)
        Me.DirectionGroup.Location = New System.Drawing.Point(196, 6)
        Me.DirectionGroup.Size = New System.Drawing.Size(180, 100)
        Me.DirectionGroup.Text = "Direction"
        Me.ForwardCheckBox.Location = New System.Drawing.Point(10, 20)
        Me.ForwardCheckBox.Text = "Forward"
        Me.BackwardsCheckBox.Location = New System.Drawing.Point(10, 45)
        Me.BackwardsCheckBox.Text = "Backwards"
        '
        'StartValue, UnitLabel and GoButton
        '
        Me.StartValue.DecimalPlaces = 2
        Me.StartValue.Location = New System.Drawing.Point(6, 116)
        Me.StartValue.Maximum = 1000000
        Me.StartValue.Size = New System.Drawing.Size(100, 20)
        Me.UnitLabel.Location = New System.Drawing.Point(112, 118)
        Me.UnitLabel.Text = "seconds"
        Me.GoButton.Location = New System.Drawing.Point(6, 146)
        Me.GoButton.Text = "Go"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StatusStrip.Name = "StatusStrip"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 440)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MainMenu)
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "MainForm"
        Me.Text = "Subtitles"
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.MainTabs.ResumeLayout(False)
        Me.SubtitlesTabPage.ResumeLayout(False)
        Me.SubtitlesTabPage.PerformLayout()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OptionsTabPage.ResumeLayout(False)
        Me.StartPositionGroup.ResumeLayout(False)
        Me.DirectionGroup.ResumeLayout(False)
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
        '
        'Handlers
        '
        AddHandler Me.Load, AddressOf Me.UpdateOptionStates
        AddHandler Me.NewMenuItem.Click, AddressOf Me.BrowseSubtitleFile
        AddHandler Me.FileDialog.FileOk, AddressOf Me.ShowSubtitleGrid
        AddHandler Me.SaveAsMenuItem.Click, Sub() Me.SaveDialog.ShowDialog()
        AddHandler Me.SaveDialog.FileOk, AddressOf Me.SaveFileOk
        AddHandler Me.ExportMenuItem.Click, AddressOf Me.OnExportClicked
        AddHandler Me.RemoveEmptySubsMenuItem.Click, AddressOf Me.RemoveEmptySubs
        AddHandler Me.FindMenuItem.Click, Sub() My.Forms.SearchForm.ShowDialog()
        AddHandler Me.AdsMenuItem.Click, Sub() My.Forms.AdsForm.ShowDialog()
        AddHandler Me.AddButton.Click, AddressOf Me.OnAddClicked
        AddHandler Me.ResultsGrid.KeyDown, AddressOf Me.ResultsGrid_KeyDown
        AddHandler Me.ForwardCheckBox.CheckedChanged, AddressOf Me.ForwardCheckBox_CheckedChanged
        AddHandler Me.BackwardsCheckBox.CheckedChanged, AddressOf Me.BackwardsCheckBox_CheckedChanged
        AddHandler Me.FromTopCheckBox.CheckedChanged, AddressOf Me.FromTopCheckBox_CheckedChanged
        AddHandler Me.FromCurrentCheckBox.CheckedChanged, AddressOf Me.FromCurrentCheckBox_CheckedChanged
        AddHandler Me.CurrentCheckBox.CheckedChanged, AddressOf Me.CurrentCheckBox_CheckedChanged
        AddHandler Me.GoButton.Click, AddressOf Me.GoButton_Click

    End Sub
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents ExportMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
    Friend WithEvents SubtitlesTabPage As System.Windows.Forms.TabPage
    Friend WithEvents AddButton As System.Windows.Forms.Button
End Class
