' Writes the tasks of a Microsoft Project project into a chart object that is reached late-bound
' through ObjMilestones, and picks color rows for that chart. PutOutTasks first sets the toolbox
' symbols, page options and summary-bar options. It then walks the task collection from
' MPCWizMain.tasks twice. The counting pass applies the task filters and sizes the per-task
' arrays. The writing pass applies the same filters again, works out a subproject file name for
' each task and hands the task to the per-task output routines. Afterwards it adds successors,
' trims empty lines from the bottom, sorts symbols line by line and sets the current date.
' NextColorRow shares its symbol and bar numbers with other code through public fields.
Imports Microsoft.Office.Interop
Partial Module MPCTasks
    Private successor1() As String
    Private successor2() As String
    Private successor3() As String
    Private successor4() As String
    Private successor5() As String
    Private successor1type() As String
    Private successor2type() As String
    Private successor3type() As String
    Private successor4type() As String
    Private successor5type() As String

    Public nsuccessors() As Integer

    ''' <summary>
    ''' Per-task arrays indexed by task row from 1. PutOutTasks first gives each array two slots so
    ''' slot 1 can hold the project's own path, then regrows it to the task count plus one after the
    ''' counting pass, with Preserve keeping earlier contents.
    ''' </summary>
    Private fullpathindex() As Integer
    Private fullpath() As String
    Private fullpathonly() As String
    Private plannedfinishsymbolindex() As Integer
    Private fileindex As Integer
    ''' <summary>
    ''' Carries over between loop iterations: a task without a parent reuses the folder left by the
    ''' last task that had one when its subproject name is built.
    ''' </summary>
    Private ParentPath As String
    Private UniqueID() As String
    Private tempstring As String
    ''' <summary>
    ''' Set for each task in the writing pass to one of four values, depending on which branch
    ''' succeeds: project name plus .mpp, parent folder plus that, the task's Subproject value, or
    ''' the project's full name.
    ''' </summary>
    Private Currentsubprojectname As String
    Private numberofsuccessors As Integer
    Public bCycleColors As Boolean
    Public iCurrentColor As Integer
    ''' <summary>
    ''' Toolbox symbol pair and bar number chosen by NextColorRow.
    ''' </summary>
    Public iStartTBSymbol As Integer
    Public iFinishTBSymbol As Integer
    Public iBar As Integer
    ''' <summary>
    ''' Steps the color up by one, sending 4 to 6 and 8 to 9, then wraps anything past 32 back to 1.
    ''' The symbol pair comes from the incoming color, not the new one. For example, currentcolor 7
    ''' gives a result of 9, iStartTBSymbol 13, iFinishTBSymbol 14 and iBar 9.
    ''' </summary>
    Public Function NextColorRow(currentcolor As Integer) As Integer
        Dim newcolor As Integer

        newcolor = currentcolor + 1
        If newcolor = 4 Then
            newcolor = 6
        End If
        If newcolor = 8 Then
            newcolor = 9
        End If

        ' Checked after the skips, so 32 steps to 33 and then wraps to 1.
        If newcolor > 32 Then
            newcolor = 1
        End If


        iStartTBSymbol = (currentcolor - 1) * 2 + 1
        iFinishTBSymbol = iStartTBSymbol + 1

        iBar = newcolor


        NextColorRow = newcolor

    End Function
    Public Sub PutOutTasks(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        Dim i As Integer
        Dim countby As Integer
        Dim temp1 As Integer
        Dim symbolnumber As Integer
        Dim xs As Integer
        Dim xe As Integer
        Dim rowNumber As Integer
        Dim tempstring1 As String
        Dim triedtosortintervals As Integer
        Dim savescrollposition As Integer


        ' Only slot 1 is needed before the tasks are counted; the real size is set after the
        ' counting pass.
        ReDim Preserve fullpath(1)
        ReDim Preserve fullpathonly(1)
        ReDim Preserve fullpathindex(1)
        ReDim Preserve plannedfinishsymbolindex(1)


        FNname = "PutOutTasks"
        Logthis("1", "PutOutTasks", ObjMilestones)


        ' Symbol setup is skipped entirely for the basicgantt4 template. For other templates, all
        ' 32 toolbox symbols get the same date and text placement. Symbol 32 then gets its own
        ' type, and the even symbols 2 to 20 get text position 7.
        If ptemplatename <> "basicgantt4" Then

            For i = 1 To 32
                ObjMilestones.settoolboxsymbolproperty(i, "Dateposition", 13)
                ObjMilestones.settoolboxsymbolproperty(i, "dateback", "opaque")
                ObjMilestones.settoolboxsymbolproperty(i, "textposition", 4)
            Next i
            ObjMilestones.settoolboxsymbolproperty(32, "type", 27)   'star layout symbolchooser'
            ObjMilestones.settoolboxsymbolproperty(2, "textposition", 7)     'left - left'
            ObjMilestones.settoolboxsymbolproperty(4, "textposition", 7)     'left - left'
            ObjMilestones.settoolboxsymbolproperty(6, "textposition", 7)     'left - left'
            ObjMilestones.settoolboxsymbolproperty(8, "textposition", 7)     'left - left'
            ObjMilestones.settoolboxsymbolproperty(10, "textposition", 7)     'left - left'
            ObjMilestones.settoolboxsymbolproperty(12, "textposition", 7)     'left - left'
            ObjMilestones.settoolboxsymbolproperty(14, "textposition", 7)     'left - left'
            ObjMilestones.settoolboxsymbolproperty(16, "textposition", 7)     'left - left'
            ObjMilestones.settoolboxsymbolproperty(18, "textposition", 7)     'left - left'
            ObjMilestones.settoolboxsymbolproperty(20, "textposition", 7)     'left - left'

        End If


        errortext = "start"
        currentpage = 1
        fileindex = 1

        ' Column width counters restart at zero on every call, so counts from an earlier chart do
        ' not carry into this one.
        columncharsleft1 = 0
        columncharsleft2 = 0
        columncharsleft3 = 0
        columncharsleft4 = 0
        columncharsleft5 = 0
        columncharsright1 = 0
        columncharsright2 = 0
        columncharsright3 = 0
        columncharsright4 = 0
        columncharsright5 = 0

        ObjMilestones.setmiscproperty("Use4DigitYears", "1")
        ObjMilestones.refresh()
        earliestday = ProjectFinishDate
        latestday = ProjectStartDate


        ObjMilestones.settoolboxsymbolproperty(1, "usage", "normal") 'normal usage symbolchooser'
        ObjMilestones.settoolboxsymbolproperty(2, "usage", "normal") 'normal usage symbolchooser'
        ObjMilestones.settoolboxsymbolproperty(3, "usage", "normal") 'normal usage symbolchooser'
        ObjMilestones.settoolboxsymbolproperty(4, "usage", "normal") 'normal usage symbolchooser'

        If isDateSensitive = 1 Then
            ObjMilestones.setsymbolfilltostatus("on")
            ObjMilestones.setconnectorfilltostatus("on")
        End If
        xe = 0
        savescrollposition = SmartStringToInt(ObjMilestones.getsummarybardisplay(), 0)    'Save outline level'

        ' Registry value with a default of 10. Values outside 1 to 299 are ignored, and the value
        ' is not applied at all when WhichMain is customtemplate.
        LinesPerPage = Getregistrysettinginteger("LinesPerPage", 10)
        If LinesPerPage > 0 And LinesPerPage < 300 Then
            'lines per page'
            If WhichMain <> "customtemplate" Then
                ObjMilestones.setlinesperpage(LinesPerPage)
            End If

        End If


        newPage = 1
        currentpage = 1
        fullpathindex(1) = 1
        fullpath(1) = ObjProject.FullName
        fullpathonly(1) = ObjProject.FullName


        'this needed to reset escape flag for vb version 1.1a which has bug'
        ObjMilestones.ResetEscapeKey()

        currenttask = 0


        ' An exception in any of these calls is ignored and the run goes on.
        Try

            ' Mode 2 when project summary bars are not wanted, otherwise mode 0.
            If iAddProjectSummaryBars = 0 Then
                ObjMilestones.SetSummaryBarDisplay(2) 'Don't add generic summary bar
            Else
                ObjMilestones.SetSummaryBarDisplay(0)
            End If

            ObjMilestones.SetHideBaselineSummaryBar("off") 'Hide baseline'
            totaltasks = 0

        Catch ex As Exception

        End Try

        Dim objtask As Microsoft.Office.Interop.MSProject.Task
        Dim tasks As Microsoft.Office.Interop.MSProject.Tasks

        tasks = MPCWizMain.tasks

        currenttask = 0

        ' Counting pass: only tasks that get past every filter are counted, and that count sizes
        ' the per-task arrays below.
        Try

            If tasks Is Nothing Then
                ObjMilestones.DisplayMessageBox("No tasks in current selection.  Current Flag: " & SelectionFlag)
                CleanupAndEnd(ObjProject, ObjMilestones)
            End If

            For Each objtask In tasks


                If objtask Is Nothing Then
                    Continue For
                End If


                If ptemplatename = "criticaltasks" Then
                    If objtask.Critical = False Then
                        Continue For
                    End If
                End If


                ' The selection filter applies only when SelectionFlag is longer than three
                ' characters.
                If Len(SelectionFlag) > 3 And Not MPCMilespcaux.TaskSelectFlag(objtask) Then
                    Continue For

                End If

                If objtask.Active = False Then
                    Continue For
                End If


                If objtask.OutlineLevel > useroutlinelevel Then
                    Continue For
                End If

                currenttask = currenttask + 1

                ' Escape ends the whole routine at once, before any memory is allocated.
                If Checkforescapekey(ObjProject, ObjMilestones) = True Then Exit Sub

                Refreshstatusform("Scanning Tasks " & currenttask, ObjMilestones)


                ' The counted tasks are capped at 20000.
                If currenttask > 20000 Then

                    ObjMilestones.DisplayMessageBox("Microsoft Project File Exceeds 20000 Tasks")
                    CleanupAndEnd(ObjProject, ObjMilestones)
                End If

            Next 'objTask')
        Catch ex As Exception
            ' An exception in the counting pass jumps past allocation, so the arrays keep their
            ' two-slot size and temp1 is not set for the progress text.
            Logerrormessage("E1", "PutOutTasks")
            GoTo SkipAllocation
        End Try

        If currenttask < 1 Then
            ObjMilestones.DisplayMessageBox("No tasks in current selection.  Current Flag: " & SelectionFlag)
            CleanupAndEnd(ObjProject, ObjMilestones)
        End If

        ' Each array gets the count plus one, so rows 1 to currenttask can be addressed.
        MPCMilespcaux.AllocTaskMemory(currenttask, ObjMilestones)
        ReDim Preserve fullpath(currenttask + 1)
        ReDim Preserve fullpathonly(currenttask + 1)
        ReDim Preserve fullpathindex(currenttask + 1)
        ReDim Preserve UniqueID(currenttask + 1)
        ReDim Preserve plannedfinishsymbolindex(currenttask + 1)
        ' Total kept for the "Task: n of: total" progress text shown during the writing pass.
        temp1 = currenttask
