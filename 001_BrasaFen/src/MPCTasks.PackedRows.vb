Imports MSProject = Microsoft.Office.Interop.MSProject

Partial Module MPCTasks

    ''' <summary>
    ''' Gantt bars packed onto few rows: each task goes on the first row that is free by its start.
    ''' </summary>
    Public Sub PutOutTasksSpaceSaver(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        FNname = "PutOutTasksSpaceSaver"
        Call PutOutTasksPacked(True, ObjProject, ObjMilestones)
    End Sub

    ''' <summary>
    ''' Gantt bars in sequence: a task that starts after the previous one finished continues its
    ''' row, one that overlaps it starts a new row.
    ''' </summary>
    Public Sub PutOutTasksCompactSequential(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        FNname = "PutOutTasksCompactSequential"
        Call PutOutTasksPacked(False, ObjProject, ObjMilestones)
    End Sub

    ''' <summary>
    ''' Draws a start-to-finish bar for each kept non-summary task (the filters of PutOutTasks),
    ''' labelled with the start symbol text, on the row that the packing rule gives: with backfill
    ''' the first row whose last bar ends by the task's start, else the last row or a new one.
    ''' </summary>
    Private Sub PutOutTasksPacked(ByVal backfill As Boolean, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        Dim objtask As MSProject.Task
        Dim rowends As New List(Of Date)
        Dim row, k As Integer
        Dim uniqueidstring As String
        If LinesPerPage > 0 And LinesPerPage < 300 And WhichMain <> "customtemplate" Then ObjMilestones.setlinesperpage(LinesPerPage)
        ObjMilestones.SetSummaryBarDisplay(2)
        currenttask = 0
        For Each objtask In MPCWizMain.tasks
            If objtask Is Nothing Then Continue For
            If Checkforescapekey(ObjProject, ObjMilestones) = True Then Exit Sub
            Try
                If objtask.Summary = True Or objtask.Active = False Or objtask.OutlineLevel > useroutlinelevel Then Continue For
                If Len(SelectionFlag) > 3 And Not MPCMilespcaux.TaskSelectFlag(objtask) Then Continue For
                If backfill Then
                    row = rowends.FindIndex(Function(d) d <= CDate(objtask.Start)) + 1
                ElseIf rowends.Count > 0 AndAlso rowends(rowends.Count - 1) <= CDate(objtask.Start) Then
                    row = rowends.Count
                Else
                    row = 0
                End If
                If row = 0 Then
                    rowends.Add(CDate(objtask.Finish))
                    row = rowends.Count
                Else
                    rowends(row - 1) = CDate(objtask.Finish)
                End If
                currenttask = currenttask + 1
                Setthecurrentpagefortask(row, ObjMilestones)
                k = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(row), 0)
                uniqueidstring = GetTaskValue(objtask, projectrefreshvariable, ObjProject, ObjMilestones)
                ObjMilestones.AddSymbol(row, FormatTheDateStringShort(ObjMilestones, objtask.Start), 1, 1, k + 2, 0, 0, 0, Hour(objtask.Start), Minute(objtask.Start),
                    GetSymbolNoteorText(StartSymbolTextLine1, objtask, ObjProject, ObjMilestones), "", "", GetSymbolTagString(uniqueidstring, "start", StartSymbolTextLine1, "none", "none", "none"))
                ObjMilestones.AddSymbol(row, FormatTheDateStringShort(ObjMilestones, objtask.Finish), 2, 0, 0, 0, 0, 0, Hour(objtask.Finish), Minute(objtask.Finish),
                    GetSymbolNoteorText(FinishSymbolTextLine1, objtask, ObjProject, ObjMilestones), "", "", GetSymbolTagString(uniqueidstring, "finish", FinishSymbolTextLine1, "none", "none", FinishSymbolNoteField))
                ObjMilestones.setsymbolproperty(row, k + 1, "Percent1Override", objtask.PercentComplete)
                AddNoteToLastSymbolOnRow(ObjMilestones, row, GetSymbolNoteorText(FinishSymbolNoteField, objtask, ObjProject, ObjMilestones))
                CheckEarlyLateDates(objtask.Start)
                CheckEarlyLateDates(objtask.Finish)
            Catch ex As Exception
                Logerrormessage("E1", FNname)
            End Try
            Refreshstatusform("Task: " & currenttask, ObjMilestones)
        Next
        For row = 1 To rowends.Count
            ObjMilestones.sortsymbols(row)
        Next row
    End Sub

End Module
