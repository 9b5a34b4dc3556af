' Fills the late-bound chart object ObjMilestones with rows taken from a Microsoft Project
' project, keeping either slipping tasks or tasks with no progress. Both entry routines do the
' same things in order. They reset shared module state (path arrays, page and column counters) and
' set chart display options. They then walk the tasks, filtering by outline level, selection and
' Active, and grow the shared per-row arrays. Each kept task goes to PutOutSingleTask and
' PutOutColumnValues, and the row counter and status display are updated after every iteration.
' The escape key leaves a routine at once, while bcanceltasks jumps to its Finish label.
Partial Module MPCTasks

    ''' <summary>
    ''' Keeps tasks whose StartVariance is positive, which in Project means they start later than
    ''' their baseline start. currenttask counts only the rows actually written and is copied into
    ''' currentrow after each task.
    ''' </summary>
    Public Sub PutOutSlippingTasks(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        ' Shrinks the shared per-row arrays back to upper bound 1 while keeping index 1, which is
        ' set to the project's full name before the loop grows them again.
        ReDim Preserve fullpath(1)
        ReDim Preserve fullpathonly(1)
        ReDim Preserve fullpathindex(1)
        ReDim Preserve plannedfinishsymbolindex(1)

        Dim projno As Integer
        Dim bFoundSubprojectForTask As Boolean
        Dim summaryFlag As Integer
        Dim ts As Integer
        Dim StatusString As String
        Dim ObjTask As Microsoft.Office.Interop.MSProject.Task
        FNname = "PutOutSlippingTasks"

        Logthis("1", "PutOutSlippingTasks", ObjMilestones)
        ' Every member called through this With block is late-bound on ObjMilestones, so a wrong
        ' member name fails only at run time.
        With ObjMilestones
            Try
                FNname = "PutOutSlippingTasks"
                errortext = "start"
                currentpage = 1
                fileindex = 1
                iAddProjectSummaryBars = 1
                ' Resetting these counters to zero keeps values from an earlier run out of this
                ' one.
                columncharsleft1 = 0 : columncharsleft2 = 0 : columncharsleft3 = 0 : columncharsleft4 = 0 : columncharsleft5 = 0
                columncharsright1 = 0 : columncharsright2 = 0 : columncharsright3 = 0 : columncharsright4 = 0 : columncharsright5 = 0

            Catch ex As Exception
                Logerrormessage("E1", "PutOutSlippingTasks")
            End Try
            Try
                summaryFlag = 0
                If isDateSensitive = 1 Then
                    .setsymbolfilltostatus("on")
                    .setconnectorfilltostatus("on")
                End If

                ' Only a result of 0 sets bSummary; any other value leaves it as it was.
                summaryFlag = SmartStringToInt(.getsummarybardisplay, 0)
                If summaryFlag = 0 Then bSummary = True


            Catch ex As Exception
                Logerrormessage("E2", "PutOutSlippingTasks")
            End Try

            Try
                ' The chart gets LinesPerPage only when it is from 1 through 299 and the layout
                ' type is not "custom"; otherwise the chart keeps its own setting.
                If LinesPerPage > 0 And LinesPerPage < 300 Then
                    If majortypestring <> "custom" Then
                        .setlinesperpage(LinesPerPage)
                    End If
                End If

            Catch ex As Exception
                Logerrormessage("E3", "PutOutSlippingTasks")
            End Try


            newPage = 1

            currentpage = 1
            fullpathindex(1) = 1
            fullpath(1) = ObjProject.FullName
            fullpathonly(1) = ObjProject.FullName

            .ResetEscapeKey()

            currenttask = 0


            ' Summary bar display is forced to 2 only after it was read above, so bSummary
            ' reflects the chart's setting from before this run.
            .SetSummaryBarDisplay(2)
            .SetHideBaselineSummaryBar("off")

            totaltasks = 0
            ' ts takes currenttask's value just after it was zeroed, and ts is what the status
            ' line shows after "of:".
            ts = currenttask 'currenttask is the number the run has reached "so far"...now it's used for display purposes
            currenttask = 0
            Currentsubprojectname = ObjProject.FullName


            For Each ObjTask In ObjProject.Tasks

                Try

                    ' Escape leaves the sub at once, skipping Refreshmilestones and the final
                    ' errortext update.
                    If Checkforescapekey(ObjProject, ObjMilestones) = True Then Exit Sub
                    If Not ObjTask Is Nothing Then
                        ' A task that starts on or before its baseline, sits deeper than
                        ' useroutlinelevel, falls outside an active selection (SelectionFlag
                        ' longer than 3 characters) or is inactive goes to nexttask without taking
                        ' a row.
                        If ObjTask.StartVariance <= 0 Then GoTo nexttask
                        If ObjTask.OutlineLevel > useroutlinelevel Then GoTo nexttask
                        If bcanceltasks = True Then GoTo Finish
                        If Len(SelectionFlag) > 3 And Not TaskSelectFlag(ObjTask) Then GoTo nexttask
                        If ObjTask.Active = False Then GoTo nexttask

                        totaltasks = totaltasks + 1
                        currenttask = currenttask + 1

                        If ObjTask Is Nothing Then GoTo addtobar

                        ' The arrays grow to one past the new row, so index currenttask stays
                        ' valid; Preserve keeps the rows already written.
                        ReDim Preserve fullpath(currenttask + 1)
                        ReDim Preserve fullpathonly(currenttask + 1)
                        ReDim Preserve fullpathindex(currenttask + 1)
                        ReDim Preserve UniqueID(currenttask + 1)
                        ReDim Preserve plannedfinishsymbolindex(currenttask + 1)

                        If Not ObjTask.Parent Is Nothing Then
                            'Test whether it belongs to a subproject
                            If ObjProject.Subprojects.Count > 0 Then
                                Currentsubprojectname = ObjTask.Project & ".mpp"
                                GoTo addtotask1
                            End If
                            ' ParentPath is shared module state, so a task whose Parent is Nothing
                            ' reuses the path stored for an earlier task.
                            ParentPath = ObjTask.Parent.Path
                        End If

                    Else
                        ' A Nothing task becomes a blank placeholder row at addtobar.
                        GoTo addtobar
                    End If

                Catch ex As Exception
                    ' An error in the filtering step is only logged, and the task still goes on to
                    ' the naming and output steps.
                    Logerrormessage("E4", "PutOutSlippingTasks")
                End Try

                Try
                    Currentsubprojectname = ParentPath & "\" & ObjTask.Project & ".mpp"
                Catch ex As Exception

                    ' If building the path throws, the name comes from Subproject if set, else
                    ' from the master's full name. A task with neither a Parent nor a Subproject
                    ' only sets projno and keeps the earlier name.
                    If ObjTask Is Nothing Then GoTo addtobar
                    If ObjTask.Parent Is Nothing And ObjTask.Subproject = "" Then
                        projno = 1
                    Else
                        If ObjTask.Subproject > "" Then
                            Currentsubprojectname = ObjTask.Subproject
                        Else
                            Currentsubprojectname = ObjProject.FullName
                        End If

                    End If
                End Try
addtotask1:
                Try
                    ' These repeat the selection and Active checks for the subproject route. A
                    ' failing task gives its row back by decrementing currenttask, while
                    ' totaltasks keeps it counted.
                    If Len(SelectionFlag) > 3 And Not TaskSelectFlag(ObjTask) Then
                        currenttask = currenttask - 1
                        GoTo nexttask
                    End If
                    If ObjTask.Active = False Then
                        currenttask = currenttask - 1
                        GoTo nexttask
                    End If
                    ReDim Preserve fullpath(currenttask + 1)
                    ReDim Preserve fullpathonly(currenttask + 1)
                    ReDim Preserve plannedfinishsymbolindex(currenttask + 1)

                    ' The output calls receive totaltasks as the task number, not currenttask.
                    PutOutSingleTask(ObjTask, totaltasks, ObjProject, ObjMilestones)
                    PutOutColumnValues(ObjTask, totaltasks, ObjProject, ObjMilestones)

                Catch ex As Exception
                    Logerrormessage("E5", "PutOutSlippingTasks")
                End Try
                GoTo nexttask

addtobar:
                ' Column 20 of the blank row is labelled, and its outline level is set one deeper
                ' than lastoutlinelevel.
                .putcell(currenttask, 20, "Blank Row")
                SetFixOutlineLevel((currenttask), lastoutlinelevel + 1, ObjProject, ObjMilestones)


nexttask:
                ' Every task that reaches here, written or skipped, updates currentrow and the
                ' status line and adds one to NTotalTasksImported.
                currentrow = currenttask

                StatusString = "Task: " & currenttask & " of: " & ts

                Refreshstatusform(StatusString, ObjMilestones)

                Setthecurrentpagefortask(currenttask, ObjMilestones)

                NTotalTasksImported = NTotalTasksImported + 1

            Next ObjTask


            ' For example, 40 tasks with none slipping leave currenttask, and so currentrow, at 0,
            ' and the message shows. A cancel jumps past this to Finish.
            If currentrow = 0 Then

                .displaymessagebox("No slipping tasks in this project!")


            End If

            Refreshmilestones(ObjProject, ObjMilestones)

Finish:

        End With
        errortext = "Finish"
    End Sub


    ''' <summary>
    ''' Asks the chart which page holds row taskno and switches only if that differs from the page
    ''' shown. currentpage is left holding the page seen before any switch: with row 55 on page 2
    ''' and page 1 shown, the chart moves to page 2 but currentpage stays 1.
    ''' </summary>
    Public Sub Setthecurrentpagefortask(ByVal taskno As Integer, ByVal ObjMilestones As Object)
        'taskno is the row no so if it is less than the highest in the page is where it starts...

        Dim pageno As Integer
        With ObjMilestones
            Try
                pageno = CInt(.getpageoftaskline(taskno))
                currentpage = CInt(.getcurrentpage)
                If Not pageno = currentpage Then
                    .setcurrentpage(pageno)
                End If
            Catch ex As Exception
                Logerrormessage("E1", "setthecurrentpagefortask")
            End Try
        End With

    End Sub
    ''' <summary>
    ''' Follows the same flow as PutOutSlippingTasks but keeps tasks with PercentComplete 0. It
    ''' walks the module-level tasks collection rather than ObjProject.Tasks, does not move the
    ''' visible page per row, and shows no message when nothing qualifies.
    ''' </summary>
    Public Sub PutOutUnstartedTasks(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        ''''Created 5/9/06
        ReDim Preserve fullpath(1)
        ReDim Preserve fullpathonly(1)
        ReDim Preserve fullpathindex(1)
        ReDim Preserve plannedfinishsymbolindex(1)
        Dim projno As Integer
        Dim bFoundSubprojectForTask As Boolean
        Dim summaryFlag As Integer
        Dim ts As Integer
        Dim StatusString As String
        Dim ObjTask As Microsoft.Office.Interop.MSProject.Task
        FNname = "PutOutUnstartedTasks"

        Logthis("1", "PutOutUnstartedTasks", ObjMilestones)
        With ObjMilestones
            FNname = "PutOutUnstartedTasks"
            errortext = "start"
            currentpage = 1
            fileindex = 1
            iAddProjectSummaryBars = 1

            columncharsleft1 = 0 : columncharsleft2 = 0 : columncharsleft3 = 0 : columncharsleft4 = 0 : columncharsleft5 = 0
            columncharsright1 = 0 : columncharsright2 = 0 : columncharsright3 = 0 : columncharsright4 = 0 : columncharsright5 = 0
            If isDateSensitive = 1 Then
                .setsymbolfilltostatus("on")
                .setconnectorfilltostatus("on")

            End If
            Try
                ' Unlike the slipping routine, one Try covers the whole setup, so a failure here
                ' skips the remaining setup lines, including the path seeding and the escape key
                ' reset.
                summaryFlag = SmartStringToInt(.getsummarybardisplay, 0)


                If summaryFlag = 0 Then bSummary = True

                If LinesPerPage > 0 And LinesPerPage < 300 Then
                    If majortypestring <> "custom" Then
                        .setlinesperpage(LinesPerPage)
                    End If
                End If
                newPage = 1
                currentpage = 1
                fullpathindex(1) = 1
                fullpath(1) = ObjProject.FullName
                fullpathonly(1) = ObjProject.FullName
                ObjMilestones.ResetEscapeKey()
            Catch ex As Exception

                Logerrormessage("E1", "PutOutUnstartedTasks")

            End Try
            currenttask = 0
            ObjMilestones.SetSummaryBarDisplay(2)
            ObjMilestones.SetHideBaselineSummaryBar("off")

            totaltasks = 0
            ts = currenttask 'currenttask is the number the run has reached "so far"...now it's used for display purposes
            currenttask = 0
            Currentsubprojectname = ObjProject.FullName


            ' Apart from the naming step, the loop body has no Try, so an exception from a task
            ' property or output call propagates out of this sub.
            For Each ObjTask In tasks
                If ObjTask Is Nothing Then GoTo nexttask
                If Checkforescapekey(ObjProject, ObjMilestones) = True Then Exit Sub
                If Not ObjTask Is Nothing Then
                    ' Any progress above zero percent excludes the task.
                    If ObjTask.PercentComplete > 0 Then GoTo nexttask
                    If ObjTask.OutlineLevel > useroutlinelevel Then GoTo nexttask
                    If bcanceltasks = True Then GoTo Finish
                    If Len(SelectionFlag) > 3 And Not TaskSelectFlag(ObjTask) Then GoTo nexttask
                    If ObjTask.Active = False Then GoTo nexttask

                    totaltasks = totaltasks + 1
                    currenttask = currenttask + 1

                    If ObjTask Is Nothing Then GoTo addtobar


                    ReDim Preserve fullpath(currenttask + 1)
                    ReDim Preserve fullpathonly(currenttask + 1)
                    ReDim Preserve fullpathindex(currenttask + 1)
                    ReDim Preserve UniqueID(currenttask + 1)
                    ReDim Preserve plannedfinishsymbolindex(currenttask + 1)

                    If Not ObjTask.Parent Is Nothing Then
                        'Test whether it belongs to a subproject
                        If ObjProject.Subprojects.Count > 0 Then
                            Currentsubprojectname = ObjTask.Project & ".mpp"
                            GoTo addtotask1
                        End If
                        ParentPath = ObjTask.Parent.Path
                    End If

                    Try
                        ' Because the GoTo sits inside the Try, the lines from here to addtotask1
                        ' run only when building the name throws.
                        Currentsubprojectname = ParentPath & "\" & ObjTask.Project & ".mpp"
                        GoTo addtotask1
                    Catch ex As Exception
                        Logerrormessage("E2", "PutOutUnstartedTasks")
                    End Try
                    If ObjTask Is Nothing Then GoTo addtobar
                    If ObjTask.Parent Is Nothing And ObjTask.Subproject = "" Then
                        projno = 1
                    Else
                        If ObjTask.Subproject > "" Then
                            Currentsubprojectname = ObjTask.Subproject
                        Else
                            Currentsubprojectname = ObjProject.FullName
                        End If

                    End If
