' Redraws the coded symbols and bars on a milestones chart from per-task field values of a
' Microsoft Project selection. The main routine first deletes every existing symbol line by line.
' It then scans the tasks once to find the largest requested row. Only if that row is at least 1
' does it make a second pass, which cleans each task's comma-separated symbology, toolbox and row
' lists and passes each entry to PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBars. The
' module-level tasks collection, selection flag and title-field setting are shared with the rest
' of the module, and Optimizedsymbology supplies a fallback symbol number.
Imports System.Drawing.Drawing2D
Imports Microsoft.Office.Interop
Imports BrasaFen.MPCMain
Imports BrasaFen.MPCMilespcaux
Imports BrasaFen.MPCWizMain
Imports BrasaFen.MPCWizFns
Imports BrasaFen.MPCTasks
Imports BrasaFen.MPCNewClass
Imports BrasaFen.MPCSheetPict
Imports BrasaFen.MPCTasksWiz
Imports BrasaFen.MPCConnections
Imports BrasaFen.Documents

Partial Module MPCCodedSummary
#Region "CodedSummary"
    '--------------------------------------------------------------------------------------------------------------------------
    '----------SECTION 3.  MAIN CODEDSUMMARY PROCESSING FUNCTIONS ---------------------------------------------------------------
    '--------------------------------------------------------------------------------------------------------------------------
