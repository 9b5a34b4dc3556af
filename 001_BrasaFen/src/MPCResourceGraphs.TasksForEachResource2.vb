' Fills a milestones chart object with one row per resource in the project, each followed by one
' row per assignment of that resource. The current template name decides which columns receive the
' name, cost, work, task ID and dates. Resources can be filtered first, either to overallocated
' ones only or to the one matching a registry setting. A single row counter runs across all
' resources, so the loop order fixes the row layout. After the loop it sets date headings,
' refreshes the chart, warns when no resource was processed, and for the resource summary template
' rolls rows up and hides columns.
Imports clsmilesprojshared
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.MSProject

Partial Module MPCResourceGraphs
    Public Sub TasksForEachResource2(ByVal ObjProject As MSProject.Project,
                                     ByVal ObjMilestones As Object)




        'THIS IS MODELED ON THE CODE FROM TasksByResource and resourcesummary.
        Dim thisres As Resource
        Dim xassignments As Assignments
        Dim thisassignment As Assignment
        Dim taskid As Integer
        Dim taskuid As Integer
        Dim resourcecount As Integer
        ' textcol starts at 0 and keeps that value for any template not named in the Select Case
        ' below, so resource names then go to column 0.
        Dim textcol As Object = 0

        Dim resnamecol As Object
        Dim uc As Object
        Dim costcol As Integer
        Dim resworkcol As Integer
        Dim startcol As Integer
        Dim finishcol As Integer
        Dim tasknamecol As Integer
        Dim Taskidcol As Object
        Dim taskresnamecol As Object
        Dim taskstartcol As Object
        Dim taskfinishcol As Object
        Dim taskworkcol As Object
        Dim taskcostcol As Object
        Dim settingvalue As String
        Dim defaultvalue As String
        Dim resourceinitials As String
        Dim totalitemcount As Integer

        'this changed slightly. templatename contents are no longer exactly the same as procedure name

        settingvalue = "singleresource"
        defaultvalue = "none"
        ' Read from the registry under "singleresource" with "none" as default; when the template
        ' is singleresource, only a resource whose FixedUpText name equals this value is listed.
        resourceinitials = Getregistrysetting(settingvalue, defaultvalue)


        With ObjMilestones
            ' Zero means "no column": each later Putcell for these columns is skipped while its
            ' column is still 0.
            startcol = 0
            resworkcol = 0
            costcol = 0
            taskworkcol = 0
            taskstartcol = 0
            taskfinishcol = 0
            Taskidcol = 0

            ' Column layout per template, e.g. for tasksbyresourcedetailed an assignment row gets
            ' finish in 2, start in 3, work in 4, task name in 5, task ID in 6, resource name in
            ' 7, cost in 11 and work again in 12.
            Select Case ptemplatename
                Case "tasksbyresourcedetailed"
                    startcol = 7
                    costcol = 11
                    resworkcol = 12

                    Taskidcol = 6
                    textcol = 5
                    taskworkcol = 4
                    taskstartcol = 3
                    taskfinishcol = 2


                Case "tasksbyresource"
                    textcol = 1
                    costcol = 11
                    resworkcol = 12
                    startcol = 1

                Case "unstartedtasksbyresource"
                    startcol = 1
                    textcol = 1
            End Select

            totaltasks = 0
            ' Both counters start at 0 and are incremented before each write, so the first row
            ' written is row 1.
            totalitemcount = 0   'this will be to see if there are any tasks to report

            FNname = "tasksforeachresource2"
            errortext = "start"
            ' These module-level values are set here so that code called later in this run can
            ' read them.
            tasks = ObjProject.Application.ActiveSelection.Tasks
            resourcename = ObjMilestones.getresourcename

            Try
                ' A failure applying the resource view is logged, and the report is still built.
                ApplyAResourceView(ObjProject, ObjMilestones)
            Catch ex As Exception
                Logerrormessage("1", "TasksForEachResource2")
            End Try

            ' Errors in this setup block are swallowed, and the resource loop below still runs.
            Try
                SetResourceValuesetAlignment(ObjMilestones)
                ObjMilestones.use20columns()
                resourcecount = 0
                bGettingAssignmentData = True

            Catch ex As Exception

            End Try

            Try
                For Each thisres In ObjProject.Resources
                    If thisres Is Nothing Then Continue For
                    ' Template filters: overallocated keeps only overallocated resources, and
                    ' singleresource keeps only the name matched to the registry value.
                    If ptemplatename = "overallocated" And CBool(thisres.Overallocated) = False Then
                        Continue For
                    End If
                    If ptemplatename = "singleresource" And FixedUpText((thisres.Name)) <> resourceinitials Then
                        Continue For
                    End If


                    ' Pressing Escape leaves the sub at once, skipping the date headings, refresh
                    ' and KeepScheduleOpen calls after the loop.
                    If Checkforescapekey(ObjProject, ObjMilestones) Then Return
                    resourcecount = resourcecount + 1
                    xassignments = thisres.Assignments
                    ' A resource with no assignments gets a single level-1 row with name, cost and
                    ' work and no assignment rows.
                    If xassignments.Count <= 0 Then

                        totalitemcount = totalitemcount + 1
                        ObjMilestones.Putcell(totalitemcount, textcol, " " & thisres.Name)
                        If costcol > 0 Then ObjMilestones.Putcell(totalitemcount, costcol, thisres.Cost)
                        tempdoublevar = Smartobjecttostringtodouble2(thisres.Work)
                        If resworkcol > 0 Then ObjMilestones.Putcell(totalitemcount, resworkcol, GetWorkString(tempdoublevar, 1, ObjProject, ObjMilestones))
                        ObjMilestones.setoutlinelevel(totalitemcount, 1)
                    Else
                        totalitemcount = totalitemcount + 1
                        ObjMilestones.Putcell(totalitemcount, textcol, " " & thisres.Name)
                        ObjMilestones.setoutlinelevel(totalitemcount, 1)
                        If ptemplatename = "unstartedtasksbyresource" Then
                            ' In the unstarted template, column 11 on the resource row is set to
                            ' "1" to flag an overallocated resource.
                            If thisres.Overallocated = True Then
                                ObjMilestones.Putcell(totalitemcount, 11, "1")
                            End If
                        End If

                        If costcol > 0 Then ObjMilestones.Putcell(totalitemcount, costcol, thisres.Cost)
                        tempdoublevar = Smartobjecttostringtodouble2(thisres.Work)
                        If resworkcol > 0 Then ObjMilestones.Putcell(totalitemcount, resworkcol, GetWorkString(tempdoublevar, 1, ObjProject, ObjMilestones))

                        ObjMilestones.setoutlinelevel(totalitemcount, 1)
                        ' Resource header rows get their task line grid with last argument 0,
                        ' while assignment rows below use 1.
                        ObjMilestones.settasklinegrid(totalitemcount, 0, 8, 0)
                        ObjMilestones.settasklinegrid(totalitemcount, 1, 8, 0)
                        ObjMilestones.settasklinegrid(totalitemcount, 2, 8, 0)
                        ' totaltasks holds the row number of the latest resource header. For
                        ' example, if resource A takes rows 1–3 and resource B's header is row 4,
                        ' it becomes 4 and is later passed to SetDateHeadingsR.
                        totaltasks = totalitemcount
                        'there are 13 cols 1-13 in etemplatename = tasksbyresourcedetailed
                        'and 30 cold in the rest
                        Dim theassignments As Assignment
                        For Each thisassignment In xassignments
                            taskuid = thisassignment.TaskUniqueID
                            taskid = thisassignment.TaskID
                            taskname = thisassignment.TaskName
                            taskid = thisassignment.TaskID
                            taskuid = thisassignment.TaskUniqueID
                            taskstart = thisassignment.Start
                            taskfinish = thisassignment.Finish
                            ' Each assignment takes the next row after its resource header or the
                            ' previous assignment, and currenttask mirrors that row number.
                            totalitemcount = totalitemcount + 1
                            currenttask = totalitemcount
                            bGettingAssignmentData = True
                            If textcol > 0 Then
                                ObjMilestones.Putcell(totalitemcount, textcol, " " & taskname)
                            End If
                            ObjMilestones.setoutlinelevel(totalitemcount, 2)
                            If costcol > 0 Then ObjMilestones.Putcell(totalitemcount, costcol, CStr(thisassignment.Cost))
                            ' The assignment work is converted once, then formatted by
                            ' GetWorkString for both the resource work column and the task work
                            ' column.
                            tempdoublevar = Smartobjecttostringtodouble2(thisassignment.Work)
                            If resworkcol > 0 Then ObjMilestones.Putcell(totalitemcount, resworkcol, GetWorkString(tempdoublevar, 1, ObjProject, ObjMilestones))
                            If taskworkcol > 0 Then ObjMilestones.Putcell(totalitemcount, taskworkcol, GetWorkString(tempdoublevar, 1, ObjProject, ObjMilestones))
                            If Taskidcol > 0 Then ObjMilestones.Putcell(totalitemcount, Taskidcol, taskid)
                            If ptemplatename = "tasksbyresourcedetailed" Then

                                If startcol > 0 Then
                                    ' In the detailed template startcol is 7, and it holds the
                                    ' resource name on each assignment row rather than a date.
                                    ObjMilestones.Putcell(totalitemcount, startcol, thisres.Name)
                                End If
                            End If
                            If taskstartcol > 0 Then ObjMilestones.Putcell(totalitemcount, taskstartcol, taskstart)
                            If taskfinishcol > 0 Then ObjMilestones.Putcell(totalitemcount, taskfinishcol, taskfinish)
                            If ptemplatename <> "tasksbyresourcedetailed" Then ObjMilestones.setoutlinelevel(totalitemcount, 2)
                            ' The start and finish dates are drawn as symbols on the row, and the
                            ' start call passes two extra arguments the finish call omits.
                            ObjMilestones.AddSymbol(totalitemcount, FormatTheDateStringShort(ObjMilestones, taskstart), 3, 2, 2)

                            ObjMilestones.AddSymbol(totalitemcount, FormatTheDateStringShort(ObjMilestones, taskfinish), 3)
                            ObjMilestones.settasklinegrid(totalitemcount, 0, 8, 1)
                            ObjMilestones.settasklinegrid(totalitemcount, 1, 8, 1)
                            ObjMilestones.settasklinegrid(totalitemcount, 2, 8, 1)
                            ' Progress is shown on the status form by the current row number.
                            Refreshstatusform("row: " & totalitemcount, ObjMilestones)
                        Next
                    End If
                Next
                ' Runs only after every resource has been processed, with the last resource header
                ' row as its argument.
                SetDateHeadingsR(totaltasks, ObjMilestones)
                Refreshmilestones(ObjProject, ObjMilestones)
                ' resourcecount counts only resources that passed the filters and the escape
                ' check, so this message also appears when the filters exclude every resource.
                ' Exit Try skips the summary step, but the refresh after End Try still runs.
                If resourcecount < 1 Then
                    ObjMilestones.DisplayMessageBox("No Resources in this Project")
                    Exit Try
                End If
                If ptemplatename = "resourcesummary" Then
                    ' For the resource summary, rows are rolled up to outline level 1 and columns
                    ' 2 to 10 are hidden by setting their width to 0.
                    ObjMilestones.RollUpTaskLines(1)
                    ObjMilestones.setcolumnwidth(2, 0)
                    ObjMilestones.setcolumnwidth(3, 0)
                    ObjMilestones.setcolumnwidth(4, 0)
                    For x = 3 To 10
                        ObjMilestones.setcolumnwidth(x, 0)
                    Next
                End If
            Catch ex As Exception
                Logerrormessage("1", "TasksForEachResource2")
            End Try
            ' Runs whether or not the block above failed, leaving the schedule refreshed and open.
            Refreshmilestones(ObjProject, ObjMilestones)
            ObjMilestones.KeepScheduleOpen()


        End With


    End Sub
End Module
