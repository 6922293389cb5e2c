' Stand-in for the program's own string table, which is not to be had. Every offset gives a
' placeholder that names it, such as #9153; only the values that a file format, a path or a number
' format needs for the code to run are given as they are.
Friend Module ResourceStrings

    Friend Function GetString(ByVal offset As Integer) As String
        Select Case offset
            Case 499
                Return "HKEY_CURRENT_USER\Software\Subtitle Editor"
            Case 9126
                Return "*.srt|*.srt"
            Case 9226
                Return ":"
            Case 9229
                Return "0"
            Case 9232
                Return ":0"
            Case 9511
                Return ".srt"
            Case 9520
                Return ".export.srt"
            Case 9639
                Return vbCrLf
            Case 9644
                Return " --> "
            Case 10513
                Return Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        End Select
        Return "#" & offset
    End Function

End Module
