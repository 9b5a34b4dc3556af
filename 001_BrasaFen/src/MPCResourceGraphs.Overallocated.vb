' Builds a resource-usage schedule in the late-bound chart object ObjMilestones. Each
' overallocated resource that has assignments becomes an outline-level-1 row with its peak units
' and total work, followed by level-2 rows for its assignments showing WBS, start and finish
' symbols, peak and work. After the rows are filled, Overallocated sets time-scale headings from
' the project span through SetDateHeadingsR, refreshes the chart, and then either reports that no
' resource is overallocated or rolls up the task lines. Writeouttasks writes each task's unique ID
' and name to a temporary text file, and GetResourceName copies the chart's resource name into
' shared module state.
Imports Microsoft.Office.Interop.MSProject

Partial Module MPCResourceGraphs

    ''' <summary>
    ''' Every call on temp1resource is resolved at run time, so ObjMilestones must expose putcell,
    ''' setoutlinelevel, AddSymbol, settasklinegrid and the other members used here.
    ''' </summary>
    Sub Overallocated(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)

        ' t holds the last row written, so the first row filled is row 1.
        Dim t As Integer = 0
        Dim olsum As Integer
        FNname = "overallocated"
        Dim r1 As Microsoft.Office.Interop.MSProject.Resource
        Dim all As Assignments
        Dim A As Assignment
        Dim datastringall As String
        Dim value1 As Integer

        tasks = ObjProject.Application.ActiveSelection.Tasks
        Dim temp1resource As Object
        Dim resID As Integer
        temp1resource = ObjMilestones

        temp1resource.setmiscproperty("SummaryBarIgnoreFillToStatus", 0)


        resourcename = temp1resource.getresourcename()

        ' If expanding the outline or applying the view fails, the error is logged and the build
        ' continues.
        Try
            ObjProject.Application.OutlineShowAllTasks()
            ApplyAResourceView(ObjProject, ObjMilestones)
        Catch ex As Exception
            Logerrormessage("E1", "overallocated")
        End Try
        Dim aRC As Integer
        Try

            temp1resource.use20columns()
            value1 = 0

            SetResourceValuesetAlignment(ObjMilestones)
            temp1resource.ResetEscapeKey()
            If FinishSymbolTextLine1 <> "none" And FinishSymbolTextLine1 <> "none" Then
                FinishSymbolTextLine1 = FinishSymbolTextLine1
                FinishSymbolTextLine1 = "none"
            End If

        Catch ex As Exception
            Logerrormessage("E2", "overallocated")
        End Try
        ' Each resource has its own Try, so a failure logs E3 and moves on to the next resource,
        ' and rows already written for that resource stay in place.
        For Each r1 In ObjProject.Resources
            Try
                If r1 Is Nothing Then
                    Continue For
                End If
                If r1.Overallocated = False Then
                    Continue For
                End If

                ' The escape check runs once per overallocated resource, and returning here skips
                ' the headings, refresh and KeepScheduleOpen.
                If Checkforescapekey(ObjProject, ObjMilestones) Then Exit Sub
                ' value1 also counts overallocated resources with no assignments, so the message
                ' appears only when no resource at all is overallocated.
                value1 = value1 + 1
                all = r1.Assignments
                If all.Count > 0 Then
                    t = t + 1

                    temp1resource.putcell(t, 1, r1.Name)
                    ' PeakUnits is scaled by 100, so 1.5 is shown as "150%".
                    temp1resource.putcell(t, 11, r1.PeakUnits * 100 & "%")
                    temp1resource.setoutlinelevel(t, 1)
                    tempdoublevar = Smartobjecttostringtodouble2(r1.Work())
                    temp1resource.putcell(t, 12, GetWorkString(tempdoublevar, 1, ObjProject, ObjMilestones))

                    ' Resource header rows pass 0 as the last grid argument, and assignment rows
                    ' pass 1.
                    temp1resource.settasklinegrid(t, 0, 8, 0)
                    temp1resource.settasklinegrid(t, 1, 8, 0)
                    temp1resource.settasklinegrid(t, 2, 8, 0)
                    ' aRC records the header row of the latest resource, not the final row. For a
                    ' resource at row 1 with three assignments (rows 2 to 4) and a second at row 5
                    ' with two (rows 6 and 7), aRC ends at 5.
                    aRC = t
                    For Each A In all

                        taskname = A.TaskName
                        resID = A.TaskID
                        resID = resID
                        Dim resuid As Integer = A.TaskUniqueID
                        taskstart = A.Start
                        taskfinish = A.Finish
                        t = t + 1
                        temp1resource.putcell(t, 1, taskname)
                        TS = ObjProject.Tasks.Item(A.TaskID)
                        x = 1
                        ' The WBS lookup is keyed by the assignment's task unique ID.
                        wbsstring = GetWBSString(resuid, MPCMain.taskid, ObjProject, ObjMilestones)

                        temp1resource.putcell(t, 2, wbsstring)

                        temp1resource.setoutlinelevel(t, 2)

                        ' The start and finish dates become two symbols in column 3, and only the
                        ' start call passes the extra 2, 2 arguments.
                        temp1resource.AddSymbol(t, FormatTheDateStringShort(ObjMilestones, CDate(taskstart)), 3, 2, 2)

                        temp1resource.AddSymbol(t, FormatTheDateStringShort(ObjMilestones, CDate(taskfinish)), 3)

                        temp1resource.putcell(t, 11, A.Peak * 100 & "%")
                        tempdoublevar = Smartobjecttostringtodouble2(A.Work())
                        temp1resource.putcell(t, 12, GetWorkString(tempdoublevar, 1, ObjProject, ObjMilestones))

                        temp1resource.settasklinegrid(t, 0, 8, 1)

                        temp1resource.settasklinegrid(t, 1, 8, 1)

                        temp1resource.settasklinegrid(t, 2, 8, 1)
                        datastringall = "row: " & t
                        Refreshstatusform(datastringall, ObjMilestones)
                    Next
                End If

            Catch ex As Exception
                Logerrormessage("E3", "overallocated")
            End Try
        Next


        ' olsum is passed ByRef, so SetDateHeadingsR can replace it with the chart's line count.
        olsum = aRC

        SetDateHeadingsR(olsum, ObjMilestones)

        Refreshmilestones(ObjProject, ObjMilestones)
        If value1 < 1 Then
            temp1resource.DisplayMessageBox("No Overallocated Resources in this Project")
        Else
            temp1resource.RollUpTaskLines(1)
        End If
        Refreshmilestones(ObjProject, ObjMilestones)

        temp1resource.KeepScheduleOpen()
        temp1resource = Nothing
        errortext = "finish"
    End Sub

    ''' <summary>
    ''' totaltasks is ByRef. When it is at least 3, it is overwritten with the chart's own line
    ''' count, with a minimum of 3.
    ''' </summary>
    Sub SetDateHeadingsR(ByRef totaltasks As Integer, ByVal ObjMilestones As Object)
        Dim temp1resource As Object
        temp1resource = ObjMilestones
        FNname = "setdateheadings"
        errortext = "start"

        ' A performance percent-complete bar graph keeps its existing headings, and only errortext
        ' is reset.
        If majortypestring = "performance" And ptemplatename = "percentcompletebargraph" Then GoTo DONTSETTHEM
        Try
            temp1resource.SetDateHeading(1, "None", 0)
            temp1resource.SetDateHeading(2, "None", 0)
            temp1resource.SetDateHeading(3, "None", 0)
            temp1resource.SetDateHeading(4, "None", 0)
            ' The span is in whole days, and a zero span is treated as 200, which selects Monthly
            ' over Weekly. A 10-day span gives Weekly over Daily, and a 500-day span gives Yearly
            ' over quarterly.
            dayspan = DateDiff("d", ProjectStartDate, ProjectFinishDate)
            If dayspan = 0 Then
                dayspan = 200
            End If
            If dayspan <= 2 Then
                temp1resource.SetDateHeading(1, "Daily", 1)
                temp1resource.SetDateHeading(2, "Hourly", 1)
            ElseIf dayspan <= 14 Then
                temp1resource.SetDateHeading(1, "Weekly", 1)
                temp1resource.SetDateHeading(2, "Daily", 1)
            ElseIf dayspan <= 31 Then
                temp1resource.SetDateHeading(1, "Monthly", 1)
                temp1resource.SetDateHeading(2, "Daily", 1)
            ElseIf dayspan <= 200 Then
                temp1resource.SetDateHeading(1, "Monthly", 1)
                temp1resource.SetDateHeading(2, "Weekly", 1)
            ElseIf dayspan <= 1900 Then
                temp1resource.SetDateHeading(1, "Yearly", 3)
                temp1resource.SetDateHeading(2, "quarterly", 4)
            Else
                temp1resource.SetDateHeading(1, "Yearly", 3)
                temp1resource.SetDateHeading(2, "Custom", 1)
            End If
            ' The line count is read back from the chart as a string, so a reading of "2" becomes
            ' 3.
            If totaltasks >= 3 Then
                Dim linestring As String
                linestring = temp1resource.getnumberoflines
                totaltasks = SmartStringToInt(linestring, 1)
                If totaltasks < 3 Then totaltasks = 3
                If WhichMain <> "customtemplate" Then
                    ' Lines per page can only be lowered to the line count, never raised, and is
                    ' left alone for custom templates.
                    If LinesPerPage > totaltasks Then temp1resource.setlinesperpage(totaltasks)
                End If


            End If

        Catch ex As Exception
            Logerrormessage("E1", "setdateheadings")
        End Try

