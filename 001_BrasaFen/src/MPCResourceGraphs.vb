' Builds a resource-by-assignment grid in the milestones chart from an MS Project plan, one
' outline-level-1 row per resource followed by one level-2 row per assignment carrying WBS, two
' optional task text columns, start and finish symbols, cost and work. The module-level fields are
' scratch state shared across calls, and module members not declared here, such as ptemplatename,
' FNname, bcanceltasks and TS, are also read and written. Resourcegraph1 first switches views and
' refreshes the chart, then fills rows in order, and finally sets date headings and refreshes
' again. Pressing escape exits immediately, while setting bcanceltasks skips straight to the final
' refresh.
Partial Module MPCResourceGraphs
    Private tempdoublevar As Double
    Private dayspan, asscount As Integer
    Private colvalue, taskname, taskstart, wbsstring, taskfinish As String
    Private totaltasks, x As Integer

    Public Sub Resourcegraph1(ByVal objProject As Microsoft.Office.Interop.MSProject.Project, ByVal objMilestones As Object)
        Dim ty, oldrow As Integer
        Dim s As Microsoft.Office.Interop.MSProject.Resource
        Dim a As Microsoft.Office.Interop.MSProject.Assignment
        Dim tasklabel, fs, ds As String

        Dim oResourcename As String
        Dim startrow As Integer
        Dim tid As Integer
        Dim nextstring As String
        ' The stored resource name defaults to "none" and is compared against FixedUpText of each
        ' resource name, so the unmodified name alone may not match.
        oResourcename = MPCWizMain.GetRegistrysetting("singleresource", "none")
        FNname = "resourcegraph1"
        startrow = 0
        ' Setting the template name here makes the single-resource name filter apply in the loop
        ' below; the overallocated and summary branches test this same field.
        ptemplatename = "singleresource"
        oldrow = 0
        FNname = "resourcegraph1"
        errortext = "start"
        ApplyAGanttView(objProject, objMilestones)

        ' The selection's tasks are read while the Gantt view is active, before the resource view
        ' replaces it.
        tasks = objProject.Application.ActiveSelection.Tasks
        Try
            objProject.Application.OutlineShowAllTasks()
            MPCWizFns.ApplyAResourceView(objProject, objMilestones)
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E1", "resourcegraph1")
        End Try
        Try

            SetResourceValuesetAlignment(objMilestones)
            ty = 0
            MPCMilespcaux.Refreshmilestones(objProject, objMilestones)
            objMilestones.ResetEscapeKey()
        Catch ex As Exception
            MPCWizFns.Logerrormessage("E4", "resourcegraph1")
        End Try
        ' ty counts only resources that pass the filters; after the loop it decides whether a "no
        ' resources" message is shown instead of refreshing the chart.
        For Each s In objProject.Resources
            If s Is Nothing Then GoTo nextresource
            If ptemplatename = "overallocated" And CBool(s.Overallocated) = False Then GoTo nextresource
            If ptemplatename = "singleresource" And FixedUpText(s.Name) <> oResourcename Then GoTo nextresource

            ' Exiting here also skips the date headings, the final refresh and KeepScheduleOpen.
            If Checkforescapekey(objProject, objMilestones) = True Then Exit Sub
            ty = ty + 1

            Try
                ' A resource without assignments gets only its summary row, with cost in column 11
                ' and formatted work in column 12, and no assignment rows beneath it.
                If s.Assignments.Count <= 0 Then
                    oldrow = oldrow + 1

                    objMilestones.putcell(oldrow, 1, " " + s.Name)
                    objMilestones.putcell(oldrow, 11, s.Cost)
                    tempdoublevar = Smartobjecttostringtodouble2(s.Work)
                    objMilestones.putcell(oldrow, 12, GetWorkString(tempdoublevar, 1, objProject, objMilestones))
                    objMilestones.setoutlinelevel(oldrow, 1)
                    GoTo nextresource
                End If
            Catch ex As Exception
                MPCWizFns.Logerrormessage("E5", "resourcegraph1")
            End Try
            Try
                oldrow = oldrow + 1
                objMilestones.putcell(oldrow, 1, " " + s.Name)
                objMilestones.putcell(oldrow, 11, s.Cost)
                tempdoublevar = Smartobjecttostringtodouble2(s.Work)
                objMilestones.putcell(oldrow, 12, GetWorkString(tempdoublevar, 1, objProject, objMilestones))
                objMilestones.setoutlinelevel(oldrow, 1)
                ' Resource rows use gridline style 0 in grid columns 0 to 2, while assignment rows
                ' use style 1.
                objMilestones.settasklinegrid(oldrow, 0, 8, 0)
                objMilestones.settasklinegrid(oldrow, 1, 8, 0)
                objMilestones.settasklinegrid(oldrow, 2, 8, 0)

                ' startrow ends up as the row of the last resource that has assignments, and that
                ' row is what SetDateHeadingsR receives.
                startrow = oldrow
            Catch ex As Exception
                MPCWizFns.Logerrormessage("E6", "resourcegraph1")
            End Try
            '=====OK NOW WE WRITE OUT EACH ASSIGNMENT    
            For Each a In s.Assignments
                Try

                    If Checkforescapekey(objProject, objMilestones) = True Then Exit Sub
                    ' A cancel jumps past the headings and messages but still refreshes and keeps
                    ' the schedule open.
                    If bcanceltasks = True Then GoTo tempcancel
                    tid = a.TaskUniqueID

                    taskid = a.TaskID
                    tasklabel = a.TaskName
                    tid = a.TaskUniqueID
                    ds = a.Start
                    fs = a.Finish
                    oldrow = oldrow + 1
                    objMilestones.putcell(oldrow, 1, " " + tasklabel)

                    TS = objProject.Tasks.Item(a.TaskID)
                    ' Column 3 is filled only when the first text setting is not "none", and
                    ' column 4 is filled only when both settings are set.
                    If FinishSymbolTextLine1 <> "none" Then
                        bGettingAssignmentData = True
                        nextstring = GetTaskValue(TS, FinishSymbolTextLine1, objProject, objMilestones)
                        objMilestones.putcell(oldrow, 3, nextstring)
                        If FinishSymbolTextLine2 <> "none" Then
                            bGettingAssignmentData = True
                            nextstring = GetTaskValue(TS, FinishSymbolTextLine2, objProject, objMilestones)
                            objMilestones.putcell(oldrow, 4, nextstring)
                        End If
                    End If
                    '=======NOW WE WRITE OUT THE WBS STRING
                    x = 1
                    tid = a.TaskUniqueID
                    tid = a.TaskUniqueID
                    ' In a plan with subprojects, WBS strings are not computed and column 2 is
                    ' hidden by giving it zero width.
                    If objProject.Subprojects.Count > 0 Then
                        objMilestones.setcolumnwidth(2, 0)
                    Else
                        wbsstring = GetWBSString(tid, taskid, objProject, objMilestones)

                        objMilestones.putcell(oldrow, 2, wbsstring)
                    End If
                    objMilestones.setoutlinelevel(oldrow, 2)
                    ' The start date symbol gets extra arguments that the finish symbol omits, so
                    ' the two are drawn differently on the same row.
                    objMilestones.AddSymbol(oldrow, FormatTheDateStringShort(objMilestones, ds), 3, 2, 2)
                    objMilestones.AddSymbol(oldrow, FormatTheDateStringShort(objMilestones, fs), 3)

                    objMilestones.putcell(oldrow, 11, CStr(a.Cost))
                    tempdoublevar = Smartobjecttostringtodouble2(a.Work)
                    objMilestones.putcell(oldrow, 12, GetWorkString(tempdoublevar, 1, objProject, objMilestones))
                    objMilestones.settasklinegrid(oldrow, 0, 8, 1)
                    objMilestones.settasklinegrid(oldrow, 1, 8, 1)
                    objMilestones.settasklinegrid(oldrow, 2, 8, 1)

                    Refreshstatusform("row: " + CStr(oldrow), objMilestones)

                Catch ex As Exception
                    ' Because oldrow is incremented early in the Try, a failure later in the row
                    ' leaves a partly filled row, and processing moves on to the next assignment.
                    MPCWizFns.Logerrormessage("E6", "resourcegraph1")
                End Try

            Next

nextresource:

        Next

        SetDateHeadingsR(startrow, objMilestones)
        MPCMilespcaux.Refreshmilestones(objProject, objMilestones)
        If ty < 1 Then
            If ptemplatename <> "overallocated" Then
                objMilestones.DisplayMessageBox("No Resources in this Project")
            Else
                objMilestones.DisplayMessageBox("No Overallocated Resources in this Project")
            End If
        Else
            objMilestones.Refresh()
            ' For the summary template, rows are rolled up to level 1 and the WBS column is
            ' hidden.
            If ptemplatename = "resourcesummary" Then
                objMilestones.RollUpTaskLines(1)
                objMilestones.setcolumnwidth(2, 0)
            End If
        End If
tempcancel:

        MPCMilespcaux.Refreshmilestones(objProject, objMilestones)
        objMilestones.KeepScheduleOpen()

        ' The parameter is passed ByVal, so this clears only the local reference and leaves the
        ' caller's object untouched.
        objMilestones = Nothing

    End Sub

End Module