SkipAllocation:
        ' Writing pass: currenttask is counted again from zero. The same filters run again, so the
        ' recount matches the size set above.
        currenttask = 0

        Refreshstatusform("Allocating memory" & xe, ObjMilestones)
        Currentsubprojectname = ObjProject.FullName
        For Each objtask In tasks

            If objtask Is Nothing Then GoTo NextTask

            Try
                If Checkforescapekey(ObjProject, ObjMilestones) = True Then Exit Sub

                If ptemplatename = "criticaltasks" Then

                    If objtask.Critical = False Then
                        GoTo NextTask
                    End If
                End If

                If objtask Is Nothing Then
                    GoTo BlankRow
                End If

                If objtask.OutlineLevel > useroutlinelevel Then
                    GoTo NextTask
                End If

                If Len(SelectionFlag) > 3 And Not MPCMilespcaux.TaskSelectFlag(objtask) Then
                    GoTo NextTask
                End If

                If objtask.Active = False Then
                    GoTo NextTask
                End If

                ' totaltasks is the row handed to the output routines; currenttask is the row used
                ' for blank rows and progress.
                totaltasks = totaltasks + 1
                currenttask = currenttask + 1

                If objtask Is Nothing Then
                    GoTo BlankRow
                End If
                If Not (objtask.Parent Is Nothing) Then


                    ' When the project has subprojects, the name is just the task's Project value
                    ' plus .mpp. Otherwise the parent's folder is remembered, and the next block
                    ' puts it in front of the name.
                    If Not ObjProject.Subprojects.Count <= 0 Then
                        Currentsubprojectname = objtask.Project & ".mpp"
                        GoTo CheckSelection
                    Else
                        ParentPath = objtask.Parent.Path
                    End If

                End If

            Catch ex As Exception
                ' If anything above throws, the name is taken from the task's Subproject field
                ' instead.
                Logerrormessage("E2", "PutOutTasks")
                GoTo SubprojectFromTask
            End Try

            Try


                ' Reached when the project has no subprojects or the task has no parent. In the
                ' second case ParentPath still holds a folder from an earlier task.
                Currentsubprojectname = ParentPath & "\" & objtask.Project & ".mpp"
                GoTo CheckSelection

            Catch ex As Exception
                Logerrormessage("E3", "PutOutTasks")
            End Try

