' Builds a resource-grouped report in the ObjMilestones chart from an MS Project project. Each
' resource gets a header row at outline level 1 with its name, cost and work, followed by one row
' per assignment with WBS, resource, cost, work and a start-to-finish timebar. Under the
' "unstartedtasksbyresource" template, assignments whose task already has an actual start are left
' out. Projects with more than one subproject are handed to TasksForEachResource2 instead.
' Module-level state such as ptemplatename, bcanceltasks and totaltasks is shared with the helper
' routines.
Imports Microsoft.Office.Interop

Partial Module MPCResourceGraphs

    Public Sub UnstartedTasksbyResource(ObjProject As MSProject.Project, ObjMilestones As Object)

        Dim resCntr As Integer
        Dim currentrow As Integer
        Dim resource As Microsoft.Office.Interop.MSProject.Resource
        Dim assignments As Microsoft.Office.Interop.MSProject.Assignments
        Dim assignment As Microsoft.Office.Interop.MSProject.Assignment
        ' totaltasks ends up as the row of the last resource header that had assignments, and
        ' SetDateHeadingsR receives it after the loop.
        totaltasks = 0

        currentrow = 0
        FNname = "UnstartedTasksbyResource"
        errortext = "start"
        ApplyAGanttView(ObjProject, ObjMilestones)
        ' The module-level tasks collection is read from the active selection right after the
        ' Gantt view is applied, so it depends on that view.
        tasks = ObjProject.Application.ActiveSelection.Tasks
        ' The multi-subproject path still jumps to FinishArea, so the refresh and KeepScheduleOpen
        ' still run for it.
        If ObjProject.Subprojects.Count > 1 Then
            Call TasksForEachResource2(ObjProject, ObjMilestones)
            GoTo FinishArea
        End If

        resourcename = ObjMilestones.getresourcename
        Try
            ' Failures in this setup and in the next block are only logged, as E1 and E2, and the
            ' report continues.
            ObjProject.Application.OutlineShowAllTasks()
            ApplyAResourceView(ObjProject, ObjMilestones)
        Catch ex As Exception
            Logerrormessage("E1", "UnstartedTasksbyResource")
        End Try

        Try

            SetResourceValuesetAlignment(ObjMilestones)

            ObjMilestones.use20columns

            resCntr = 0

            ' The flag is cleared before the first assignment row is written, and nothing in this
            ' routine sets it back.
            bGettingAssignmentData = True
        Catch ex As Exception
            Logerrormessage("E2", "UnstartedTasksbyResource")
        End Try


        For Each resource In ObjProject.Resources

            Try
                If resource Is Nothing Then
                Else
                    ' Escape leaves the routine at once and skips the FinishArea steps, while
                    ' bcanceltasks jumps to FinishArea.
                    If Checkforescapekey(ObjProject, ObjMilestones) Then
                        Exit Sub
                    End If
                    If bcanceltasks Then
                        GoTo FinishArea
                    End If
                    resCntr = resCntr + 1
                    assignments = resource.Assignments
                    ' A resource with no assignments takes two rows: the header and a placeholder
                    ' line at level 2.
                    If assignments.Count <= 0 Then

                        'write the resource name 

                        currentrow = currentrow + 1

                        ObjMilestones.putcell(currentrow, 1, " " & resource.Name)

                        'write the resource cost

                        ObjMilestones.putcell(currentrow, 11, resource.cost)

                        'write the resource work

                        tempdoublevar = Smartobjecttostringtodouble2(resource.Work)

                        ObjMilestones.putcell(currentrow, 12, GetWorkString(tempdoublevar, 1, ObjProject, ObjMilestones))

                        'Indent the task and assignment

                        ObjMilestones.setoutlinelevel(currentrow, 1)
                        currentrow = currentrow + 1
                        If ptemplatename = "unstartedtasksbyresource" Then
                            ObjMilestones.putcell(currentrow, 1, " No Unstarted Assignments")

                        Else
                            ObjMilestones.putcell(currentrow, 1, " No Assignments")

                        End If

                        ObjMilestones.setoutlinelevel(currentrow, 2)

                    Else
                        'write the resource name 

                        currentrow = currentrow + 1

                        ObjMilestones.putcell(currentrow, 1, " " & resource.Name)

                        'write the resource cost

                        ObjMilestones.putcell(currentrow, 11, resource.cost)

                        'write the resource work

                        tempdoublevar = Smartobjecttostringtodouble2(resource.Work)

                        ObjMilestones.putcell(currentrow, 12, GetWorkString(tempdoublevar, 1, ObjProject, ObjMilestones))

                        'Indent the task and assignment

                        ObjMilestones.setoutlinelevel(currentrow, 1)
                        ObjMilestones.settasklinegrid(currentrow, 0, 8, 0)
                        ObjMilestones.settasklinegrid(currentrow, 1, 8, 0)
                        ObjMilestones.settasklinegrid(currentrow, 2, 8, 0)

                        ' For an overallocated resource, column 11 is overwritten with 1,
                        ' replacing the cost written above.
                        If resource.Overallocated = True Then
                            ObjMilestones.putcell(currentrow, 11, 1)
                        End If
                        totaltasks = currentrow
                        For Each assignment In assignments
                            taskuniqueid = assignment.TaskUniqueID
                            taskid = assignment.TaskID
                            taskname = assignment.TaskName
                            taskstart = assignment.Start
                            taskfinish = assignment.Finish

                            ' The row advances before the filter. A skipped assignment steps it
                            ' back, so the next one reuses the row. For example, with the header
                            ' on row 5, a started assignment moves to 6 and back to 5, and the
                            ' next kept one lands on 6.
                            currentrow = currentrow + 1
                            ' The task is looked up in ObjProject.Tasks by the assignment's
                            ' TaskID, not its unique ID.
                            TS = ObjProject.Tasks.Item(assignment.TaskID)
                            If ptemplatename = "unstartedtasksbyresource" Then
                                ' A task is treated as unstarted only when its actual start
                                ' converts to the string "NA", and any other value skips the
                                ' assignment.
                                If CStr(TS.ActualStart) <> "NA" And CStr(TS.ActualStart) IsNot Nothing Then
                                    currentrow = currentrow - 1
                                    GoTo NextAssignment
                                    'skip assignment
                                End If
                            End If
                            bGettingAssignmentData = False
                            currenttask = currentrow

                            PutOutColumnValues(TS, currentrow, ObjProject, ObjMilestones)

                            'Put out the Wbs
                            taskuniqueid = assignment.TaskUniqueID
                            wbsstring = TS.WBS
                            ObjMilestones.putcell(currentrow, 2, wbsstring)
                            ObjMilestones.putcell(currentrow, 7, " " & resource.Name)
                            ObjMilestones.putcell(currentrow, 11, CStr(assignment.Cost))


                            tempdoublevar = Smartobjecttostringtodouble2(assignment.Work)

                            ObjMilestones.putcell(currentrow, 12, GetWorkString(tempdoublevar, 1, ObjProject, ObjMilestones))
                            ' Under the detailed template, assignment rows are not set to level 2.
                            If ptemplatename <> "tasksbyresourcedetailed" Then
                                ObjMilestones.setoutlinelevel(currentrow, 2)
                            End If

                            'draw the timebar
                            ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, CDate(taskstart)), 3, 2, 2)
                            ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, CDate(taskfinish)), 3)

                            ObjMilestones.settasklinegrid(currentrow, 0, 8, 1)
                            ObjMilestones.settasklinegrid(currentrow, 1, 8, 1)
                            ObjMilestones.settasklinegrid(currentrow, 2, 8, 1)

                            Refreshstatusform("row: " & currentrow, ObjMilestones)
                            ' Continue For passes over the NextAssignment label, so the label is
                            ' reached only through the GoTo.
                            Continue For
