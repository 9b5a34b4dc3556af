Partial Module MPCRefreshMain

    ''' <summary>
    ''' Set while the refresh opens the listed Project files itself (GetObject).
    ''' </summary>
    Public bUsingGetObject As Boolean

    ''' <summary>
    ''' Writes the three text lines of one chart symbol. Only lines that differ from what the
    ''' symbol shows are written, and any such line sets bthisSymbolTextChanged.
    ''' </summary>
    Public Sub UpdateOneSymbolText(ByVal mlstask As Integer, ByVal nsym As Integer, ByVal symtxt1 As String, ByVal symtxt2 As String, ByVal symtxt3 As String, ByVal ObjMilestones As Object)
        Dim newtext() As String = {symtxt1, symtxt2, symtxt3}
        Dim i As Integer
        Try
            For i = 1 To 3
                If CStr(ObjMilestones.getsymbolproperty(mlstask, nsym, "SymbolText", i)) <> newtext(i - 1) Then
                    ObjMilestones.setsymbolproperty(mlstask, nsym, "SymbolText", newtext(i - 1), i)
                    bthisSymbolTextChanged = True
                End If
            Next i
        Catch ex As Exception
            Logerrormessage("E1", "UpdateOneSymbolText")
        End Try
    End Sub

End Module