SubprojectFromTask:
            ' Fallback naming. A task with no parent and an empty Subproject keeps the previous
            ' name, and assigning i has no effect on it.
            If objtask Is Nothing Then
                GoTo BlankRow
            End If

            If objtask.Parent Is Nothing And objtask.Subproject = "" Then
                i = 1
            Else

                If objtask.Subproject > "" Then
                    Currentsubprojectname = objtask.Subproject
                Else

                    Currentsubprojectname = ObjProject.FullName

                End If


            End If


CheckSelection:
            ' These filters already ran above, so a task rejected here is taken back out of
            ' currenttask only; totaltasks is not reduced.
            If Len(SelectionFlag) > 3 And MPCMilespcaux.TaskSelectFlag(objtask) = False Then
                currenttask = currenttask - 1
                GoTo NextTask
            End If

            If objtask.Active = False Then
                currenttask = currenttask - 1
                GoTo NextTask
            End If

            ' Task output, column values and page assignment all use totaltasks as the row. A
            ' failure in any of them falls through to BlankRow, which marks the row in cell 20 and
            ' places it one outline level below the last one.
            Try
                PutOutSingleTask(objtask, totaltasks, ObjProject, ObjMilestones)

                PutOutColumnValues(objtask, totaltasks, ObjProject, ObjMilestones)
                Setthecurrentpagefortask(totaltasks, ObjMilestones)
                GoTo NextTask

            Catch ex As Exception
            End Try

