' Rounds a Double, converts it to text with the current culture, and replaces a comma decimal
' separator with a period, returning "0" if any step throws.
Partial Module MPCMilespcaux
    Public Function Smartnumber(numberin As Double) As String
        Dim tmp As String = "0"
        Try
            Dim v As String = Math.Round(numberin, 2)
            tmp = Replace(v, ",", ".")
        Catch ex As Exception

        End Try
        Return tmp
    End Function

    Public Function Smartnumbernodecimal(numberin As Double) As String
        Dim tmp As String = "0"
        Try
            ' Math.Round defaults to banker's rounding, so 2.5 gives "2" and 3.5 gives "4".
            Dim v As String = Math.Round(numberin, 0)
            tmp = Replace(v, ",", ".")
        Catch ex As Exception

        End Try
        Return tmp
    End Function

End Module