DONTSETTHEM:
        errortext = "finish"
        temp1resource = Nothing
    End Sub

    Sub Writeouttasks(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Dim fs As Object
        Dim a As Object
        Dim tool As String
        Try
            tool = Getregistrysetting("msprojectfilename", "none")
            FNname = "writeouttasks"
            errortext = "start"
            ' Errors in this block are ignored, and taskfilename keeps whatever value it held
            ' before.
            taskfilename = MakeTempFileName("txt")
        Catch ex As Exception

        End Try
        Logthis("In WriteOuttasks CreateObject ", "WriteOuttasks", ObjMilestones)


        fs = CreateObject("Scripting.FileSystemObject")
        ' Passing True makes CreateTextFile overwrite an existing file of the same name.
        a = fs.CreateTextFile(taskfilename, True)
        Logthis("In WriteOutResources, cycling through resources", "WriteOuttasks", ObjMilestones)
        Dim jjj As Integer
        For Each TS In ObjProject.Tasks

            ' A Nothing entry in the task collection jumps past the write to the next task.
            If TS Is Nothing Then GoTo L17888
            Try


                ' Str puts a leading space before a non-negative number, so unique ID 42 writes "
                ' 42,Name".
                a.Write(Str(TS.UniqueID) & "," & TS.Name & vbCrLf)

                If TS.UniqueID() = 400 Then

                    jjj = 1
                End If
            Catch ex As Exception

            End Try

L17888:
        Next

        Logthis("close file", "WriteOuttasks", ObjMilestones)


        a.Close()
        Logthis("In WriteOuttasks  ", "Normalexit", ObjMilestones)

    End Sub
    Function GetResourceName(ByVal ObjMilestones As Object) As String
        FNname = "getresourcename"
        errortext = "start"
        Dim temp1resource As Object
        ' If the call fails, the function returns a single space.
        GetResourceName = " "
        Dim datastring As String = " "
        Try
            temp1resource = ObjMilestones

            datastring = temp1resource.getresourcename()
            ' resourcename is shared module state that Overallocated also sets.
            resourcename = datastring
            temp1resource = Nothing
            errortext = "finish"
            GetResourceName = resourcename
        Catch ex As Exception
            Logerrormessage("1", "getresourcename")
        End Try
    End Function

End Module
