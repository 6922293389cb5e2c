<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdsForm))
        Me.AdsGrid = New System.Windows.Forms.DataGridView()
        Me.AdTextBox = New System.Windows.Forms.TextBox()
        Me.AdLabel = New System.Windows.Forms.Label()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.WordColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.AdsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AdsGrid
        '
        Me.AdsGrid.AllowUserToAddRows = False
        Me.AdsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AdsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.WordColumn})
        Me.AdsGrid.Location = New System.Drawing.Point(0, 0)
        Me.AdsGrid.Name = "dbAds"
        Me.AdsGrid.ReadOnly = True
        Me.AdsGrid.Size = New System.Drawing.Size(464, 191)
        Me.AdsGrid.TabIndex = 1
        '
        'AdTextBox
        '
        Me.AdTextBox.Location = New System.Drawing.Point(1, 193)
        Me.AdTextBox.Multiline = True
        Me.AdTextBox.Name = "txtAd"
        Me.AdTextBox.Size = New System.Drawing.Size(381, 20)
        Me.AdTextBox.TabIndex = 3
        '
        'AdLabel
        '
        Me.AdLabel.Location = New System.Drawing.Point(162, 221)
        Me.AdLabel.Name = "Label1"
        Me.AdLabel.Size = New System.Drawing.Size(115, 17)
        Me.AdLabel.TabIndex = 4
        Me.AdLabel.Text = "Πρόσθεσε νέες"
        Me.AdLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AddButton
        '
        Me.AddButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.AddButton.Location = New System.Drawing.Point(383, 194)
        Me.AddButton.Name = "btnAdd"
        Me.AddButton.Size = New System.Drawing.Size(80, 19)
        Me.AddButton.TabIndex = 5
        Me.AddButton.Text = "Προσθήκη"
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'WordColumn
        '
        Me.WordColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.WordColumn.HeaderText = "Λέξη"
        Me.WordColumn.Name = "Λέξη"
        Me.WordColumn.ReadOnly = True
        '
        'AdsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 252)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.AdLabel)
        Me.Controls.Add(Me.AdTextBox)
        Me.Controls.Add(Me.AdsGrid)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ad List"
        CType(Me.AdsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AdsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents AdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AdLabel As System.Windows.Forms.Label
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents WordColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
