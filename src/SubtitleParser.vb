''' <summary>
''' Reads a SubRip file into a table of number, start, end and text, and splits the stored word list.
''' </summary>
Public Class SubtitleParser

    Private reader As System.IO.StreamReader

    ''' <summary>
    ''' Each cue is a number line, a "start --> end" line and text lines up to a blank line; the
    ''' text lines stay together in one cell. A cue that does not read so throws.
    ''' </summary>
    Public Function ParseFile(ByVal path As String) As DataTable
        Dim table As New DataTable
        table.Columns.Add("Number")
        table.Columns.Add("Start")
        table.Columns.Add("End")
        table.Columns.Add("Text")
        reader = New System.IO.StreamReader(path, System.Text.Encoding.UTF8)
        Dim line As String = reader.ReadLine()
        Do While line IsNot Nothing
            If Trim(line) <> "" Then
                Dim number As Integer = CInt(line)
                Dim times() As String = Strings.Split(reader.ReadLine(), "-->")
                Dim text As String = Nothing
                line = reader.ReadLine()
                Do While line IsNot Nothing AndAlso Trim(line) <> ""
                    text = If(text Is Nothing, line, text & vbCrLf & line)
                    line = reader.ReadLine()
                Loop
                table.Rows.Add(number, Trim(times(0)), Trim(times(1)), text)
            End If
            line = reader.ReadLine()
        Loop
        Return table
    End Function

    Public Sub Release()
        reader.Close()
    End Sub

    ''' <summary>
    ''' The CRLF-separated words of the stored list, without the empty piece after the last CRLF.
    ''' </summary>
    Public Function Split(ByVal text As String) As ArrayList
        Dim words As New ArrayList(Strings.Split(text, vbCrLf))
        If words(words.Count - 1) = "" Then words.RemoveAt(words.Count - 1)
        Return words
    End Function

End Class