BlankRow:
            Try
                ObjMilestones.putcell(currenttask, 20, "Blank Row")
                Call SetFixOutlineLevel((currenttask), lastoutlinelevel + 1, ObjProject, ObjMilestones)
            Catch ex As Exception
            End Try

NextTask:
            ' currentrow follows currenttask after every task, including tasks that were skipped.
            currentrow = currenttask
            Refreshstatusform("Task: " & currenttask & " of: " & temp1, ObjMilestones)

        Next 'objTask')

        ' Successors are added only after every task row exists.
        If ganttshowdependencies = 1 Then  'add successors'
            DoSuccessors(ObjMilestones)
        End If


        Refreshmilestones(ObjProject, ObjMilestones)


        '''''''''''''''remove any extra lines on the bottom of the chart''''''''''''
        symbolnumber = SmartStringToInt(ObjMilestones.getnumberoflines(), 10)

        Try
            ' Works upward from the bottom. It stops at the first line with symbols or with text
            ' other than spaces in any of its first 20 cells (a page break leaves "  " in the row
            ' after it); Exit Try ends the whole loop there.
            For i = symbolnumber To 1 Step -1
                ' temp1 is reused here as the number of symbols on line i.
                temp1 = ObjMilestones.getnumberofsymbolsinline(i)

                If temp1 >= 1 Then
                    Exit For 'symbol is nonmpty'
                Else
                    For xs = 1 To 20

                        tempstring1 = ObjMilestones.getcelltext(i, xs)
                        If Len(Trim(tempstring1)) > 0 Then Exit Try 'I found a non blank row
                    Next xs

                    ' Deleting from the bottom up keeps the indexes of the lines still to be
                    ' checked unchanged.
                    ObjMilestones.deletetaskline(i)

                End If

            Next i

        Catch ex As Exception
            Logerrormessage("E5", "PutOutTasks")
        End Try

        Try
            rowNumber = 0
            countby = SmarterC1INT(symbolnumber / 200)
            If countby < 1 Then
                countby = 1
            End If

            Refreshstatusform("Sorting", ObjMilestones)
            bNeedToSortSymbols = False
            ' Each line from 1 to symbolnumber is sorted separately; symbolnumber is the line
            ' count read before the bottom lines were deleted.
            For triedtosortintervals = 1 To symbolnumber

                ObjMilestones.sortsymbols(triedtosortintervals)
                If triedtosortintervals > rowNumber Then


                    Refreshstatusform("Sorting: " & triedtosortintervals, ObjMilestones)
                    rowNumber = rowNumber + countby
                End If
            Next triedtosortintervals

            Refreshstatusform("Finished Sorting", ObjMilestones)

        Catch ex As Exception
            Logerrormessage("E6", "PutOutTasks")
        End Try


        Try
            ' The project's current date is formatted short and passed on to the chart through
            ' SetTheCurrentDate.
            ProjectCurrentDate = ObjProject.CurrentDate
            SetTheCurrentDate(FormatTheDateStringShort(ObjMilestones, ProjectCurrentDate), ObjMilestones)

        Catch ex As Exception
            Logerrormessage("E7", "PutOutTasks")
        End Try




        ' errortext changes from "start" to "Finish" only when the routine runs to the end; an
        ' escape exit leaves it at "start".
        errortext = "Finish"

    End Sub

End Module
