' Draws a coded schedule from the project's tasks by reading comma-separated symbol codes and
' symbol groups from two task fields and placing one symbol per code on the task's row of the
' milestones object. PutOutTasksCodedOutlined walks the task list in order, numbering rows with a
' running counter and writing columns, tags and outline level for each row it fills.
' GetCodeIndexforTask matches a task's code field against the codedcode table.
' SetVerticalLevelForSymbol changes the vertical level of already placed symbols on one row,
' selected by tag.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.MSProject
Imports System
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Win32
Imports System.Object
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports stdole
Partial Module MPCCodedSummary

    ''' <summary>
    ''' Clears the schedule, then gives each qualifying task one row: summary tasks get their row
    ''' before any symbols are read, and other tasks get theirs after the field checks, so both
    ''' kinds have exactly one row to which all their symbols are added.
    ''' </summary>
    Public Sub PutOutTasksCodedOutlined(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        Dim kode As Integer
        Dim i As Integer
        Dim barnumbersstring As String
        Dim symbolnumbersstring As String
        Dim symbol As Integer
        Dim bar As Integer
        Dim symbolgroup As Integer
        Dim barstring As String
        Dim tsk As Microsoft.Office.Interop.MSProject.Task
        Dim taskcount As Integer
        Dim symbolnumbers(12) As String  'used to be string
        Dim symbolgroupnumbers() As String
        Dim numberofcodes As Integer
        Dim numberofgroupcodes As Integer
        Dim code As Integer
        Dim LoopFlag As Boolean
        Dim m As Integer
        Dim codemessagestring As String
        Dim codefoundstring As String
        Dim foundaninvalindex As Integer
        Dim nothingmessage As String
        Dim Milesoutlinelevel As Integer
        Dim Milesoutlinelevelstring As String
        Dim Outlinerow As Integer
        Dim manualstartstring As String
        Dim manualfinishstring As String
        symbolnumbers(1) = ""
        Outlinerow = 0
        FNname = "APutOutTasksCodedOutlined"
        With ObjMilestones
            ' Clearing first is required because Outlinerow restarts at 0 and rows are refilled
            ' from the top.
            Clearoutschedule(ObjMilestones)
            codemessagestring = " Possible coding errors found on these tasks: "
            foundaninvalindex = 0    'boolean flag to indicate a "hidden" (invalid index was found.)
            For Each tsk In tasks
                taskcount = taskcount + 1
                If tsk Is Nothing Then Continue For
                Try
                    If Outlinerow > 5 Then
                        Setthecurrentpagefortask(Outlinerow, ObjMilestones)
                    End If
                    ' The symbology field must be numeric as a whole, or the task gets no row at
                    ' all, not even a summary row.
                    codefoundstring = GetTaskValue(tsk, codedsymbolsandbarsSymbology, ObjProject, ObjMilestones)
                    If Not IsNumeric(codefoundstring) Then Continue For
                    Milesoutlinelevel = CInt(codefoundstring)
                    codefoundstring = GetTaskValue(tsk, codedsymbolsandbarsToolbox, ObjProject, ObjMilestones)
                    If Not IsNumeric(codefoundstring) Then
                        symbolgroup = 1   '"default to group one if this field contains nothing.
                    Else
                        symbolgroup = CInt(codefoundstring)
                    End If
                    ' Leaving here also skips the closing hidebaseline, refresh and
                    ' KeepScheduleOpen calls.
                    If Checkforescapekey(ObjProject, ObjMilestones) Then Exit Sub    'abort and get out of here
                    LoopFlag = False
                    If tsk Is Nothing Then Continue For
                    ' A selection filter applies only when SelectionFlag is longer than three
                    ' characters.
                    If (Len(SelectionFlag) > 3) And (Not TaskSelectFlag(tsk)) Then Continue For
                    If tsk.Active = False Then Continue For
                    If Len(tsk.Name) < 1 Then Continue For
                    ' Summary tasks take their row and columns here, so a summary whose level
                    ' value is below 1 still appears as an outline row without symbols.
                    If tsk.Summary = True Then
                        Outlinerow = Outlinerow + 1
                        PutOutColumnValues(tsk, Outlinerow, ObjProject, ObjMilestones)
                        Putouttaskcelltags((Outlinerow), tsk, ObjProject, ObjMilestones)
                        currenttask = Outlinerow
                        SetFixOutlineLevel((Outlinerow), tsk.OutlineLevel, ObjProject, ObjMilestones)
                        lastoutlinelevel = SmartStringToInt(CStr(tsk.OutlineLevel), 1)
                        If Milesoutlinelevel < 1 Then Continue For
                    End If
                Catch ex As Exception
                    Logerrormessage("E1", "PutOutTasksCodedOutlined")
                End Try
                barstring = GetTaskValue(tsk, FinishSymbolTextLine1, ObjProject, ObjMilestones)
                FinishSymbolNoteString = GetTaskValue(tsk, FinishSymbolNoteField, ObjProject, ObjMilestones)
                ' Milesoutlinelevel is clamped to 1 through 12, with anything outside that range
                ' becoming 1.
                If Milesoutlinelevel < 1 Or Milesoutlinelevel > 12 Then
                    Milesoutlinelevel = 1 '"default to one if no value is entered.
                End If
                ' Summary tasks already advanced the row counter above, so only other tasks
                ' advance it here.
                If tsk.Summary = False Then
                    Outlinerow = Outlinerow + 1
                End If
                codefoundstring = GetTaskValue(tsk, codedsymbolsandbarsSymbology, ObjProject, ObjMilestones)
                ' Entries that are not numeric are replaced by the first entry, or by "0" if that
                ' is not numeric either. For example, "4,x,6" becomes 4, 4, 6.
                symbolnumbers = Split(codefoundstring, ",")
                numberofcodes = UBound(symbolnumbers)
                If numberofcodes >= 0 Then
                    For m = 0 To numberofcodes
                        If Not IsNumeric(symbolnumbers(m)) Then
                            If IsNumeric(symbolnumbers(0)) Then
                                symbolnumbers(m) = symbolnumbers(0)
                            Else
                                symbolnumbers(m) = "0"
                            End If
                        End If
                    Next
                End If
                ' The toolbox field is split and repaired the same way, so each code can have its
                ' own group at the same position.
                codefoundstring = GetTaskValue(tsk, codedsymbolsandbarsToolbox, ObjProject, ObjMilestones)
                symbolgroupnumbers = Split(codefoundstring, ",")
                numberofgroupcodes = UBound(symbolgroupnumbers)
                If numberofgroupcodes >= 0 Then
                    For m = 0 To numberofgroupcodes
                        If Not IsNumeric(symbolgroupnumbers(m)) Then
                            If IsNumeric(symbolgroupnumbers(0)) Then
                                symbolgroupnumbers(m) = symbolgroupnumbers(0)
                            Else
                                symbolgroupnumbers(m) = "0"
                            End If
                        End If
                    Next
                End If
                ' symbolgroup starts at the first group entry, so codes beyond the end of the
                ' group list keep the last group that was assigned.
                If Not numberofcodes < 0 Then

                    code = CInt(symbolnumbers(0))
                    symbolgroup = CInt(symbolgroupnumbers(0))
                    If UBound(symbolnumbers) >= 0 Then
                        For kode = 0 To numberofcodes
                            code = CInt(symbolnumbers(kode))
                            ' A zero code jumps to the end of the task loop, skipping any later
                            ' codes and the row's column, tag, sort and refresh steps.
                            If code = 0 Then GoTo Tsknextridney
                            ' A group of 0 or above 32 falls back to the first group entry, or to
                            ' Optimizedsymbology(kode) when that entry is also 0. For example,
                            ' codes "3,5" with groups "2,40" draw 3 in group 2, then 5 in group 2.
                            If numberofgroupcodes >= kode Then
                                symbolgroup = CInt(symbolgroupnumbers(kode))
                                If symbolgroup = 0 Or symbolgroup > 32 Then
                                    If CInt(symbolgroupnumbers(0)) = 0 Then
                                        symbolgroup = Optimizedsymbology(kode)
                                    Else
                                        symbolgroup = CInt(symbolgroupnumbers(0))
                                    End If
                                End If
                            End If

                            PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBars(symbolgroup, FixedUpText(projectrefreshvariable), code, Outlinerow, tsk, ObjProject, ObjMilestones)
                        Next
                    End If
                End If
                ' Summary tasks get their columns, tags and outline level written a second time
                ' here, after their symbols are placed.
                PutOutColumnValues(tsk, Outlinerow, ObjProject, ObjMilestones)
                Putouttaskcelltags((Outlinerow), tsk, ObjProject, ObjMilestones)
                currenttask = Outlinerow
                SetFixOutlineLevel((Outlinerow), tsk.OutlineLevel, ObjProject, ObjMilestones)
                lastoutlinelevel = SmartStringToInt(CStr(tsk.OutlineLevel), 1)
                ' Sorting and refreshing happen per row after all its symbols are in place. A
                ' failure is logged without stopping the loop.
                Try
                    .sortsymbols(Outlinerow)
                    .refreshtask(Outlinerow)
                Catch ex As Exception
                    Logerrormessage("E2", "PutOutTasksCodedOutlined")
                End Try
                LoopFlag = True
Tsknextridney:
            Next
            nothingmessage = "Nothing to display.  Check to make sure fields are numeric.  For symbology, values must be 1 through 6.  For toolbox row values must be 1 through 16"
            If foundaninvalindex > 0 Then
                DoStandardMessageBox(codemessagestring)
            End If
            ' Outlinerow stays below 1 only when no task received a row.
            If Outlinerow < 1 Then
                DoStandardMessageBox(nothingmessage)
            End If
            ' The baseline is shown again, and the whole schedule is redrawn once at the end.
            .setmiscproperty("hidebaseline", 0)
            .refresh()
            .KeepScheduleOpen()
        End With
        Exit Sub
    End Sub
    ''' <summary>
    ''' Returns the 1-based index of the first codedcode entry from 1 to 30 that equals the task's
    ''' code field, ignoring case, or 0 when nothing matches or an error is caught. As a side
    ''' effect, it sets Fullcodetext and CodeLen.
    ''' </summary>
    Private Function GetCodeIndexforTask(tsk As MSProject.Task, ObjProject As MSProject.Project, ObjMilestones As Object) As Integer
        Dim tasknamestring As String
        Dim tsknumberstring As String
        Dim coderow As Integer
        Dim i As Integer
        Dim codecompareLength As Integer
        Dim fieldid As Long
        Dim fieldtextvalue As String
        Dim str As String
        FNname = "getcodeindexfortask"
        tasknamestring = "task uniqueid: " & tsk.UniqueID
        ' The code field name comes from the registry and defaults to "text1".
        CodeFieldforDynamicRollup = Getregistrysetting("CodeFieldforDynamicRollup", "text1")
        coderow = 0
        CodeFieldforDynamicRollup = FixedUpText(CodeFieldforDynamicRollup) 'remove spaces and make sure all lower case
        Try
            ' If turning the field name into a field constant fails, control goes to the catch,
            ' and 0 is returned.
            fieldid = ObjProject.Application.FieldNameToFieldConstant(LCase(Replace(CodeFieldforDynamicRollup, " ", "")), PjFieldType.pjTask)
            fieldtextvalue = GetTaskValue(tsk, CodeFieldforDynamicRollup, ObjProject, ObjMilestones)
            Fullcodetext = fieldtextvalue
            CodeLen = Len(fieldtextvalue)
            ' Only a prefix is compared when the value is longer than CompareCodeLength. For
            ' example, a length of 3 and the value "ABC-12" compare "ABC" against each codedcode
            ' entry.
            If CompareCodeLength < CodeLen Then
                fieldtextvalue = Left(fieldtextvalue, CompareCodeLength)
            Else
                fieldtextvalue = Fullcodetext
            End If
            For i = 1 To 30
                If LCase(fieldtextvalue) = LCase(codedcode(i)) Then
                    coderow = i
                    Exit For
                End If
            Next
        Catch ex As Exception
            tsknumberstring = "E1"
            Logerrormessage(tsknumberstring, "GetCodeIndexforTask " & tasknamestring)
        End Try
        Return coderow
    End Function
    ''' <summary>
    ''' Sets the vertical level on every symbol in row milesrow whose tag matches, after both tags
    ''' pass through FixedUpText. Levels outside 0 to 3 are ignored.
    ''' </summary>
    Public Sub SetVerticalLevelForSymbol(ByVal milesrow As Integer, ByVal tag As String, ByVal verticallevel As Integer, ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        Dim numberofsymbolstring As String
        Dim numberofsymbols As Integer
        Dim i As Integer
        Dim tagstring As String
        FNname = "SetVerticalLevelForSymbol"
        Try
            If verticallevel < 0 Or verticallevel > 3 Then Exit Sub
            With ObjMilestones
                ' A symbol count that cannot be converted is treated as 1.
                numberofsymbols = SmartStringToInt(CStr(.getnumberofsymbolsinline(milesrow)), 1)
                For i = 1 To numberofsymbols
                    tagstring = .getsymbolproperty(milesrow, i, "SymbolTag")
                    ' There is no Exit For, so duplicate tags on one row all receive the new
                    ' level.
                    If FixedUpText(tagstring) = FixedUpText(tag) Then
                        .setsymbolproperty(milesrow, i, "VerticalLevel", verticallevel)
                    End If
                Next
            End With
        Catch ex As Exception
            Logerrormessage("E1", "SetVerticalLevelForSymbol")

        End Try
    End Sub
End Module 'MPCCodedSummary