addtotask1:
                    ' A task failing the repeated selection or Active check hands its row back, so
                    ' the next written task reuses that row number.
                    If Len(SelectionFlag) > 3 And Not TaskSelectFlag(ObjTask) Then
                        currenttask = currenttask - 1

                        GoTo nexttask
                    End If
                    If ObjTask.Active = False Then
                        currenttask = currenttask - 1
                        GoTo nexttask
                    End If
                    ReDim Preserve fullpath(currenttask + 1)
                    ReDim Preserve fullpathonly(currenttask + 1)
                    ReDim Preserve plannedfinishsymbolindex(currenttask + 1)

                    PutOutSingleTask(ObjTask, totaltasks, ObjProject, ObjMilestones)
                    PutOutColumnValues(ObjTask, totaltasks, ObjProject, ObjMilestones)
                    GoTo nexttask
                End If

addtobar:
                ObjMilestones.putcell(currenttask, 20, "Blank Row")
                SetFixOutlineLevel((currenttask), lastoutlinelevel + 1, ObjProject, ObjMilestones)

nexttask:
                currentrow = currenttask

                StatusString = "Task: " & currenttask & " of: " & ts

                Refreshstatusform(StatusString, ObjMilestones)

                ' This counts every iteration that reaches nexttask, including Nothing and skipped
                ' tasks.
                NTotalTasksImported = NTotalTasksImported + 1

            Next ObjTask

            Refreshmilestones(ObjProject, ObjMilestones)
Finish:

            ' Links are hidden after both a normal end and a cancel, but not when escape has
            ' already left the sub.
            .SetShowLinks("off")
            errortext = "Finish"
        End With

    End Sub

End Module
