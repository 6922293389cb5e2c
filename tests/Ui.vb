Imports System.Reflection

' Windows Forms and GDI+ under Mono take one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's windows as a user would. A modal dialog or message box is answered from a
''' timer, which ticks inside the dialog's own loop.
''' </summary>
Friend Module Ui

    ''' <summary>The registry key of the stored setting and of the ad list.</summary>
    Friend Const SettingsKey As String = "HKEY_CURRENT_USER\Software\Subtitle Editor"

    Friend Const Sample As String = "1" & vbCrLf & "00:00:01,000 --> 00:00:02,000" & vbCrLf & "Hello" & vbCrLf & vbCrLf &
        "2" & vbCrLf & "00:00:03,000 --> 00:00:04,000" & vbCrLf & "First line" & vbCrLf & "second line" & vbCrLf & vbCrLf &
        "3" & vbCrLf & "00:00:05,000 --> 00:00:06,000" & vbCrLf & "Bye" & vbCrLf

    Friend Function WriteFile(ByVal text As String) As String
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        Dim path As String = IO.Path.Combine(folder, "sample.srt")
        IO.File.WriteAllText(path, text)
        Return path
    End Function

    ''' <summary>The main window as the program creates it, shown.</summary>
    Friend Function OpenMainForm() As MainForm
        Dim form As MainForm = Singletons.My.Forms.MainForm
        form.Show()
        Return form
    End Function

    ''' <summary>The main window with the file at path opened through its Open menu item.</summary>
    Friend Function OpenFile(ByVal path As String) As MainForm
        Dim form As MainForm = OpenMainForm()
        OpenWith(form, path)
        Return form
    End Function

    ''' <summary>Opens the file at path through the form's Open menu item.</summary>
    Friend Sub OpenWith(ByVal form As MainForm, ByVal path As String)
        Answer(Sub(dialog) PickFile(form.FileDialog, path).PerformClick())
        form.NewMenuItem.PerformClick()
    End Sub

    ''' <summary>Types path into the file dialog and gives back its Open or Save button.</summary>
    Friend Function PickFile(ByVal dialog As FileDialog, ByVal path As String) As Button
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        DirectCast(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = path
        Return DirectCast(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button)
    End Function

    ''' <summary>Runs reply on the next modal window that shows.</summary>
    Friend Function Answer(ByVal reply As Action(Of Form)) As Timer
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim top As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                   If Not top.Modal Then Return
                                   timer.Dispose()
                                   reply(top)
                               End Sub
        timer.Start()
        Return timer
    End Function

    ''' <summary>Runs act and gives back the text of the message box that it shows, closing it.</summary>
    Friend Function MessageOf(ByVal act As Action) As String
        Dim text As String = Nothing
        Using Answer(Sub(box)
                         text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                         box.Close()
                     End Sub)
            act()
        End Using
        Return text
    End Function

    Friend Sub Press(ByVal control As Control, ByVal key As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {New KeyEventArgs(key)})
    End Sub

    ''' <summary>Each data row of the grid, its cells joined by "|".</summary>
    Friend Function Lines(ByVal grid As DataGridView) As String()
        Return (From row As DataGridViewRow In grid.Rows Where Not row.IsNewRow
                Select String.Join("|", From cell As DataGridViewCell In row.Cells Select text = cell.Value.ToString())).ToArray()
    End Function

End Module
