' One-member wrappers: each module stands for a single Framework or Visual Basic member that the
' forms call through it.

Friend Module SelfHolder001
    Friend Sub Invoke(ByVal dialog As FileDialog, ByVal text As String)
        dialog.Title = text
    End Sub
End Module

Friend Module SelfHolder078
    Friend Sub Invoke(ByVal dialog As FileDialog, ByVal text As String)
        dialog.Filter = text
    End Sub
End Module

Friend Module FileNameSetter
    Friend Sub Invoke(ByVal dialog As FileDialog, ByVal text As String)
        dialog.FileName = text
    End Sub
End Module

Friend Module SingletonHolder69
    Friend Function Invoke(ByVal dialog As FileDialog) As String
        Return dialog.FileName
    End Function
End Module

Friend Module SingletonHolder127
    Friend Function Invoke(ByVal dialog As CommonDialog) As DialogResult
        Return dialog.ShowDialog()
    End Function
End Module

Friend Module SelfHolder016
    Friend Sub Invoke(ByVal grid As DataGridView, ByVal source As Object)
        grid.DataSource = source
    End Sub
End Module

Friend Module SelfHolder138
    Friend Sub Invoke(ByVal rows As DataGridViewRowCollection)
        rows.Clear()
    End Sub
End Module

Friend Module SingletonHolder101
    Friend Function [Call](ByVal rows As DataGridViewRowCollection, ByVal index As Integer) As DataGridViewRow
        Return rows(index)
    End Function
End Module

Friend Module SingletonHolder92
    Friend Function [Call](ByVal rows As DataGridViewRowCollection) As Integer
        Return rows.Count
    End Function
End Module

Friend Module SelfHolder079
    Friend Sub [Call](ByVal rows As DataGridViewRowCollection, ByVal index As Integer)
        ' A bound row goes by deleting its item from the bound table, as RemoveAt does on .NET;
        ' under Mono, RemoveAt on a bound grid only takes the row out of view.
        Dim item As DataRowView = TryCast(rows(index).DataBoundItem, DataRowView)
        If item Is Nothing Then rows.RemoveAt(index) Else item.Delete()
    End Sub
End Module

Friend Module SingletonHolder120
    Friend Function Invoke(ByVal grid As DataGridView) As DataGridViewColumnCollection
        Return grid.Columns
    End Function
End Module

Friend Module SelfHolder026
    Friend Function Invoke(ByVal columns As DataGridViewColumnCollection, ByVal index As Integer) As DataGridViewColumn
        Return columns(index)
    End Function
End Module

Friend Module SelfHolder096
    Friend Sub Invoke(ByVal column As DataGridViewColumn, ByVal mode As DataGridViewAutoSizeColumnMode)
        column.AutoSizeMode = mode
    End Sub
End Module

Friend Module SingletonHolder88
    Friend Sub Invoke(ByVal column As DataGridViewColumn, ByVal value As Boolean)
        column.ReadOnly = value
    End Sub
End Module

Friend Module SelfHolder012
    Friend Function Invoke(ByVal column As DataGridViewColumn) As DataGridViewCellStyle
        Return column.DefaultCellStyle
    End Function
End Module

Friend Module ColumnAlignSetter
    Friend Sub Invoke(ByVal style As DataGridViewCellStyle, ByVal value As DataGridViewTriState)
        style.WrapMode = value
    End Sub
End Module

Friend Module SelfHolder088
    Friend Function [Call](ByVal grid As DataGridView) As DataGridViewRow
        Return grid.CurrentRow
    End Function
End Module

Friend Module SelfHolder028
    Friend Function [Call](ByVal row As DataGridViewRow) As Integer
        Return row.Index
    End Function
End Module

Friend Module SelfHolder087
    Friend Function [Call](ByVal row As DataGridViewRow) As DataGridViewCellCollection
        Return row.Cells
    End Function
End Module

Friend Module SingletonHolder22
    Friend Function [Call](ByVal cells As DataGridViewCellCollection, ByVal index As Integer) As DataGridViewCell
        Return cells(index)
    End Function
End Module

Friend Module SelfHolder038
    Friend Function [Call](ByVal cell As DataGridViewCell) As Object
        Return cell.Value
    End Function
End Module

Friend Module SingletonHolder142
    Friend Sub [Call](ByVal cell As DataGridViewCell, ByVal value As Object)
        cell.Value = value
    End Sub
End Module

Friend Module CellEnabledSetter
    Friend Sub [Call](ByVal cell As DataGridViewCell, ByVal value As Boolean)
        cell.Selected = value
    End Sub
End Module

Friend Module SelfHolder027
    Friend Sub Invoke(ByVal form As Form, ByVal text As String)
        form.Text = text
    End Sub
End Module

Friend Module SingletonHolder107
    Friend Function [Call](ByVal form As Form) As String
        Return form.Text
    End Function