#Region "CodedSymbolsAndBars"
    Sub PutOutTasksCodedSymbolsAndBars(
        ByVal ObjProject As MSProject.Project,
        ByVal ObjMilestones As Object
)
        '-----------------------------
        'FUNCTION:    PutOutTasksCodedSymbolsAndBars - 
        'DESCRIPTION: Draws symbols or bars on the ObjMilestones sheet at the coordinate specified in the task
        '               field $howtoshowsummaries
        'PARAMETERS:  projectobject
        '             objMilestones - the destination sheet for Milestones
        '-----------------------------
        Dim plotoption As String
        Dim f As Integer, t As Integer, alreadycompleted As Integer
        Dim taskobject As MSProject.Task
        Dim tmpstr As String
        Dim [short] As Integer
        Dim placefinishstatus As String
        Dim textvalue As String
        Dim maxlines As Integer
        Dim i As Integer, itspercentcomplete As Boolean, j As Integer, iqty As Integer, maxrow As Integer
        Dim titletext As String
        Dim plcharray() As String, rowarray() As String, toolboxarray() As String
        Dim iplcharray As Integer, irowarray As Integer

        FNname = "PutOutTasksCodedSymbolsAndBars"
        alreadycompleted = 0
        ' When no task collection has been set, the active selection of the project's application
        ' is used, and it stays stored in the shared tasks variable afterwards.
        If tasks Is Nothing Then
            tasks = ObjProject.Application.ActiveSelection.Tasks
        End If

        With ObjMilestones 'Delete all codedsymbologies 
            ' The chart is cleared before drawing so symbols from an earlier run do not remain; an
            ' exception ends the clearing loop, is logged as E1, and drawing still continues.
            maxlines = SmartStringToInt(.getnumberoflines, 10)
            Try
                For i = 1 To maxlines
                    'Set the current page.
                    Setthecurrentpagefortask(i, ObjMilestones)
                    'first from right to left determine the number of codedsymbolsandbars
                    t = SmartStringToInt(.getnumberofsymbolsinline(i), 0)
                    If t >= 1 Then
                        'Right to left deletion
                        For f = t To 1 Step -1
                            ' Symbols are deleted from the highest index down, so each deletion
                            ' leaves the lower indices still pointing at existing symbols.
                            .deletesymbol(i, f)
                        Next
                        .refreshtask(i)
                    End If
                Next i
            Catch ex As Exception
                LogErrorMessage("E1", "PutOutTasksCodedSymbolsAndBars")
            End Try
            'Set current page to the first page
            .setcurrentpage(1)

            'Now show each 'toolbox field in an appropriate row number in the TOOLBOX field.
            [short] = 0
            ' First pass: [short] ends as the largest row number any eligible task asks for, e.g.
            ' row fields "3,7" and "5" give 7. A non-numeric entry makes CInt throw, which is
            ' logged as E2 and ends that task's scan while keeping the maximum found so far.
            For Each taskobject In tasks
                ' The empty branches act as skips: when the selection flag is longer than three
                ' characters only tasks passing TaskSelectFlag count, and missing or inactive
                ' tasks are ignored.
                If Len(SelectionFlag) > 3 And Not TaskSelectFlag(taskobject) Then
                ElseIf taskobject Is Nothing Then
                ElseIf taskobject.Active = False Then
                Else
                    Try
                        tmpstr = GetTaskValue(taskobject, codedsymbolsandbarsRowNumber, ObjProject, ObjMilestones)
                        'If there are multiple values then we need to use the largest value.
                        rowarray = Split(tmpstr, ",")
                        If UBound(rowarray) > -1 Then
                            maxrow = UBound(rowarray)
                            For j = 0 To maxrow
                                iqty = CInt(rowarray(j))
                                If iqty > [short] Then
                                    [short] = iqty
                                End If
                            Next
                        End If
                    Catch ex As Exception
                        LogErrorMessage("E2", "PutOutTasksCodedSymbolsAndBars")
                    End Try
                End If
            Next
            ' With no positive row requested nothing is drawn, alreadycompleted stays 0 and the
            ' message below is shown.
            If [short] >= 1 Then
                ' Column 15 of the largest requested row is marked with an x before any symbol is
                ' placed; [short] is then reused per task as the current row.
                .putcell([short], 15, "x")
                .refresh()
                ' textvalue is a field name, used both to read the cell-tag value and as an
                ' argument to the single-row drawing routine.
                textvalue = FixedUpText(projectrefreshvariable)
                For Each taskobject In tasks

                    itspercentcomplete = False

                    If Len(SelectionFlag) > 3 And Not TaskSelectFlag(taskobject) Then GoTo Nexttask
                    If taskobject Is Nothing Then GoTo Nexttask
                    If taskobject.Active = False Then GoTo Nexttask
                    ' Unlike the first pass, tasks without a name are also skipped here.
                    If Len(taskobject.Name) < 1 Then GoTo Nexttask
                    '''''''fix up symbology for this task
                    tmpstr = GetTaskValue(taskobject, codedsymbolsandbarsSymbology, ObjProject, ObjMilestones)
                    ' As read here, toolboxarray holds the symbology list and plcharray below
                    ' holds the toolbox list.
                    toolboxarray = Split(tmpstr, ",")
                    maxlines = UBound(toolboxarray)
                    ' Each of the three lists is cleaned the same way: a non-numeric entry becomes
                    ' the first entry if that is numeric, otherwise "0"; e.g. "4,x,2" becomes
                    ' "4,4,2" and "x,3" becomes "0,3".
                    If maxlines >= 0 Then
                        For i = 0 To maxlines
                            If Not IsNumeric(toolboxarray(i)) Then
                                If IsNumeric(toolboxarray(0)) Then
                                    toolboxarray(i) = toolboxarray(0)
                                Else
                                    toolboxarray(i) = "0"
                                End If
                            End If
                        Next
                    End If
                    '''''''fix up toolbox for this task
                    tmpstr = GetTaskValue(taskobject, codedsymbolsandbarsToolbox, ObjProject, ObjMilestones)
                    plcharray = Split(tmpstr, ",")
                    iplcharray = UBound(plcharray)
                    If iplcharray >= 0 Then
                        For i = 0 To iplcharray
                            If Not IsNumeric(plcharray(i)) Then
                                If IsNumeric(plcharray(0)) Then
                                    plcharray(i) = plcharray(0)
                                Else
                                    plcharray(i) = "0"
                                End If
                            End If
                        Next
                    End If
                    '''''''fix up row number for this task
                    tmpstr = GetTaskValue(taskobject, codedsymbolsandbarsRowNumber, ObjProject, ObjMilestones)
                    rowarray = Split(tmpstr, ",")
                    irowarray = UBound(rowarray)
                    If irowarray >= 0 Then
                        For i = 0 To irowarray
                            If Not IsNumeric(rowarray(i)) Then
                                If IsNumeric(rowarray(0)) Then
                                    rowarray(i) = rowarray(0)
                                Else
                                    rowarray(i) = "0"
                                End If
                            End If
                        Next
                    End If
                    ' The first row entry, converted implicitly from text to an integer, decides
                    ' the row that receives the title.
                    [short] = rowarray(0)


                    'Fill in titlefield text for task
                    If TitleFieldForCodedSymbolsAndBars <> "none" And Len(TitleFieldForCodedSymbolsAndBars) > 4 Then
                        ' A title is written only when the title field setting is not "none" and
                        ' is longer than four characters; column 1 is tagged with that field name.
                        .setcolumnproperty(1, "ColumnTag", TitleFieldForCodedSymbolsAndBars)
                        Try
                            titletext = GetTaskValue(taskobject, TitleFieldForCodedSymbolsAndBars, ObjProject, ObjMilestones)
                            ' The title needs more than two non-blank characters and a positive
                            ' first row; an error here is logged as E2.1 and symbol placement
                            ' still follows.
                            If Len(titletext) > 2 And Not IsBlank(titletext) Then
                                'short is the row number
                                If [short] > 0 Then
                                    .putcell([short], 1, titletext)
                                    '''''''fix up the cell tags for this task
                                    placefinishstatus = GetTaskValue(taskobject, textvalue, ObjProject, ObjMilestones)
                                    For j = 1 To 20
                                        ' The value of the field named by textvalue is copied into
                                        ' the tags of columns 1 through 20 of the task's row.
                                        .putcelltag([short], j, placefinishstatus)
                                    Next
                                End If
                            End If
                        Catch ex As Exception
                            LogErrorMessage("E2.1", "PutOutTasksCodedSymbolsAndBars")
                        End Try
                    End If
                    '''''''Place symbol(s)
                    If maxlines >= 0 Then
                        ' These start values matter when the toolbox or row list is shorter than
                        ' the symbology list: t and [short] then keep the last value set for the
                        ' remaining entries.
                        f = toolboxarray(0)
                        t = plcharray(0)
                        [short] = rowarray(0)
                        maxlines = UBound(toolboxarray)
                        If UBound(toolboxarray) >= 0 Then

                            For i = 0 To maxlines
                                f = toolboxarray(i)
                                ' A zero symbology ends this task at once, so later entries are
                                ' not drawn and the task is not counted in alreadycompleted.
                                If f = 0 Then GoTo Nexttask
                                If iplcharray >= i Then
                                    t = plcharray(i)
                                    ' A toolbox value of 0 or above 32 falls back to the first
                                    ' toolbox entry, or to Optimizedsymbology of the entry index
                                    ' when that first entry is 0; e.g. "0,0,5" gives t = 1, 1 and
                                    ' 5.
                                    If t = 0 Or t > 32 Then
                                        If CInt(plcharray(0)) = 0 Then
                                            t = Optimizedsymbology(i)
                                        Else
                                            t = plcharray(0)
                                        End If
                                    End If
                                End If
                                ' Row entries are read per index only when the list has two or
                                ' more entries; a zero row then reverts to the first row if that
                                ' is positive. For example, rows "4,0" draw index 1 on row 4, and
                                ' a single row entry serves every symbol.
                                If irowarray > 0 AndAlso irowarray >= i Then
                                    [short] = rowarray(i)
                                    If [short] = 0 Then
                                        If CInt(rowarray(0)) > 0 Then
                                            [short] = rowarray(0)
                                        End If
                                    End If
                                End If


                                ' The toolbox-derived t, the field name, the symbology number f
                                ' and the row are handed over in that order.
                                PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBars(t, textvalue, f, [short], taskobject, ObjProject, ObjMilestones)

                            Next
                        End If
                    End If


                    ' Only tasks whose whole symbology list was processed reach this count.
                    alreadycompleted = alreadycompleted + 1