NextAssignment:
                            Err.Clear()
                        Next
                    End If
                End If

            Catch ex As Exception
                ' An error inside one resource is logged as E3, and the loop moves on to the next
                ' resource. Rows written so far stay in place.
                Logerrormessage("E3", "UnstartedTasksbyResource")
            End Try
        Next


        SetDateHeadingsR(totaltasks, ObjMilestones)
        Refreshmilestones(ObjProject, ObjMilestones)
        ' resCntr counts every resource that is not Nothing, so the message shows only when no
        ' such resource was processed.
        If resCntr < 1 Then
            Call ObjMilestones.DisplayMessageBox("Nothing to show in this Project")
            GoTo FinishArea

        End If

        ' The resource summary collapses the chart to level-1 rows and sets columns 2 to 10 to
        ' zero width.
        If ptemplatename = "resourcesummary" Then
            ObjMilestones.RollUpTaskLines(1)
            ObjMilestones.setcolumnwidth(2, 0)
            ObjMilestones.setcolumnwidth(3, 0)
            ObjMilestones.setcolumnwidth(4, 0)
            For x = 3 To 10 Step 1
                Call ObjMilestones.setcolumnwidth(x, 0)
            Next
        End If

FinishArea:

        ' Every path except the escape-key exit reaches this final refresh.
        Refreshmilestones(ObjProject, ObjMilestones)
        ObjMilestones.KeepScheduleOpen()
        errortext = "finish"

    End Sub

End Module