End Module

Friend Module SingletonHolder53
    Friend Function [Call](ByVal textBox As TextBox) As String
        Return textBox.Text
    End Function
End Module

Friend Module SenarySentinel
    Friend Function [Call](ByVal upDown As NumericUpDown) As Decimal
        Return upDown.Value
    End Function
End Module

Friend Module SelfHolder106
    Friend Sub Invoke(ByVal checkBox As CheckBox, ByVal value As Boolean)
        checkBox.Checked = value
    End Sub
End Module

Friend Module SelfHolder072
    Friend Function Invoke(ByVal a As Decimal, ByVal b As Decimal) As Integer
        Return Decimal.Compare(a, b)
    End Function
End Module

Friend Module SelfHolder069
    Friend Function Invoke(ByVal value As Decimal) As String
        Return CStr(value)
    End Function
End Module

Friend Module PrimarySentinel
    Friend Function Invoke(ByVal value As Integer) As String
        Return CStr(value)
    End Function
End Module

Friend Module SelfHolder076
    Friend Function Run(ByVal value As Object) As String
        Return CStr(value)
    End Function
End Module

Friend Module SelfHolder123
    Friend Function Invoke(ByVal a As String, ByVal b As String, ByVal c As String) As String
        Return String.Concat(a, b, c)
    End Function
End Module

Friend Module SelfHolder025
    Friend Function Invoke(ByVal a As Object, ByVal b As Object) As Object
        Return CompilerServices.Operators.ConcatenateObject(a, b)
    End Function
End Module

Friend Module SelfHolder133
    Friend Function Run(ByVal a As String, ByVal b As String, ByVal textCompare As Boolean) As Integer
        Return CompilerServices.Operators.CompareString(a, b, textCompare)
    End Function
End Module

Friend Module SelfHolder137
    Friend Function Invoke(ByVal text As String, ByVal find As String, ByVal replacement As String, ByVal start As Integer, ByVal count As Integer, ByVal compare As CompareMethod) As String
        Return Strings.Replace(text, find, replacement, start, count, compare)
    End Function
End Module

Friend Module SelfHolder125
    Friend Function Invoke(ByVal path As String) As Boolean
        Return System.IO.File.Exists(path)
    End Function
End Module

Friend Module SingletonHolder76
    Friend Sub Invoke(ByVal path As String)
        System.IO.File.Delete(path)
    End Sub
End Module

Friend Module SelfHolder139
    Friend Function Invoke() As System.Text.Encoding
        Return System.Text.Encoding.UTF8
    End Function
End Module

Friend Module SelfHolder085
    Friend Function Invoke(ByVal path As String, ByVal append As Boolean, ByVal encoding As System.Text.Encoding) As System.IO.StreamWriter
        Return New System.IO.StreamWriter(path, append, encoding)
    End Function
End Module

Friend Module LineWriterHolder
    Friend Sub [Call](ByVal writer As System.IO.TextWriter, ByVal value As Object)
        writer.WriteLine(value)
    End Sub
End Module

Friend Module SingletonHolder35
    Friend Sub [Call](ByVal writer As System.IO.TextWriter)
        writer.Close()
    End Sub
End Module

Friend Module SelfHolder068
    Friend Function Invoke(ByVal text As String) As DialogResult
        Return MessageBox.Show(text)
    End Function
End Module

Friend Module SelfHolder109
    Friend Function [Call](ByVal e As KeyEventArgs) As Keys
        Return e.KeyCode
    End Function
End Module

Friend Module SingletonHolder95
    Friend Function Invoke(ByVal computer As Devices.ServerComputer) As MyServices.RegistryProxy
        Return computer.Registry
    End Function
End Module

Friend Module SelfHolder004
    Friend Function Invoke(ByVal registry As MyServices.RegistryProxy, ByVal key As String, ByVal name As String, ByVal defaultValue As Object) As Object
        Return registry.GetValue(key, name, defaultValue)
    End Function
End Module

Friend Module SelfHolder129
    Friend Sub Invoke(ByVal registry As MyServices.RegistryProxy, ByVal key As String, ByVal name As String, ByVal value As Object)
        registry.SetValue(key, name, value)
    End Sub
End Module

Friend Module QuaternarySentinel
    Friend Function Invoke(ByVal grid As DataGridView) As DataGridViewRowCollection
        Return grid.Rows
    End Function
    Friend Function [Call](ByVal grid As DataGridView) As DataGridViewRowCollection
        Return Invoke(grid)
    End Function
End Module

Friend Module SingletonHolder82
    Friend Function Run(ByVal a As String, ByVal b As String) As String
        Return String.Concat(a, b)
    End Function
    Friend Function Invoke(ByVal a As String, ByVal b As String) As String
        Return Run(a, b)
    End Function
End Module
