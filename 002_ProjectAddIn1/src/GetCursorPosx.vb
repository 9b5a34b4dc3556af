''' <summary>
''' Reads the mouse pointer's screen coordinates through the Win32 GetCursorPos call and shows them
''' in a message box.
''' </summary>
Module GetCursorPosx
    Public Structure POINTAPI
        Public X_Pos As Integer
        Public Y_Pos As Integer
    End Structure

    ''' <summary>
    ''' ByRef lets the API fill the caller's Point in place.
    ''' </summary>
    Declare Function GetCursorPos Lib "user32" Alias "GetCursorPos" (ByRef lpPoint As Drawing.Point) As Integer

    Public Sub GetCursorPosxyz()
        Dim Pointersaver As Drawing.Point
        GetCursorPos(Pointersaver)
        MsgBox("X Position is : " & Pointersaver.X & Chr(10) & "Y Position is : " & Pointersaver.Y)

    End Sub
End Module
