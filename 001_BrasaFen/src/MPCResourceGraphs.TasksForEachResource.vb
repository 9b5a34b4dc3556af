' Builds a per-resource report of a single Microsoft Project plan into the milestones object
' passed as ObjMilestones. It first makes sure a Gantt view and a task selection exist, then
' switches to a resource view. It writes one summary row per resource (name, cost, work), followed
' by one row per assignment with task columns, work, cost and start/finish date symbols. The value
' of ptemplatename decides which resources are kept and which columns receive the name. Projects
' with more than one subproject go to TasksForEachResource2 instead, and module-level fields such
' as TS, taskid and bGettingAssignmentData are set here for PutOutColumnValues.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.MSProject

Partial Module MPCResourceGraphs

    Public Sub TasksForEachResource(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "TasksForEachResource"
        Dim taskstring As String
        Dim currentrow As Integer
        Dim vstart As String
        Dim vfinish As String
        Dim resource As MSProject.Resource
        Dim ASet As MSProject.Assignments
        Dim assign As MSProject.Assignment
        Dim pos As Integer
        Dim singlemember As String
        Dim acase As String
        Dim keyname As String = "singleresource"
        Dim defaultvalue As String = "none"
        ' The registry value under "singleresource" (default "none") is only compared when the
        ' template is "singleresource", against FixedUpText of each resource name.
        singlemember = MPCWizMain.Getregistrysetting(keyname, defaultvalue)

        Dim oMilestones = ObjMilestones
        totaltasks = 0
        currentrow = 0
        MPCMain.errortext = "start"
        'test is ms project is in Gantt view
        pos = InStr(1, ObjProject.CurrentView, "gantt", CompareMethod.Text)
        Try
            If pos < 1 Then
                MPCWizFns.ApplyAGanttView(ObjProject, ObjMilestones)
                ' When ShowSelected is 0 everything is selected, so ActiveSelection.Tasks covers
                ' every task rather than the user's selection.
                If MPCWizMain.ShowSelected = 0 Then
                    MPCMain.MicrosoftProjectObject.Application.selectall()
                End If
            End If
            ' A failure in this block is logged as E1 and the routine carries on.
            MPCWizMain.tasks = ObjProject.Application.ActiveSelection.Tasks
        Catch ex As Exception
            acase = "E1"
            MPCWizFns.Logerrormessage(acase, "TasksForEachResource")
        End Try
        If ObjProject.Subprojects.Count > 1 Then
            TasksForEachResource2(ObjProject, ObjMilestones)
        Else    '   One Project only
            ' Counts resources that pass every filter; if it stays 0, the user is told there is
            ' nothing to show.
            Dim maxindentlevel As Integer

            oMilestones.setcolumnproperty(1, "Indent", 0)
            MPCMain.resourcename = oMilestones.getresourcename
            Try
                ' Errors from switching to the resource view are ignored.
                ApplyAResourceView(ObjProject, ObjMilestones)
            Catch ex As Exception
            End Try
            Try

                SetResourceValuesetAlignment(ObjMilestones)
                oMilestones.use20columns()
                maxindentlevel = 0
                If ptemplatename = "tasksbyresource" Then
                    oMilestones.setcolumnproperty(1, "indent", 0.14)
                End If
                MPCMain.bGettingAssignmentData = True
            Catch ex As Exception
                acase = "E1"
                MPCWizFns.Logerrormessage(acase, "TasksForEachResource")
            End Try

            ' Each resource has its own Try, so a failure logs E2 and the loop moves on to the
            ' next resource.
            For Each resource In ObjProject.Resources
                Try
                    'test if project has resources
                    If resource Is Nothing Then
                        Continue For
                    End If
                    If MPCMain.bcanceltasks Then
                        ' Cancelling skips the date headings and the empty-project check, but
                        ' Finish_up still refreshes and keeps the schedule open.
                        GoTo Finish_up
                    End If
                    If (ptemplatename = "overallocated") And (CBool(resource.Overallocated) = False) Then
                        Continue For
                    End If
                    If (ptemplatename = "singleresource") And (FixedUpText(resource.Name) <> singlemember) Then
                        Continue For
                    End If
                    If MPCWizMain.Checkforescapekey(ObjProject, ObjMilestones) Then
                        ' Escape leaves the Sub at once, skipping Finish_up, the "finish"
                        ' errortext and the release of oMilestones.
                        Exit Sub
                    End If
                    maxindentlevel = maxindentlevel + 1
                    ' use the resource name and its assignments
                    ASet = resource.Assignments
                    ' For the two tasksbyresource templates, a resource without assignments gets a
                    ' level-1 name row and a level-2 "No Assignments" row (column 5 for detailed,
                    ' column 1 otherwise). Other templates fall through to a summary row with no
                    ' children, and totaltasks is not updated in these branches.
                    If ASet.Count <= 0 Then
                        If ptemplatename = "tasksbyresourcedetailed" Then
                            currentrow = currentrow + 1
                            oMilestones.putcell(currentrow, 5, resource.Name)
                            oMilestones.setoutlinelevel(currentrow, 1)
                            currentrow = currentrow + 1
                            oMilestones.putcell(currentrow, 5, "No Assignments")
                            oMilestones.setoutlinelevel(currentrow, 2)
                            Continue For
                        End If
                        If ptemplatename = "tasksbyresource" Then
                            currentrow = currentrow + 1
                            oMilestones.putcell(currentrow, 1, resource.Name)
                            oMilestones.setoutlinelevel(currentrow, 1)
                            currentrow = currentrow + 1
                            oMilestones.putcell(currentrow, 1, "No Assignments")
                            oMilestones.setoutlinelevel(currentrow, 2)
                            Continue For
                        End If
                    End If
                    currentrow = currentrow + 1
                    If ptemplatename = "tasksbyresource" Then
                        oMilestones.putcell(currentrow, 1, " " + resource.Name)

                    End If
                    If ptemplatename = "tasksbyresourcedetailed" Then
                        oMilestones.putcell(currentrow, 5, " " + resource.Name)
                    End If
                    ' Column 11 holds cost and column 12 holds work. GetWorkString is called with
                    ' mode 1 for resource totals and mode 2 for assignment work.
                    oMilestones.putcell(currentrow, 11, resource.Cost)
                    tempdoublevar = Smartobjecttostringtodouble2(resource.Work)
                    oMilestones.putcell(currentrow, 12, GetWorkString(tempdoublevar, 1, ObjProject, ObjMilestones))

                    oMilestones.setoutlinelevel(currentrow, 1)
                    ' Resource summary rows pass 0 as the last grid argument, while assignment
                    ' rows below pass 1.
                    oMilestones.settasklinegrid(currentrow, 0, 8, 0)
                    oMilestones.settasklinegrid(currentrow, 1, 8, 0)
                    oMilestones.settasklinegrid(currentrow, 2, 8, 0)
                    ' totaltasks keeps the row number of the latest resource summary row, and that
                    ' value is later given to SetDateHeadingsR.
                    totaltasks = currentrow
                    If (ptemplatename = "unstartedtasksbyresource") Then
                        If resource.Overallocated = True Then
                            ' For the unstarted-tasks template, an overallocated resource has its
                            ' column 11 cell overwritten with "1".
                            oMilestones.putcell(currentrow, 11, "1")
                        End If
                    End If
                    oMilestones.setcolumnproperty(1, "TextAlign", 0)
                    oMilestones.setcolumnproperty(12, "ColumnHeadingLine1", "Work")
                    oMilestones.setcolumnproperty(11, "ColumnHeadingLine1", "Cost")
                    For Each assign In ASet

                        taskuniqueid = assign.TaskUniqueID
                        taskid = assign.TaskID
                        taskname = assign.TaskName

                        taskstring = ""
                        vstart = ""
                        vfinish = ""
                        taskstart = CStr(assign.Start)
                        taskfinish = CStr(assign.Finish)
                        currentrow = currentrow + 1
                        ' The task is fetched by TaskID into the shared TS, which
                        ' PutOutColumnValues reads for the task columns.
                        TS = ObjProject.Tasks.Item(assign.TaskID)
                        ' The flag is set True before the loop and cleared here before the first
                        ' PutOutColumnValues call. Nothing in this routine sets it back to True.
                        MPCMain.bGettingAssignmentData = False
                        currenttask = currentrow
                        PutOutColumnValues(TS, currentrow, ObjProject, ObjMilestones)
                        taskuniqueid = assign.TaskUniqueID
                        wbsstring = TS.WBS
                        oMilestones.SetOutlineLevel(currentrow, 2)

                        ' Column 7 repeats the resource name on every assignment row.
                        oMilestones.putcell(currentrow, 7, " " + resource.Name)
                        Select Case ptemplatename

                            Case "tasksbyresource", "tasksbyresourcedetailed"
                                Dim tempdouble As Double
                                tempdouble = Smartobjecttostringtodouble2(assign.Work)
                                taskstring = GetWorkString(tempdouble, 2, ObjProject, ObjMilestones)

                                oMilestones.putcell(currentrow, 12, taskstring)
                                oMilestones.putcell(currentrow, 11, CStr(assign.Cost))
                        End Select
                        ' The detailed template already received level 2 above; the other
                        ' templates set it again here.
                        If ptemplatename <> "tasksbyresourcedetailed" Then
                            oMilestones.setoutlinelevel(currentrow, 2)
                        End If
                        ' Start and finish go through CDate and the short date format. vstart and
                        ' vfinish are still the empty strings set at the top of this iteration.
                        oMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, CDate(taskstart)), 3, 2, 2, 0, 0, 0, 12, 0, "", "", "", vstart)
                        oMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, CDate(taskfinish)), 3, 0, 0, 0, 0, 0, 12, 0, "", "", "", vfinish)
                        oMilestones.settasklinegrid(currentrow, 0, 8, 1)
                        oMilestones.settasklinegrid(currentrow, 1, 8, 1)
                        oMilestones.settasklinegrid(currentrow, 2, 8, 1)

                        ' Shows the latest row number on the status form as progress.
                        CommonFunctions1.Refreshstatusform("row: " & CStr(currentrow), ObjMilestones)
                    Next

                Catch ex As Exception
                    acase = "E2"
                    MPCWizFns.Logerrormessage(acase, "TasksForEachResource")
                End Try  ' to catch any issues
            Next
            ' Date headings are sized from totaltasks before the milestones are refreshed.
            SetDateHeadingsR(totaltasks, ObjMilestones)
            MPCMilespcaux.Refreshmilestones(ObjProject, ObjMilestones)
            If maxindentlevel < 1 Then
                oMilestones.DisplayMessageBox("Nothing to show in this Project")
            Else

                ' The resource summary rolls rows up to level 1 and hides columns 2 through 10 by
                ' setting their width to 0.
                If ptemplatename = "resourcesummary" Then
                    oMilestones.RollUpTaskLines(1)
                    oMilestones.setcolumnwidth(2, 0)
                    oMilestones.setcolumnwidth(3, 0)
                    oMilestones.setcolumnwidth(4, 0)
                    For x = 3 To 10
                        oMilestones.setcolumnwidth(x, 0)

                    Next
                End If
            End If

' Reached normally and by cancel, so the refresh and KeepScheduleOpen always run on those paths.
Finish_up:
            MPCMilespcaux.Refreshmilestones(ObjProject, ObjMilestones)
            oMilestones.KeepScheduleOpen()
        End If          ' one project  
        MPCMain.errortext = "finish"
        ' Releases the local reference to the milestones object.
        oMilestones = Nothing
    End Sub

End Module
