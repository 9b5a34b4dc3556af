' Turns Microsoft Project task field values into dates and trims duration strings.
' Truncatedurationstring keeps the digits before the decimal separator plus any unit text after
' the first space. GetTaskValueDate reads a named field in one of two ways. When
' bGettingAssignmentData is set it uses assignment data. Otherwise it resolves the name to a field
' constant for GetField, and falls back to GetTaskValue if that read fails. Callers check the
' shared flag BGetTaskValueDateValid to tell a real date from Nothing.
Option Strict Off
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Partial Module MPCMilespcaux

    Public Function Truncatedurationstring(ByVal instring As String) As String
        ' truncate the duration (esp. the number of days) at the decimal separator
        Dim outstring As String = instring
        Dim L As Integer
        L = Len(instring)
        ' Strings shorter than four characters are returned unchanged, as are strings without the
        ' separator.
        If L < 4 Then
            GoTo Finish ' do nothing
        End If
        Dim [decimal] As String
        [decimal] = MPCWizMain.Getnumberdecimalseparator()
        Dim decimalpos As Integer
        decimalpos = InStr(instring, [decimal])
        If decimalpos = 0 Then
            GoTo Finish
        End If
        Dim part1 As String = ""
        Dim i As Integer
        ' Example with "," as separator: "12,5 days" gives decimalpos 3 and part1 "12". The space
        ' at 5 then appends " days", so the result is "12 days".
        For i = 1 To decimalpos - 1
            part1 = part1 + GetChar(instring, i)
        Next
        Dim spacepos As Integer
        spacepos = InStr(instring, " ")
        ' A space in the last position counts as no unit, so only the whole-number part is
        ' returned.
        If spacepos > 0 And spacepos < L Then
            For i = spacepos To L
                part1 = part1 + GetChar(instring, i)
            Next
            outstring = part1
        Else ' there is no space and word! 
            outstring = part1
        End If
Finish:
        Return outstring
    End Function
    Public Function GetTaskValueDate(ByVal tsk As MSProject.Task, ByRef whichvalue As String, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object) As Date
        Dim value As String
        Dim FieldId As Long
        Dim ConstantIdString As String
        FNname = "GetTaskValueDate"
        BGetTaskValueDateValid = True
        FNname = "GetTaskValuedate"
        errortext = "currentrow: " & currentrow
        If bGettingAssignmentData Then
            value = GetTaskValueAssignmentData(tsk, whichvalue, ObjProject, ObjMilestones)
            ' "na" in any case clears the flag and yields Nothing instead of raising an error in
            ' CDate.
            If LCase(value) = "na" Then
                BGetTaskValueDateValid = False
                GetTaskValueDate = Nothing
            Else
                GetTaskValueDate = CDate(GetTaskValueAssignmentData(tsk, whichvalue, ObjProject, ObjMilestones))
            End If
            GoTo Finish
        End If
        Try
            ' whichvalue is ByRef, so the fixed-up name is written back to the caller.
            whichvalue = FixedUpText(whichvalue)
            FieldId = ObjProject.Application.FieldNameToFieldConstant(whichvalue, MSProject.PjFieldType.pjTask)
        Catch ex As Exception
            ConstantIdString = " 1"
            Logerrormessage(ConstantIdString, "GetTaskValueDate")
        End Try
        Try
            value = tsk.GetField(FieldId)
            If LCase(value) = "na" Then
                BGetTaskValueDateValid = False
                GetTaskValueDate = Nothing
            Else
                GetTaskValueDate = CDate(tsk.GetField(FieldId))
                BGetTaskValueDateValid = True
            End If
        Catch ex As Exception  ' 1 st round might throw error because of incomplete field dtails in field table. second round works better.
            BGetTaskValueDateValid = False
            GoTo second
        End Try
        GoTo Finish
second:
        Try
            value = GetTaskValue(tsk, whichvalue, ObjProject, ObjMilestones)
            GetTaskValueDate = CDate(value)
            BGetTaskValueDateValid = True
        Catch ex As Exception
            BGetTaskValueDateValid = False
            GetTaskValueDate = Nothing
            ConstantIdString = "E3 value:" & whichvalue
            Logerrormessage(ConstantIdString, "GetTaskValueDate")
        End Try
Finish:
        errortext = "finish"
    End Function

End Module
