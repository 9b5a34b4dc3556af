''' <summary>
''' Helpers for refreshing a chart object (ObjMilestones, late bound) from a Microsoft Project
''' schedule: they add Project tasks the chart lacks, write several mismatch reports, check whether
''' the chart carries any refresh tags, and reset its date range. AppendTasks drives the main path:
''' for each active, selected task it looks for the task's refresh ID in symbol tags and cell tags;
''' if the ID is not found, it either appends the task on a new row via AppendSingleTask or, in
''' merge mode 1, places it on an existing row via MergeSingleTaskOntoRow. Every report line goes
''' through WriteOutRefreshRecord, which appends it to the shared refreshstringxxx text and the log.
''' The module field lastmilestonetask is reloaded from getlastusedline at the start of each
''' scanning routine and advanced as rows are appended. ptemplatename, set by IsFileRefreshable from
''' the expanded schedule tag, selects the placement style in both the append and merge paths.
''' </summary>
Module MPCRefreshAux

    ''' <summary>
    ''' Highest chart row treated as in use. Each scanning routine reloads it from getlastusedline,
    ''' and AppendTasks increments it once per appended task so new tasks go on consecutive rows
    ''' below the existing ones.
    ''' </summary>
    Dim lastmilestonetask As Integer
    ''' <summary>
    ''' Comma-separated expanded schedule tag read by IsFileRefreshable; its fifth field, when
    ''' present, becomes ptemplatename.
    ''' </summary>
    Dim RefreshScheduleTag As String
    ''' <summary>
    ''' UBound of the split tag, so it is one less than the field count: a five-field tag gives 4.
    ''' </summary>
    Dim RefreshScheduleTagsize As Integer
    ''' <summary>
    ''' Count of tasks merged onto existing rows. AppendTasks sets it to zero, and
    ''' MergeSingleTaskOntoRow increments it only when placement succeeds.
    ''' </summary>
    Public nTasksMerged as integer

    ''' <summary>
    ''' Walks the project's Tasks collection once, using registry settings for the selection filter,
    ''' the match field and the merge mode. A task is skipped when its refresh ID already appears in
    ''' a symbol tag or in a cell tag of rows 1 to lastmilestonetask; otherwise it is merged or
    ''' appended. Any exception in the loop stops processing of the remaining tasks.
    ''' </summary>
    Public Sub AppendTasks(ObjProject As Microsoft.Office.Interop.MSProject.Project, ObjMilestones As Object)
        '========================================================
        Dim lastoblisttask As Integer

        Dim howmanytasks As Integer

        Dim tasksets As Microsoft.Office.Interop.MSProject.Tasks
        Dim tasksetcount As Integer

        Dim tasks As Microsoft.Office.Interop.MSProject.Task
        Dim taskcount As Integer
        Dim appendtaskscount As Integer


        Dim selectflag As String

        Dim taskmatchid As String
        Dim previoustaskmatchid As String
        Dim nRowNumber as Integer
        Dim sRowNumber1, sRowNumber2 as String

        ' Custom construct settings are loaded before any row is written, because both placement
        ' paths rely on them.
        Getcustomconstructsettings()


        appendflag = Getregistrysetting("appendflag", "none")
        iAppendMergeMode = GetregistrysettingInteger("iAppendMergeMode", 0)
        ' The task field that holds the target row number for merging falls back to number1 when
        ' the setting is empty or "none".
        AppendSymbologyRowNumberfield  = FixedUpText(Getregistrysetting("AppendSymbologyRowNumberfield", "number1"))
        If Len(AppendSymbologyRowNumberfield) < 1 OrElse AppendSymbologyRowNumberfield = "none" then _
            AppendSymbologyRowNumberfield  = "number1"
        nTasksMerged = 0

        ' Selects which task field identifies a task on both schedules; uniqueid is the default.
        projectrefreshvariable = FixedUpText(Getregistrysetting("projectrefreshvariable", "uniqueid"))

        lastmilestonetask = SmartStringToInt(ObjMilestones.getlastusedline, 1)

        ' nProjectTaskCount is a shared count set outside this routine; below 1, nothing is
        ' appended.
        Dim nTotalTasks as Integer = nProjectTaskCount
        If nTotalTasks < 1 Then Return

        previoustaskmatchid = " "

        bAppendingTasksDuringRefresh = True

        Try
            tasksets = ObjProject.Tasks
            tasksetcount = tasksets.Count

            ' Project's Tasks collection is indexed from 1 to Count.
            If tasksetcount > 0 Then 'this is not zero based
                For appendtaskscount = 1 To tasksetcount
                    tasks = tasksets.Item(appendtaskscount)
                    ' The shared SelectionFlag is reset to the append filter on every pass, before
                    ' TaskSelectFlag is consulted.
                    SelectionFlag = appendflag
                    If tasks.Active = False Then Continue For
                    ' Only a filter longer than three characters is applied, and the default
                    ' "none" (four characters) qualifies. A task that fails the filter is still
                    ' kept only when iAppendMergeMode and iAppendAllTasks are both 1.
                    If Len(SelectionFlag) > 3 Then
                        If Not TaskSelectFlag(tasks) Then
                            If (iAppendMergeMode <> 1) OrElse (iAppendAllTasks <> 1) Then Continue For
                        End If
                    End If

                    taskmatchid = Gettaskvalue(tasks, projectrefreshvariable, ObjProject, ObjMilestones)

                    Try
                        ' A result shorter than three characters means no symbol carries this ID.
                        ' An exception is treated the same way by setting a one-space result.
                        previoustaskmatchid = ObjMilestones.finduniqueidinsymbol(taskmatchid)
                    Catch ex As Exception
                        previoustaskmatchid = " "
                        logerrormessage("E1", "AppendTasks")
                    End Try

                    ' Because lastmilestonetask grows as tasks are appended, this scan also covers
                    ' rows added earlier in the same loop. A second task with the same ID is
                    ' therefore not appended twice.
                    If Not Isuniqueidoncelltag(taskmatchid, lastmilestonetask, ObjMilestones) Then
                        If Len(previoustaskmatchid) < 3 Then
                            If iAppendMergeMode = 1 Then
                                nRowNumber = 0
                                Try
                                    ' Only the text before the first comma is used, so "7, 12"
                                    ' gives row 7. Non-numeric text or a read failure leaves the
                                    ' row at 0.
                                    sRowNumber1 = Trim(Gettaskvalue(tasks, AppendSymbologyRowNumberfield, ObjProject, ObjMilestones) & "")
                                    If InStr(sRowNumber1, ",") > 0 Then sRowNumber1 = Trim(Split(sRowNumber1, ",")(0))
                                    If IsNumeric(sRowNumber1) Then nRowNumber = Val(sRowNumber1)
                                Catch ex As Exception
                                    nRowNumber = 0
                                End Try
                                ' The row must lie inside the rows already in use. For example,
                                ' with lastmilestonetask 10 and a field value of 12, the report
                                ' reads "Not merged (number1 = 12, rows 1-10): name".
                                If nRowNumber < 1 OrElse nRowNumber > lastmilestonetask Then
                                    sRowNumber1 = "Not merged (" & AppendSymbologyRowNumberfield & " = " & nRowNumber & ", rows 1-" & lastmilestonetask & "): " & tasks.Name
                                    WriteOutRefreshRecord(sRowNumber1, ObjMilestones)
                                Else
                                    MergeSingleTaskOntoRow(tasks, nRowNumber, ObjProject, ObjMilestones)
                                End If
                            Else
                                ' Append mode takes the next free row. With 10 rows in use, the
                                ' first new task goes on row 11 and the next on row 12.
                                ' currenttask is shared with AppendSingleTask, which writes at
                                ' that row.
                                lastmilestonetask = lastmilestonetask + 1
                                currenttask = lastmilestonetask

                                AppendSingleTask(tasks, currenttask, ObjProject, ObjMilestones)
                            End If
                        End If
                    End If
                Next 'on outline level or uniqueid list
            End If

        Catch ex As Exception

            ' Reaching this handler abandons every task after the one that failed.
            logerrormessage("E1", "AppendTasks")

            Return
        End Try

    End Sub

    ''' <summary>
    ''' Reports every symbol on rows 1 to the last used line whose automationint property is 4, the
    ''' value the header describes as tagged to an inactive task. Each hit gives one line with the
    ''' row, symbol index, date and tag. Only when there are no hits does the routine write the
    ''' closing message and separator.
    ''' </summary>
    Public Sub ReportMilestonesNotActive(ObjMilestones As Object)

        '=======================================================
        Dim linetotal As Integer
        Dim howmanysymbols As Integer
        Dim symboltag As String
        Dim misscount As Integer = 0
        Dim symcount As Integer
        Dim symboltype As Integer

        'set up report
        Dim svalue As String
        Dim svalue2 As String
        Dim baseline As String

        WriteOutRefreshRecord("------------------------------------", ObjMilestones)
        WriteOutRefreshRecord("Symbols tagged to tasks marked Inactive: ", ObjMilestones)
        Logthis2("------------------------------------", ObjMilestones)
        Logthis2("Symbols tagged to tasks marked Inactive", ObjMilestones)

        With ObjMilestones
            ' The row range is refreshed from the chart here rather than taken from any earlier
            ' routine.
            lastmilestonetask = SmartStringToInt(.getlastusedline, 1)

            For linetotal = 1 To lastmilestonetask
                howmanysymbols = .getnumberofsymbolsinline(linetotal)
                If howmanysymbols > 0 Then
                    For symcount = 1 To howmanysymbols
                        symboltype = .getsymbolproperty(linetotal, symcount, "automationint")
                        If symboltype = 4 Then
                            svalue = "Row: " & linetotal
                            baseline = .getsymbolproperty(linetotal, symcount, "SymbolTag")
                            svalue2 = .getsymbolproperty(linetotal, symcount, "date")
                            svalue2 = " Sym: " & symcount & " date: " & svalue2 & " tag: " & baseline & " "
                            svalue = svalue & svalue2

                            misscount = misscount + 1
                            WriteOutRefreshRecord(svalue, ObjMilestones)
                            Logthis2(svalue, ObjMilestones)
                        End If
                    Next 'symbol count
                End If
            Next 'linetotal

        End With

        If misscount > 0 Then

        Else
            baseline = "No symbols tagged to Project tasks marked inactive"
            WriteOutRefreshRecord(baseline, ObjMilestones)
            baseline = "------------------------------------"
            WriteOutRefreshRecord(baseline, ObjMilestones)
            baseline = " "
            WriteOutRefreshRecord(baseline, ObjMilestones)
            Logthis2("No symbols tagged to Project tasks marked inactive", ObjMilestones)
            Logthis2("------------------------------------", ObjMilestones)
            Logthis2(" ", ObjMilestones)
        End If

    End Sub

    ''' <summary>
    ''' Lists, row by row, the symbols whose SymbolTag is shorter than two characters, leaving out
    ''' those whose toolbox usage is status or comment. The qualifying symbols of one row are joined
    ''' into a single line, and that line is written only if the row had at least one. ObjProject is
    ''' not read.
    ''' </summary>
    Public Sub ReportMilestonesSymbolsNotTagged(ObjProject As Microsoft.Office.Interop.MSProject.Project, ObjMilestones As Object)
        '=======================================================
        Dim linetotal As Integer
        Dim howmanysymbols As Integer
        Dim symboltag As String
        Dim misscount = 0
        Dim symcount As Integer

        'set up report
        Dim svalue As String
        Dim svalue2 As String
        Dim baseline As String
        Dim custompagecount As String
        Dim customlinenumber As String
        Dim customsymbolnumber As String
        Dim symbolnopagecount As Integer
        Dim symbolnousage As String
        Dim tagsymboldate As String
        Dim symbolcount As Integer

        WriteOutRefreshRecord("------------------------------------------------------------------------", ObjMilestones)
        WriteOutRefreshRecord("  ", ObjMilestones)
        WriteOutRefreshRecord("Symbols not tagged", ObjMilestones)
        Logthis2("------------------------------------------------------------------------", ObjMilestones)
        Logthis2("  ", ObjMilestones)
        Logthis2("Symbols not tagged", ObjMilestones)
        With ObjMilestones
            lastmilestonetask = SmartStringToInt(.getlastusedline, 1)

            For linetotal = 1 To lastmilestonetask
                howmanysymbols = .getnumberofsymbolsinline(linetotal)
                If howmanysymbols > 0 Then
                    symbolcount = 0
                    svalue = "Row: " & linetotal
                    For symcount = 1 To howmanysymbols
                        baseline = .getsymbolproperty(linetotal, symcount, "Symboltag")
                        If Len(baseline) < 2 Then
                            ' The SymbolType value is used as the toolbox index for looking up the
                            ' symbol's usage.
                            symbolnopagecount = .getsymbolproperty(linetotal, symcount, "SymbolType")
                            baseline = .getsymbolproperty(linetotal, symcount, "SymbolText", 1)

                            symbolnousage = .gettoolboxsymbolproperty(symbolnopagecount, "Usage")
                            tagsymboldate = .getsymbolproperty(linetotal, symcount, "date")
                            baseline = LCase(symbolnousage)
                            ' Usage is compared in lower case, so "Status" and "STATUS" are both
                            ' excluded.
                            If baseline <> "status" And baseline <> "comment" Then

                                ' Entries are appended straight after "Row: n" with no separator,
                                ' for example "Row: 3Sym: 1date: d type: Task Sym: 2date: ...".
                                svalue2 = "Sym: " & symcount & "date: " & tagsymboldate & " type: " & symbolnousage & " "
                                svalue = svalue & svalue2
                                misscount = misscount + 1
                                symbolcount += 1
                            End If
                        End If
                    Next 'symbol count
                    ' Only qualifying symbols increment symbolcount, so a row whose untagged
                    ' symbols are all status or comment is not printed.
                    If symbolcount > 0 Then
                        WriteOutRefreshRecord(svalue, ObjMilestones)
                        Logthis2(svalue, ObjMilestones)
                    End If
                End If
            Next 'linetotal
        End With

        If misscount = 0 Then
            WriteOutRefreshRecord("No symbols were found which were not tagged.", ObjMilestones)
            Logthis2("No symbols were found which were not tagged.", ObjMilestones)
        End If

    End Sub

    ''' <summary>
    ''' Lists active Project tasks whose refresh ID appears in neither a symbol tag nor a cell tag.
    ''' When iRefreshOnlyVisibleTasks is 1 the passed task set is scanned; otherwise every project
    ''' task is scanned. Progress is shown on the status line for each active task, and a closing
    ''' line is written when nothing was reported.
    ''' </summary>
    Public Sub ReportProjectTasksNotMatched(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object, ByVal currenttaskset As Microsoft.Office.Interop.MSProject.Tasks)

        Dim howmanytasks As Integer
        Dim tasksets As Microsoft.Office.Interop.MSProject.Tasks
        Dim tasksetcount As Integer
        Dim tasks As Microsoft.Office.Interop.MSProject.Task
        Dim taskcount As Integer
        Dim taskmatchid As String
        Dim previoustask As String
        Dim commpagecount As Integer
        Dim commlinecount As Integer
        Dim commsymbolcount As Integer
        Dim commomytext As String
        Dim projectname As String
        Dim nPctDone As Integer, nPctOnRefresh As Integer
        Dim sProject1 As String, sProject2 As String
        Dim sProjectMatch As String
        Dim i As Integer

        projectname = UCase(ObjProject.Name)
        WriteOutRefreshRecord("------------------------------------", ObjMilestones)
        WriteOutRefreshRecord("Tasks in Microsoft Project schedule:  " & projectname & "  which are not on the Milestones schedule:", ObjMilestones)
        WriteOutRefreshRecord(" ", ObjMilestones)
        Logthis2("------------------------------------", ObjMilestones)
        Logthis2("Tasks in Microsoft Project schedule:  " & projectname & "  which are not on the Milestones schedule:", ObjMilestones)
        Logthis2(" ", ObjMilestones)

        projectrefreshvariable = FixedUpText(Getregistrysetting("projectrefreshvariable", "uniqueid"))

        lastmilestonetask = SmartStringToInt(ObjMilestones.getlastusedline, 1)

        Dim nTotalTasks as Integer = nProjectTaskCount
        If nTotalTasks < 1 Then Return


        Try

            i = 0
            tasksets = currenttaskset
            ' The empty Then branch keeps currenttaskset; any other setting replaces it with the
            ' whole project's tasks.
            If iRefreshOnlyVisibleTasks = 1 Then
            Else
                tasksets = ObjProject.Tasks
            End If
            tasksetcount = tasksets.Count
            commpagecount = tasksetcount
            howmanytasks = tasksetcount

            sProject2 = " "

            If tasksetcount > 0 Then
                For taskcount = 1 To tasksetcount 'this is not zero based
                    tasks = tasksets.Item(taskcount)
                    If tasks.Active = False Then Continue For

                    ' The division gives a Double that is rounded when stored in an Integer: task
                    ' 3 of 8 is 37.5, which is stored as 38. The clamp covers a set larger than
                    ' nProjectTaskCount.
                    nPctOnRefresh = taskcount / nTotalTasks * 100
                    nPctDone = nPctOnRefresh
                    If nPctDone > 100 Then nPctDone = 100
                    MilesSetStatusMessage("Checking for Project Tasks Not Matched:" & nPctDone & "%", "", "", ObjMilestones)
                    MilesSetStatusMessage("Pass 3-Task:" & taskcount & " of:" & howmanytasks & " " & nPctDone & "%", "", "", ObjMilestones)

                    tasks = tasksets.Item(taskcount)
                    sProject2 = Gettaskvalue(tasks, "name", ObjProject, ObjMilestones)
                    sProject1 = Gettaskvalue(tasks, projectrefreshvariable, ObjProject, ObjMilestones)
                    ' nPctDone is reused from here on to hold the task's unique ID for the report
                    ' text.
                    nPctDone = Gettaskvalue(tasks, "uniqueid", ObjProject, ObjMilestones)
                    ' A blank refresh ID is replaced by one space before the lookups.
                    If Len(sProject1) < 1 Then sProject1 = " "

                    Try
                        sProjectMatch = ObjMilestones.finduniqueidinsymbol(sProject1)

                    Catch ex As Exception
                        sProjectMatch = " "
                        logerrormessage("E1", "ReportProjectTasksNotMatched")
                    End Try
                    ' As in AppendTasks, a miss on symbol tags advances lastmilestonetask and
                    ' currenttask before the cell-tag search, so that search extends one row
                    ' further for each such task.
                    If Len(sProjectMatch) < 3 Then

                        lastmilestonetask = lastmilestonetask + 1
                        currenttask = lastmilestonetask

                        If Not Isuniqueidoncelltag(sProject1, lastmilestonetask, ObjMilestones) Then
                            ' When the refresh field is uniqueid, the refresh ID is left out of
                            ' the line because it would repeat the unique ID.
                            If LCase(projectrefreshvariable) = "uniqueid" Then
                                commomytext = "Project row: " & taskcount & " Unique ID: " & nPctDone & " Name: " & sProject2
                            Else
                                commomytext = "Project row: " & taskcount & " Refresh ID: " & sProject1 & " Unique ID: " & nPctDone & " Name: " & sProject2
                            End If
                            i += 1
                            WriteOutRefreshRecord(commomytext, ObjMilestones)
                            Logthis2(commomytext, ObjMilestones)
                        End If
                    End If
                Next 'on outline level or uniqueid list
                ' i counts the lines written; at zero, the closing message is written instead.
                If i = 0 Then
                    sProject2 = "No unmatched active tasks."
                    WriteOutRefreshRecord(sProject2, ObjMilestones)
                    Logthis2("No unmatched active tasks.", ObjMilestones)
                End If
            End If

        Catch ex As Exception

            logerrormessage("E1", "AppendTasks")

            Return
        End Try
    End Sub

    ''' <summary>
    ''' Compares the ID case-insensitively with the tag of cells 1 to 20 on every row from 1 to
    ''' LastMilestoneTask and returns True at the first equal tag. The scan cost is rows times 20
    ''' getcelltag calls.
    ''' </summary>
    Public Function Isuniqueidoncelltag(Textuniqueid As String, LastMilestoneTask As Integer, objMilestones As Object) As Boolean
        '=============================================================================================================
        Dim foundmatch As Boolean = False
        Dim ismatched As Boolean


        Dim linecount As Integer
        Dim cellcount As Integer
        Dim celltext As String
        Dim tagid As String


        With objMilestones
            For linecount = 1 To LastMilestoneTask

                For cellcount = 1 To 20
                    '========================================================================================================
                    tagid = .getcelltag(linecount, cellcount)

                    If LCase(Textuniqueid) = LCase(tagid) Then
                        Isuniqueidoncelltag = True
                        Exit Function
                    End If

                Next 'on cells
            Next 'line count

        End With
        Isuniqueidoncelltag = False
        Return Isuniqueidoncelltag
    End Function

    ''' <summary>
    ''' A String argument that is Nothing makes TypeName return "Nothing", which takes the
    ''' Smartstringtodouble branch; any other string is returned unchanged.
    ''' </summary>
    Private Function Correctedstring(ByRef invar As String) As String
        '==============================================================
        'fn name = function name
        FNname = "correctedstring"
        Dim vartype As String
        vartype = TypeName(invar)
        If vartype = "String" Then
            Correctedstring = invar
        Else
            Correctedstring = Smartstringtodouble(invar)
        End If

    End Function

    ''' <summary>
    ''' Returns True as soon as any cell (1 to 20) on any line has a non-empty tag, or any symbol
    ''' has a SymbolTag longer than three characters. It returns False for a chart with no lines or
    ''' with nothing tagged. It also parses the expanded schedule tag and, when that tag has at
    ''' least five fields, stores the fifth in ptemplatename.
    ''' </summary>
    Public Function IsFileRefreshable(objMilestones As Object) As Boolean
        '================================================================
        Dim tbaseline As Integer
        Dim tline As String
        Dim tnumberoflines As Integer
        Dim tlinecount As Integer
        Dim tonechecker As String
        Dim tcellcount As Integer
        Dim tconetest As String
        Dim lastline As Integer
        Dim lastcellpresent As Integer
        Dim thistags As String


        IsFileRefreshable = True

        FNname = "gettag"
        RefreshScheduleTag = objMilestones.getexpandedscheduletag

        ' Tags shorter than three characters are ignored and leave ptemplatename unchanged. For
        ' example, "a,b,c,d,roadmap" gives UBound 4 and sets ptemplatename to "roadmap".
        If Len(RefreshScheduleTag) >= 3 Then
            refreshsplitinfo = Split(RefreshScheduleTag, ",")
            Logthis("FN:Gettag, info: ", RefreshScheduleTag, objMilestones)
            RefreshScheduleTagsize = UBound(refreshsplitinfo)
            If RefreshScheduleTagsize > 3 Then
                ptemplatename = refreshsplitinfo(4)
            End If
        End If
        '============================================================================
        tbaseline = objMilestones.getnumberoflines
        If tbaseline < 1 Then
            IsFileRefreshable = False
            Exit Function
        End If

        ' Called before the cell scan, which reads 20 cells per line.
        objMilestones.use20columns()
        For tlinecount = 1 To tbaseline
            For tcellcount = 1 To 20
                tonechecker = objMilestones.getcelltag(tlinecount, tcellcount)
                If Len(tonechecker) > 0 Then
                    Exit Function 'ok cell has a tag on it
                End If
            Next

            ' tbaseline is reused as the symbol count. The For loop limit on the lines was fixed
            ' when the loop began, so this does not shorten the line scan.
            tbaseline = objMilestones.GetNumberOfSymbolsInLine(tlinecount)
            If tbaseline > 0 Then

                For tcellcount = 1 To tbaseline
                    thistags = objMilestones.getsymbolproperty(tlinecount, tcellcount, "SymbolTag")
                    If Len(thistags) > 3 Then
                        Exit Function
                    End If

                Next
            End If

        Next 'linecount

        IsFileRefreshable = False

    End Function

    ''' <summary>
    ''' Does nothing when ResetDates is 0, and in refresh interfaces unless ResetDates is 1.
    ''' newenddate becomes the earliest of the project finish and all symbol dates, and newstartdate
    ''' the latest of the project start and all symbol dates. These go to setstartandenddates as
    ''' first and second arguments. For example, with a start on day 10, a finish on day 50 and
    ''' symbols on days 5 and 60, the call receives day 5 and then day 60.
    ''' </summary>
    Public Sub RecomputeDateRangesx(ObjProject As Microsoft.Office.Interop.MSProject.Project, ObjMilestones As Object)

        FNname = "RecomputeDateRanges"
        Dim newenddate As DateTime
        Dim newstartdate As DateTime
        Dim enddate2 As Date
        Dim isnewenddate As Boolean = False
        Dim datecount As Integer = 0
        Dim linecount As Integer
        Dim symcount As Integer

        If ResetDates = 0 Then Exit Sub

        If InStr(ProjectInterfaceType, "refresh") > 0 Then
            If ResetDates <> 1 Then Exit Sub
        End If
        newenddate = ProjectFinishDate
        newstartdate = ProjectStartDate

        Dim lastline As Integer = SmartStringToInt(ObjMilestones.GetNumberOfLines, 1)
        Dim numberofsymbols As Integer

        Try
            ' Exit Try with no lines leaves datecount at 0, so the fallback block below handles
            ' the empty chart.
            If lastline < 1 Then Exit Try
            For linecount = 1 To lastline
                numberofsymbols = SmartStringToInt(ObjMilestones.GetNumberOfSymbolsInLine(linecount), 1)

                If numberofsymbols > 0 Then
                    For symcount = 1 To numberofsymbols
                        enddate2 = ObjMilestones.GetSymbolproperty(linecount, symcount, "date")
                        ' DateDiff with "d" counts calendar-day boundaries, so a symbol on the
                        ' same day as the current bound changes nothing and adds nothing to
                        ' datecount.
                        If DateDiff("d", enddate2, newenddate) > 0 Then
                            newenddate = enddate2
                            datecount = datecount + 1
                        End If
                        If DateDiff("d", enddate2, newstartdate) < 0 Then
                            newstartdate = enddate2
                            datecount = datecount + 1
                        End If
                    Next
                End If

            Next

        Catch ex As Exception
            logerrormessage("E1", "RecomputeDateRanges")
        End Try


        ' datecount counts bound changes. The chart is updated from symbol dates only if at least
        ' one changed, and the Exit Sub keeps the fallback from overwriting that update.
        If datecount <> 0 Then
            Try

                ObjMilestones.setstartandenddates(FormatTheDateStringShort(ObjMilestones, newenddate), FormatTheDateStringShort(ObjMilestones, newstartdate))
                ObjMilestones.Refresh()

            Catch ex As Exception
                logerrormessage("E2", "RecomputeDateRanges")
            End Try
            Exit Sub
        End If

        Try
            ' The fallback applies only to an empty chart, which gets the project start first and
            ' the finish second. A chart with lines whose dates changed no bound is left as it
            ' was.
            If lastline < 1 Then
                newenddate = ProjectStartDate
                newstartdate = ProjectFinishDate

                ObjMilestones.setstartandenddates(FormatTheDateStringShort(ObjMilestones, newenddate), FormatTheDateStringShort(ObjMilestones, newstartdate))

                ObjMilestones.Refresh()

            End If
        Catch ex As Exception
            logerrormessage("E3", "RecomputeDateRanges")

        End Try
    End Sub

    ''' <summary>
    ''' MakeReport is forced to 1, so every call appends a line break and the text to the shared
    ''' refreshstringxxx and also logs it. Each record, including the first, therefore begins with a
    ''' line break.
    ''' </summary>
    Public Sub WriteOutRefreshRecord(ByRef refreshstring As String, ObjMilestones As Object)
        '============================================
        'fn name = writeoutrefreshrecord
        FNname = "writeoutrefreshrecord"

        Try
            MakeReport = 1
            If MakeReport = 1 Then
                refreshstringxxx = refreshstringxxx & vbCrLf & refreshstring
                Logthis2(refreshstring, ObjMilestones)
            End If
        Catch ex As Exception
            logerrormessage("E1", "writeoutrefreshrecord")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Places a task on an existing chart row. currenttask is set to that row so downstream
    ''' placement writes there. For the codedsymbolsandbars template, any of its three field names
    ''' that is still empty is first filled from the registry, and success comes from
    ''' PlaceCodedSymbolsAndBarsTask. Any other template uses custom symbology and counts as success
    ''' unless an exception occurs.
    ''' </summary>
    Public Sub MergeSingleTaskOntoRow(ByRef tasksin As Microsoft.Office.Interop.MSProject.Task, row As Integer, Objproject As Microsoft.Office.Interop.MSProject.Project, Objmilestones As Object)
        '=============================================================================
        Dim success As Boolean = False
        Dim msg As String

        Try
            FNname = "MergeSingleTaskOntoRow"
            currenttask = row

            Select Case FixedUpText(ptemplatename & "")
                Case "codedsymbolsandbars"
                    If Len(Trim(codedsymbolsandbarsRowNumber & "")) < 1 Then codedsymbolsandbarsRowNumber  = Getregistrysetting("codedsymbolsandbarsrownumber", "number1")
                    If Len(Trim(codedsymbolsandbarsSymbology & "")) < 1 Then codedsymbolsandbarsSymbology    = Getregistrysetting("codedsymbolsandbarssymbology", "number2")
                    If Len(Trim(codedsymbolsandbarsToolbox & "")) < 1 Then codedsymbolsandbarsToolbox        = Getregistrysetting("codedsymbolsandbarstoolbox", "number3")
                    success = PlaceCodedSymbolsAndBarsTask(tasksin, FixedUpText(projectrefreshvariable), Objproject, Objmilestones)
                Case Else
                    Getcustomconstructsettings()
                    PutOutSingleRowOfCustomSymbology(tasksin, row, Objproject, Objmilestones)
                    success = True
            End Select


        Catch ex As Exception
            msg = "E1 " & ex.Message
            logerrormessage(msg, "MergeSingleTaskOntoRow")
        End Try

        ' The outcome is reported after the Try, so a task whose placement threw still gets a "Not
        ' merged" line. That line names the field held in codedsymbolsandbarsSymbology.
        If success Then 
            nTasksMerged = nTasksMerged + 1
            msg = "Merged onto row " & row & ": " & tasksin.Name
        Else
            msg = "Not merged (no usable symbology in " & codedsymbolsandbarsSymbology & "): " & tasksin.Name
        End If
        WriteOutRefreshRecord(msg, Objmilestones)

    End Sub

    ''' <summary>
    ''' Writes one Project task onto the chart row held in the shared currenttask, which AppendTasks
    ''' sets to the new row before calling. The steps are cell tags, then the outline level (refresh
    ''' interfaces outside merge mode only), the hyperlink, the symbology and the page number.
    ''' nTasksAppended is incremented only if the steps before it succeed.
    ''' </summary>
    Public Sub AppendSingleTask(ByRef tasksin As Microsoft.Office.Interop.MSProject.Task, ByRef taskno As Integer, Objproject As Microsoft.Office.Interop.MSProject.Project, Objmilestones As Object)
        'objproject will refresh tags in symbols on milestones chart
        '===========================================================
        Dim temptagno As String
        Dim temptagnoa As String
        Dim placedrowtaskoutline As Integer

        With Objmilestones

        End With

        Try
            FNname = "AppendSingleTask"
            errortext = "start, taskno: " & taskno
            ' errortext tracks the current step so failures can be placed; it is set to "finish"
            ' on every exit after this point.
            currentpage = SmartStringToInt(Objmilestones.getcurrentpage, 1)

        Catch ex As Exception
            logerrormessage("E1", "AppendSingleTask")
        End Try

        If taskno < 2 Then
        End If

        Try
            If tasksin Is Nothing Then
                errortext = "finish"
                Exit Sub
            End If
            placedrowtaskoutline = tasksin.OutlineLevel
            ' useroutlinelevel is raised to the deepest outline level appended so far and is never
            ' lowered here.
            If placedrowtaskoutline > useroutlinelevel Then
                useroutlinelevel = placedrowtaskoutline
            End If

        Catch ex As Exception
            logerrormessage("E2", "AppendSingleTask")
        End Try

        Try


            temptagno = Gettaskvalue(tasksin, (projectrefreshvariable), Objproject, Objmilestones)
            errortext = "PutCell 1"
            ' Parentheses around currenttask pass a copy, so the callee cannot change the shared
            ' row even if its parameter is ByRef.
            Putouttaskcelltags((currenttask), tasksin, Objproject, Objmilestones)


            ' Matches any interface type starting with "refr" in any case. Merge mode skips the
            ' outline fix.
            If LCase(Left(ProjectInterfaceType, 4)) = "refr" And iAppendMergeMode <> 1 Then
                SetFixOutlineLevel((currenttask), tasksin.OutlineLevel, Objproject, Objmilestones)
                lastoutlinelevel = tasksin.OutlineLevel

            End If
            hyperlinkstring = tasksin.HyperlinkAddress
            ' Address text of three characters or fewer is treated as no hyperlink.
            If Len(hyperlinkstring) > 3 Then
                Objmilestones.SetTasklineHyperlink(currenttask, hyperlinkstring)
            End If


            ptemplatename = FixedUpText(ptemplatename)
            ' Roadmap templates write at taskno as passed. Other templates first copy currenttask
            ' into taskno, and because taskno is ByRef this also updates the caller's variable.
            If Left(ptemplatename, 7) = "roadmap" Then
                PutOutRoadMap(tasksin, taskno, Objproject, Objmilestones)
            Else
                taskno = currenttask
                Getcustomconstructsettings()
                PutOutSingleRowOfCustomSymbology(tasksin, taskno, Objproject, Objmilestones)
                PutOutColumnValues(tasksin, taskno, Objproject, Objmilestones)
            End If
            nTasksAppended = nTasksAppended + 1

            Try
                ' A page-number failure is logged separately, so the task still counts as
                ' appended.
                Setcorrectpagenumber(taskno, Objmilestones)

            Catch ex As Exception
                logerrormessage("E3", "AppendSingleTask")
            End Try

        Catch ex As Exception
            ' A failure in any earlier step lands here before nTasksAppended is incremented, so
            ' the task is not counted.
            logerrormessage("E4", "AppendSingleTask")
            errortext = "finish"
            Exit Sub
        End Try
        temptagno = Gettaskvalue(tasksin, projectrefreshvariable, Objproject, Objmilestones)

        errortext = "finish"

    End Sub

End Module