Nexttask:
                Next
            End If
            plotoption = "Nothing to display.  Check to make sure fields are numeric.  For symbology, values must be 1 through 6.  For toolbox row values must be 1 through 16"
            ' The hint is shown whenever no task was counted, including when the first pass found
            ' no positive row.
            If alreadycompleted < 1 Then DoStandardMessageBox(plotoption)

            ' Date ranges are recomputed only when no custom coded template is in use.
            If IusingCustomCodedTemplate = 0 Then
                RecomputeDateRanges(ObjMilestones)
            End If
            ' The baseline is shown again by clearing the hidebaseline property before the final
            ' refresh.
            .setmiscproperty("hidebaseline", 0)
            .refresh()
            ' Allows the user to keep the schedule open while the milestones are produced
            .KeepScheduleOpen()
        End With
    End Sub

    'The function returns the symbol representing the symbol class passed in parameter
    Function Optimizedsymbology(
        ByVal symbologytype As Integer
) As Integer

        ' Values 1 through 32 are returned unchanged, and any value outside that range yields 1;
        ' e.g. 5 gives 5, while 0 or 40 give 1.
        Optimizedsymbology = symbologytype
        If symbologytype < 1 Or symbologytype > 32 Then
            Select Case symbologytype
            Case 1
                Optimizedsymbology = 1
            Case 2
                Optimizedsymbology = 1
            Case 3
                Optimizedsymbology = 1
            Case 4
                Optimizedsymbology = 1
            Case 5
                Optimizedsymbology = 3
            Case 6
                Optimizedsymbology = 4
            Case 7
                Optimizedsymbology = 5
            Case 8
                Optimizedsymbology = 3
            Case 9
                Optimizedsymbology = 6
            Case 10
                Optimizedsymbology = 7
            Case 11
                Optimizedsymbology = 9
            Case Else
                Optimizedsymbology = 1
                Exit Select 'use milestone
            End Select
        End If

    End Function

    Function Isstatusdatefield(ByVal statusfield As String) As Boolean

        FNname = "IsStatusDateField"
        Isstatusdatefield = False
        ' The name is passed through FixedUpText first and then counts as a status date field when
        ' it contains "date" or "finish".
        statusfield = FixedUpText(statusfield)
        If (InStr(statusfield, "date") > 0 Or InStr(statusfield, "finish") > 0) Then
            Isstatusdatefield = True
        End If

    End Function


#End Region
#End Region
End Module
