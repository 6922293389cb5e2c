''' <summary>
''' The numbers that the forms read by offset: column indexes, layout modes, loop steps and bounds.
''' </summary>
Friend Module ConstantTable

    ''' <summary>
    ''' Each offset maps to one fixed number; the first matching Case wins, and any offset not
    ''' listed, such as 3072 or 3236, falls through to the final Return 0.
    ''' </summary>
    Friend Function GetValue(ByVal offset As Integer) As Integer
        Select Case offset
            Case 3140 To 3232, 3268 To 3288
                ' Strings.Replace arguments in threes: start 1, count -1 (all), binary compare.
                Select Case ((offset - If(offset < 3268, 3140, 3268)) \ 4) Mod 3
                    ' The second range is rebased at 3268 so that it starts a new triple: measured
                    ' from 3140 it would sit at (128 \ 4) Mod 3 = 2 and return 0 instead of 1.
                    ' Position 2, such as 3148, matches no inner Case and reaches Return 0.
                    Case 0
                        Return 1
                    Case 1
                        Return -1
                End Select
            Case 2576, 2580, 2592, 2620, 2624, 2628, 2636, 3116, 3128, 3132, 3136, 3248, 3252, 3264,
                 3508, 3512, 3524, 3612, 3640, 3648, 3660
                Return 1
            Case 2600, 2632, 3120, 3244, 3256, 3504, 3516
                Return 2
            Case 2608, 2616, 3124, 3260, 3520, 3644
                Return 3
            Case 2588, 2596, 2604
                Return 6
            Case 3068, 3076, 3084, 3092, 3100, 3108
                Return 10
            Case 2612
                Return 16
            Case 3292
                Return 46
            Case 3600, 3616, 3624, 3652, 3664, 3668
                Return 60
        End Select
        Return 0
    End Function

    Friend Function GetInt32(ByVal offset As Integer) As Integer
        Return GetValue(offset)
    End Function

    Friend Function GetDouble(ByVal offset As Integer) As Double
        Return GetValue(offset)
    End Function

End Module
