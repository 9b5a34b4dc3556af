''' <summary>
''' Computes the first and last day of a date's month with DateSerial. The last day asks for day 0
''' of the following month, which DateSerial rolls back to the final day of the month, and a month
''' value of 13 rolls into January of the next year, so December gives the 31st. If DateSerial
''' throws, the input date is returned unchanged.
''' </summary>
Module MPCWizFns2
    Public Function DhFirstDayInMonth(ByVal dtmDate As Date) As Date
        '-------------------------------------------------------------------------------
        ' Create function to give first day in month
        '-------------------------------------------------------------------------------
        Try
            DhFirstDayInMonth = DateSerial(Year(dtmDate), Month(dtmDate), 1)
        Catch ex As Exception
            DhFirstDayInMonth = dtmDate
        End Try
    End Function

    Public Function DhLastDayInMonth(ByVal dtmDate As Date) As Date
        '-------------------------------------------------------------------------------
        ' Create a function to give last day in month
        '-------------------------------------------------------------------------------
        Try
            DhLastDayInMonth = DateSerial(Year(dtmDate), Month(dtmDate) + 1, 0)
        Catch ex As Exception
            DhLastDayInMonth = dtmDate
        End Try
    End Function
    Public Sub closeproject()
    End Sub
End Module
