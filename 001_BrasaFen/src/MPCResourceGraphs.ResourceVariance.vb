' Builds a resource work-variance report from a Microsoft Project project into the grid object
' passed as ObjMilestones. The report has a Summary row, then one row per resource showing work,
' baseline work and variance in columns 11 to 13, and one indented row per assignment beneath each
' resource. Each stage runs in its own Try block, so a failure is logged with a code from E1 to E5
' and the routine carries on. Column 13 has SmartColumn set to None while rows are written and set
' to Values afterwards, before the headings are set and the grid is refreshed.
Imports MSProject = Microsoft.Office.Interop.MSProject

Partial Module MPCResourceGraphs

    Public Sub Resourcevariance(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)

        Dim row As Integer
        Dim rescount As Integer
        Dim resource As MSProject.Resource
        Dim asss As MSProject.Assignments
        Dim ass As MSProject.Assignment
        Dim taskuniqueid As Integer
        Dim columnheadersinuse As Integer

        columnheadersinuse = 0

        Try
            row = 0
            FNname = "resourcevariance"
            errortext = "start"
            tasks = ObjProject.Application.ActiveSelection.Tasks
        Catch ex As Exception
            Logerrormessage("E1", "resourcevariance")
        End Try

        Try
            'Switch to select view and tables if not set 
            resourcename = ObjMilestones.getresourcename

            ApplyAResourceView(ObjProject, ObjMilestones)

            'show all task including summary tasks. If you dont your report will be missing tasks and formating 
            'could be messed up if some rows are not formated
            ObjProject.Application.OutlineShowAllTasks() 'this will not undo on redo so wont add to random problems
        Catch ex As Exception
            Logerrormessage("E2", "resourcevariance")
        End Try

        Try
            ObjMilestones.use20columns()

            ObjMilestones.setcolumnproperty(13, "SmartColumn", "None")

            ' The row counter starts at 0, so Summary lands on row 1. Every resource and every
            ' assignment adds one row, so two resources with three and one assignments finish on
            ' row 7.
            row = row + 1

            ObjMilestones.putcell(row, 1, "Summary")
            ObjMilestones.setoutlinelevel(row, 1)
            ObjMilestones.settasklinegrid(row, 0, 8, 0)
            ObjMilestones.settasklinegrid(row, 1, 8, 0)
            ObjMilestones.settasklinegrid(row, 2, 8, 0)
            rescount = 0
            If ObjProject.Subprojects.Count > 1 Then
                ObjMilestones.setcolumnwidth(2, 0)
            End If
            ObjMilestones.ResetEscapeKey()
        Catch ex As Exception
            Logerrormessage("E3", "resourcevariance")
        End Try


        For Each resource In ObjProject.Resources
            Try
                ' Returning here skips the final refresh, the KeepScheduleOpen call and setting
                ' errortext to finish.
                If Checkforescapekey(ObjProject, ObjMilestones) Then Exit Sub


                ' A missing resource is skipped before the row counter moves, so it leaves no
                ' blank row.
                If resource Is Nothing Then Continue For
                row = row + 1
                ObjMilestones.putcell(row, 1, resource.Name)
                ObjMilestones.putcell(row, 2, " ")
                tempdoublevar = Smartobjecttostringtodouble2(resource.Work)
                ObjMilestones.putcell(row, 11, GetWorkString(tempdoublevar, 1, ObjProject, ObjMilestones))
                ObjMilestones.setoutlinelevel(row, 2)
                tempdoublevar = Smartobjecttostringtodouble2(resource.BaselineWork)
                ObjMilestones.putcell(row, 12, GetWorkString(tempdoublevar, 1, ObjProject, ObjMilestones))
                tempdoublevar = Smartobjecttostringtodouble2(resource.WorkVariance)
                ' The variance uses format mode 2, while work and baseline use mode 1.
                ObjMilestones.putcell(row, 13, GetWorkString(tempdoublevar, 2, ObjProject, ObjMilestones))

                asss = resource.Assignments
                For Each ass In asss
                    taskname = ass.TaskName
                    taskid = ass.TaskID
                    taskuniqueid = ass.TaskUniqueID
                    taskstart = CStr(ass.Start)
                    taskfinish = CStr(ass.Finish)

                    row = row + 1

                    'work is in seconds put to cells using unit conversion
                    'allocations are in %
                    ObjMilestones.putcell(row, 1, taskname)
                    If ObjProject.Subprojects.Count > 1 Then
                    Else
                        ' If the resource pool name differs from the project's own full name, the
                        ' task is found by TaskID. Otherwise it is found by its unique ID.
                        If ObjProject.ResourcePoolName <> ObjProject.FullName Then
                            TS = ObjProject.Tasks(taskid)
                        Else
                            TS = ObjProject.Tasks.UniqueID(taskuniqueid)
                        End If
                        ' Columns 3 and 4 both receive the value looked up for
                        ' FinishSymbolTextLine1, and only when it is not none.
                        If FinishSymbolTextLine1 <> "none" Then
                            colvalue = GetTaskValue(TS, FinishSymbolTextLine1, ObjProject, ObjMilestones)
                            ObjMilestones.putcell(row, 3, colvalue)
                            If FinishSymbolTextLine1 <> "none" Then
                                colvalue = GetTaskValue(TS, FinishSymbolTextLine1, ObjProject, ObjMilestones)
                                ObjMilestones.putcell(row, 4, colvalue)
                            End If
                        End If
                        x = 1
                        ObjMilestones.putcell(row, 2, TS.WBS)
                    End If
                    ObjMilestones.setoutlinelevel(row, 3)
                    ' The start and finish were stored as strings and are turned back into dates
                    ' with CDate before short-format symbols are added.
                    ObjMilestones.AddSymbol(row, FormatTheDateStringShort(ObjMilestones, CDate(taskstart)), 3, 2, 2)
                    ObjMilestones.AddSymbol(row, FormatTheDateStringShort(ObjMilestones, CDate(taskfinish)), 4)
                    tempdoublevar = Smartobjecttostringtodouble2(ass.Work)
                    ObjMilestones.putcell(row, 11, GetWorkString(tempdoublevar, 1, ObjProject, ObjMilestones))
                    tempdoublevar = Smartobjecttostringtodouble2(ass.BaselineWork)
                    ObjMilestones.putcell(row, 12, GetWorkString(tempdoublevar, 1, ObjProject, ObjMilestones))
                    tempdoublevar = Smartobjecttostringtodouble2(ass.WorkVariance)
                    ObjMilestones.putcell(row, 13, GetWorkString(tempdoublevar, 2, ObjProject, ObjMilestones))


                    ObjMilestones.settasklinegrid(row, 0, 8, 1)
                    ObjMilestones.settasklinegrid(row, 1, 8, 1)
                    ObjMilestones.settasklinegrid(row, 2, 8, 1)


                    CommonFunctions1.Refreshstatusform("row: " & row, ObjMilestones)
                Next ass
                ' A resource is counted only if all of its assignments were written. An exception
                ' partway through stops that resource's remaining assignments and leaves it out of
                ' the count.
                rescount = rescount + 1
            Catch ex As Exception
                Logerrormessage("E4", "resourcevariance")
            End Try
        Next resource

        Try
            ObjMilestones.setcolumnproperty(13, "SmartColumn", "Values")

            ' Wrapping the argument in parentheses passes a copy of columnheadersinuse, so the
            ' callee cannot change the local value.
            SetDateHeadingsR((columnheadersinuse), ObjMilestones)
            ObjMilestones.setcolumnproperty(2, "ColumnHeadingLine1", "WBS")
            ObjMilestones.setcolumnproperty(2, "ColumnHeadingLine2", "")
            Refreshmilestones(ObjProject, ObjMilestones)
            ' The message appears when no resource completed its loop body, and that includes the
            ' case where the project has no resources at all.
            If rescount < 1 Then
                ObjMilestones.DisplayMessageBox("No Resources in this Project")
                Exit Try
            End If

        Catch ex As Exception
            Logerrormessage("E5", "resourcevariance")
        End Try

        ' This refresh sits outside any Try, so it runs even when the block above failed.
        Refreshmilestones(ObjProject, ObjMilestones)

        ObjMilestones.KeepScheduleOpen()
        ' This clears only this routine's copy of the reference, because the parameter is passed
        ' ByVal.
        ObjMilestones = Nothing
        errortext = "finish"
    End Sub



End Module
