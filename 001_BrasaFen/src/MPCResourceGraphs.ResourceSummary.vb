' Fills a schedule display with one row per project resource, showing its name, cost and formatted
' work, and marks each resource that has assignments with start and finish symbols. The display is
' reached late-bound through the milestones object. Helper routines set the view and alignment
' before the row loop and the date headings after it. A cancel flag jumps to the final refresh,
' while the escape key leaves at once. Each step logs its own errors, so one failing resource does
' not stop the others.
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports System.Math

Partial Module MPCResourceGraphs

    'Structured elements variables


    'Purpose to list all the resources and their data and say in which tasks they work
    Sub ResourceSummary(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        FNname = "ResourceSummary"
        Dim ObjResource As MSProject.Resource
        Dim sObj As MSProject.Assignment
        Dim rowcount As Integer
        Dim rowcount2 As Integer
        Dim headingline As Integer
        ' ResourceData is the same object as ObjMilestones, typed Object so its methods bind at
        ' run time.
        Dim ResourceData As Object = ObjMilestones
        Dim resourcecount As Integer
        Dim retvar As Double

        headingline = 0
        rowcount = 0
        errortext = "start"

        tasks = ObjProject.Tasks
        resourcename = ResourceData.getresourcename
        Try
            ApplyAResourceView(ObjProject, ObjMilestones)
        Catch ex As Exception
            Logerrormessage("E1", "ResourceSummary")
        End Try

        Try
            SetResourceValuesetAlignment(ObjMilestones)
            ResourceData.setcolumnwidth(7, 1.2)

            resourcecount = 0
            bGettingAssignmentData = True

        Catch ex As Exception
            Logerrormessage("E1", "ResourceSummary")
        End Try

        'Run through each resource finding ALL tasks that it is assigned to
        For Each ObjResource In ObjProject.Resources
            Try
                If ObjResource Is Nothing Then
                Else
                    ' Escape leaves the sub immediately, so the headings, refresh and
                    ' KeepScheduleOpen steps at the end never run.
                    If Checkforescapekey(ObjProject, ObjMilestones) Then Exit Sub

                    ' Cancelling jumps to l5, so the schedule is still refreshed and kept open.
                    If bcanceltasks Then GoTo l5

                    resourcecount = resourcecount + 1
                    rowcount = rowcount + 1
                    ResourceData.putcell(rowcount, 1, " " & ObjResource.Name)

                    ResourceData.putcell(rowcount, 11, ObjResource.Cost)

                    tempdoublevar = Smartobjecttostringtodouble2(ObjResource.Work)
                    ResourceData.putcell(rowcount, 12, GetWorkString(tempdoublevar, 1, ObjProject, ObjMilestones))  'Format 1

                    ResourceData.setoutlinelevel(rowcount, 1)

                    ResourceData.settasklinegrid(rowcount, 0, 8, 0)
                    ResourceData.settasklinegrid(rowcount, 1, 8, 0)
                    ResourceData.settasklinegrid(rowcount, 2, 8, 0)

                    ' After the loop headingline holds the last resource row written, which is the
                    ' row SetDateHeadingsR receives.
                    headingline = rowcount

                    ResourceData.setcolumnproperty(1, "Indent", 0.1)
                    ResourceData.setcolumnproperty(1, "TextAlign", 0)
                    ResourceData.setcolumnproperty(12, "ColumnHeadingLine1", "Work")
                    ResourceData.setcolumnproperty(11, "ColumnHeadingLine1", "Cost")

                    asscount = 0
                    ' The loop only counts assignments, and the empty start/finish check does not
                    ' change the count.
                    For Each sObj In ObjResource.Assignments
                        taskstart = sObj.Start
                        taskfinish = sObj.Finish
                        If taskstart Is Nothing Or taskfinish Is Nothing Then
                        End If
                        asscount = asscount + 1
                    Next

                    ' A resource with, for example, three assignments still gets just two symbols,
                    ' placed at the project start and finish dates rather than at task dates.
                    If asscount <> 0 Then
                        ResourceData.AddSymbol(rowcount, FormatTheDateStringShort(ObjMilestones, ProjectStartDate), 3, 2, 2)
                        ResourceData.AddSymbol(rowcount, FormatTheDateStringShort(ObjMilestones, ProjectFinishDate), 3)
                    End If

                End If
            Catch ex As Exception
                Logerrormessage("E3", "ResourceSummary")
            End Try
        Next

        SetDateHeadingsR(headingline, ObjMilestones)

        Refreshmilestones(ObjProject, ObjMilestones)

        If resourcecount < 1 Then
            ResourceData.DisplayMessageBox("No Resources in this Project")
        Else
            ' Zero width hides columns 2 to 10, leaving only the name, cost and work columns
            ' visible.
            For x = 2 To 10
                ResourceData.setcolumnwidth(x, 0)
            Next

            ResourceData.setcolumnproperty(1, "Textalign", 1)
            'reset column headings for table
            ResourceData.setcolumnproperty(1, "ColumnHeadingLine1", "Resource")

            ResourceData.setcolumnproperty(1, "ColumnHeadingLine2", "")

            ResourceData.setcolumnwidth(1, 2)

            ResourceData.Refresh()
        End If
l5:
        Refreshmilestones(ObjProject, ObjMilestones)

        ResourceData.KeepScheduleOpen()
        errortext = "finish"
        ResourceData = Nothing

    End Sub


End Module
