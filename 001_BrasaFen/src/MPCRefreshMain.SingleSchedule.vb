' Refreshes one milestones schedule held in Objmilestones from a Microsoft Project plan, matching
' each Project task to schedule symbols by the task field named in projectrefreshvariable. Setup
' resets the per-schedule counters, scans for issues and sets schedule modes. Two passes then run
' over the same task set: the first calls Refreshfoundtasks for dates and the second calls
' RefreshFoundTasksBaseline for baselines. Afterwards it marks tagged symbols with no match, can
' append new tasks, writes value sets and reports, and adds dateschanged to multiNsymbolsChanged.
' Module-level state such as tsk, refreshoutputstring and the counters is shared with the called
' routines, and many steps branch on whether ProjectInterfaceType contains "multi".
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.MSProject
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Runtime.InteropServices
Imports System.Threading

Partial Module MPCRefreshMain
    ''' <summary>
    ''' Objmilestones is late-bound (As Object), so each member call on it is resolved at run time,
    ''' and a misspelt member fails only when that line runs.
    ''' </summary>
    Public Sub RefreshASingleMilestonesSchedule(Objproject As Project, Objmilestones As Object)

        Dim iMilestonesLines As Integer
        Dim iProjectTasks As Integer
        Dim sbartext As String
        Dim sbartext2 As String
        Dim formatdate As Integer
        Dim nstatusbarcounter As Integer
        Dim nstatusbarpercent As Double
        Dim nintstatusbarpercent As Integer
        Dim nsymbolCount As Integer
        Dim isymbolCount As Integer

        ' The status form is shown and placed before any work starts, so the progress messages
        ' sent through MilesSetStatusMessage have somewhere visible to appear.
        formstatusformx.Show()
        MoveTheForm(formstatusformx)
        ' Counted and reported for this schedule only (a refresh list adds the counts up in
        ' multiNsymbolsChanged), so each changed task gets its heading again.
        dateschanged = 0
        nTasksAppended = 0
        nTasksMerged = 0
        refreshreportlastUniqueID = ""

        ' The plan's start and finish are stored in module-level fields before any refresh routine
        ' below is called.
        ProjectStartDate = CDate(Objproject.Start)
        ProjectFinishDate = CDate(Objproject.Finish)

        ScanScheduleForIssues(Objproject, Objmilestones)

        Objmilestones.setlastusedmppfile(Objproject.FullName)

        ' Only the value 1 turns highlighting on; every other value of highlightchangeddates
        ' stores 0.
        If highlightchangeddates = 1 Then
            Objmilestones.setmiscproperty("HighlightMarkedSymbols", 1)
        Else
            Objmilestones.setmiscproperty("HighlightMarkedSymbols", 0)
        End If

        Dim acolname As String
        Try
            Logthis("getting Project task count", "RefreshASingleMilestonesSchedule", Objmilestones)
            ' If reading Tasks.Count throws, the count becomes 0. That count is the denominator of
            ' the progress percentage until a selection count replaces it.
            nProjectTaskCount = SmartStringToInt(Objproject.Tasks.Count, 0)
        Catch ex As Exception
            nProjectTaskCount = 0
            Dim sErrorNumberString As String = "0.2"
            Logerrormessage(sErrorNumberString, "RefreshASingleMilestonesSchedule")
        End Try

        ' When the registry holds no value, tasks are matched by "uniqueid".
        projectrefreshvariable = Getregistrysetting("projectrefreshvariable", "uniqueid")

        ' A result of 0 means there is no obsolete-symbol index, and every later use checks for a
        ' value greater than 0 first.
        obsoletesymbolindex = Unusedsymbol(Objmilestones)

        Logthis("getting Milestones task count", "RefreshASingleMilestonesSchedule", Objmilestones)
        Try
            ' Each row's changed flag, from 1 up to the line count, is cleared before refreshing.
            ' If the call throws, the line count becomes 0, and the check at 128 then skips both
            ' passes.
            iMilestonesLines = SmartStringToInt(Objmilestones.getnumberoflines(), 1)
            For isymbolCount = 1 To iMilestonesLines
                bThisTaskChanged(isymbolCount) = False
            Next
        Catch ex As Exception
            iMilestonesLines = 0
            Dim sErrorNumberString As String = "0.3"
            Logerrormessage(sErrorNumberString, "RefreshASingleMilestonesSchedule")
        End Try


        sbartext = "Project task count: " & CStr(nProjectTaskCount) & " " _
                  & "Milestones task count: " & CStr(iMilestonesLines)
        WriteOutRefreshRecord(sbartext, Objmilestones)

        sbartext = "Refreshing with: " & projectrefreshvariable
        WriteOutRefreshRecord(sbartext, Objmilestones)

        Logthis("Project task count: " & CStr(nProjectTaskCount) & " " _
                    & "Milestones task count: " & CStr(iMilestonesLines),
                    "RefreshASingleMilestonesSchedule", Objmilestones)
        Logthis(" Refreshing with: " & projectrefreshvariable, " ", Objmilestones)


        ' The results header goes to the refresh record and to the Logthis2 log.
        ' refreshoutputstring is then reused for each following message.
        refreshoutputstring = "Refresh Results " & vbCrLf & " " & vbCrLf
        Logthis(" 102", "RefreshASingleMilestonesSchedule", Objmilestones)
        WriteOutRefreshRecord(refreshoutputstring, Objmilestones)
        Logthis2(refreshoutputstring, Objmilestones)
        refreshoutputstring = "Refreshing with: " & UCase(Objproject.Name) & " " _
                 & vbCrLf & " " & vbCrLf
        MilesSetStatusMessage(refreshoutputstring, "", "", Objmilestones)
        WriteOutRefreshRecord(refreshoutputstring, Objmilestones)
        Logthis2(refreshoutputstring, Objmilestones)

        Logthis2("Refreshing " & UCase(MilestonesFileName) & " with: " _
                & UCase(Objproject.Name), Objmilestones)

        Logthis2("  ", Objmilestones)

        Logthis("Refreshing " & UCase(MilestonesFileName) & " with: " _
                & UCase(Objproject.Name), " ", Objmilestones)

        Logthis("  ", "  ", Objmilestones)

        ' MilestonesFileName is re-read from the registry at this point, so the two log lines
        ' above use the value it held before this call.
        MilestonesFileName = Getregistrysetting("RefreshMilestonesFileName", " ")

        refreshoutputstring = "Refreshing Milestones Professional file: " & MilestonesFileName & " " & vbCrLf
        WriteOutRefreshRecord(refreshoutputstring, Objmilestones)
        Logthis2(refreshoutputstring, Objmilestones)

        ' chartcreationversion is raised to at least 9. For example, 7 becomes 9 and 10 stays 10.
        If chartcreationversion < 9 Then
            chartcreationversion = 9
        End If

        ' The escape state is cleared before the task loops. Those loops poll Checkforescapekey
        ' and leave the sub as soon as it returns True.
        Objmilestones.ResetEscapeKey()

        Logthis(" 105", "RefreshASingleMilestonesSchedule", Objmilestones)
        formatdate = GetDateFormat(Objmilestones)

        ' Status symbols are deleted only when RefreshPC and SetIndividualPercentComplete are both
        ' 1. The next line deletes them in every multi mode whatever these settings are.
        If RefreshPC = 1 Then
            If SetIndividualPercentComplete = 1 Then
                Objmilestones.DeleteAllStatusSymbols()
            End If
        End If

        If InStr(ProjectInterfaceType, "multi") > 0 Then Objmilestones.DeleteAllStatusSymbols()

        ' A schedule with no lines skips the passes and goes straight to value sets and reports,
        ' and selectedtasks is then still Nothing when it reaches ReportProjectTasksNotMatched.
        If iMilestonesLines < 1 Then
            GoTo refreshiscomplete
        End If

        Logthis(" 106", "RefreshASingleMilestonesSchedule", Objmilestones)

        If RefreshDependentSymbols = 1 Then
            Objmilestones.SetAutomationDependencyMode("on")
            Objmilestones.SetMiscProperty("DependencyMode", 1)
        Else
            Objmilestones.SetAutomationDependencyMode("off")
        End If

        Objmilestones.use20columns()


        Logthis(" 107", "RefreshASingleMilestonesSchedule", Objmilestones)
        bdynamicrollup = False
        ' Both conditions must hold. Any other type or template leaves bdynamicrollup False for
        ' this run.
        If majortypestring = "codedsummary" And ptemplatename = "dynamicrollup" Then
            bdynamicrollup = True
        End If

        ' The toolbox type of the obsolete symbol depends on HighlightObsoleteMilestones, and
        ' nothing is changed when there is no obsolete index.
        If obsoletesymbolindex > 0 Then
            If HighlightObsoleteMilestones = 1 Then
                Objmilestones.settoolboxsymbolproperty(obsoletesymbolindex, "Type", 59)
            Else
                Objmilestones.settoolboxsymbolproperty(obsoletesymbolindex, "type", 28)
            End If
        End If

        Logthis(" 108", "RefreshASingleMilestonesSchedule", Objmilestones)
        iProjectTasks = nProjectTaskCount
        Logthis(" 108", "RefreshASingleMilestonesSchedule", Objmilestones)
        Dim selectedtasks As Object

        ' The project summary task is refreshed first, baseline before dates, the reverse of the
        ' order the task passes use. An empty match value skips it.
        acolname = GetTaskValue(Objproject.ProjectSummaryTask, projectrefreshvariable, Objproject, Objmilestones)
        If Len(acolname) < 1 Then
            GoTo refreshprojectlabel
        End If
        ' tsk is module-level, so the called routines can see the summary task through it as well
        ' as through the argument.
        tsk = Objproject.ProjectSummaryTask
        Logthis("9.1", "refreshasingle", Objmilestones)
        RefreshFoundTasksBaseline(acolname, True, Objproject.ProjectSummaryTask, Objproject, Objmilestones)
        Logthis("9.2", "refreshasingle", Objmilestones)
        Refreshfoundtasks(acolname, True, Objproject.ProjectSummaryTask, Objproject, Objmilestones)
        Logthis("9.3", "refreshasingle", Objmilestones)
refreshprojectlabel:
        nstatusbarcounter = 0
        Logthis("9.4", "refreshasingle", Objmilestones)
        ' The refreshmulti mode always uses every task. Otherwise the active selection is used
        ' only when this is not a server list and the visible-tasks option is 1. Any failure while
        ' reading the selection falls back to every task in the project.
        If ProjectInterfaceType = "refreshmulti" Then
            selectedtasks = Objproject.Tasks
        Else

            If iProjectServerList = 0 And iRefreshOnlyVisibleTasks = 1 Then
                Try
                    selectedtasks = Objproject.Tasks.Application.ActiveSelection.Tasks
                    iProjectTasks = CInt(selectedtasks.count)
                    ' With fewer than two tasks selected, everything is selected and the selection
                    ' is read again, so the whole visible view is refreshed rather than one task.
                    If iProjectTasks < 2 Then
                        selectedtasks = Objproject.Tasks.Application.SelectAll()
                        selectedtasks = Objproject.Tasks.Application.ActiveSelection.Tasks

                    End If

                    ' The denominator becomes the selection size. For example, the 5th of 40 tasks
                    ' gives 12.5, which is rounded by SmarterC1INT and capped at 100.
                    iProjectTasks = CInt(selectedtasks.count)

                Catch ex As Exception
                    selectedtasks = Objproject.Tasks
                    Logthis("Active task selection failed. Selecting All Tasks in Project.", "RefreshASingleMilestonesSchedule", Objmilestones)
                End Try
            Else
                selectedtasks = Objproject.Tasks
            End If
            Logthis("9.5", "refreshasingle", Objmilestones)
        End If

        Try
            ' In pass 1, tasks with an empty match value are skipped, and each remaining task has
            ' its dates refreshed through Refreshfoundtasks.
            For Each tsk In selectedtasks
                nstatusbarcounter = nstatusbarcounter + 1
                nstatusbarpercent = nstatusbarcounter / iProjectTasks * 100
                nintstatusbarpercent = SmarterC1INT(nstatusbarpercent)
                If nintstatusbarpercent > 100 Then
                    nintstatusbarpercent = 100
                End If


                MilesSetStatusMessage("Pass 1-Task:" & nstatusbarcounter & " of:" & iProjectTasks & " " _
                        & CStr(nintstatusbarpercent) & "%", "", "", Objmilestones)

                If tsk Is Nothing Then
                    GoTo nexttask
                End If

                acolname = GetTaskValue(tsk, projectrefreshvariable, Objproject, Objmilestones)
                acolname = FixedUpText(acolname)
                refreshreportProjectID = acolname
                If Len(acolname) < 1 Then
                    GoTo nexttask
                End If

                ' Pressing escape returns at once. This skips the second pass, the reports and the
                ' addition to multiNsymbolsChanged.
                If Checkforescapekey(Objproject, Objmilestones) = True Then
                    Exit Sub
                End If

                ' During pass 1, LockBaseline and the dependency mode are set to 1 for each task.
                ' Pass 2 sets both to 0, so each pass runs with its own settings.
                If RefreshDependentSymbols = 1 Then
                    Objmilestones.setmiscproperty("LockBaseline", 1)
                    Objmilestones.setautomationdependencymode("1")
                    Objmilestones.SetMiscProperty("DependencyMode", 1)
                End If

                Logthis("Refreshing Microsoft Project task: " & acolname, "RefreshASingleMilestonesSchedule", Objmilestones)
                Refreshfoundtasks(acolname, True, tsk, Objproject, Objmilestones)
nexttask:
            Next
        Catch ex As Exception
            ' An exception ends only pass 1. The error is logged with the task counter, and pass 2
            ' still runs.
            Logerrormessage("Pass 1 date refresh stopped at task " & CStr(nstatusbarcounter) & ": " & ex.Message, "RefreshASingleMilestonesSchedule")
        End Try

        Logthis("9.6", "refreshasingle", Objmilestones)
        nstatusbarcounter = 0


        ' Pass 2 goes over the same selectedtasks and the same counter range, this time refreshing
        ' baselines for each task that has a match value.
        For Each tsk In selectedtasks
            nstatusbarcounter = nstatusbarcounter + 1
            nstatusbarpercent = nstatusbarcounter / iProjectTasks * 100
            nintstatusbarpercent = SmarterC1INT(nstatusbarpercent)
            If nintstatusbarpercent > 100 Then
                nintstatusbarpercent = 100
            End If


            MilesSetStatusMessage("Pass 1-Task:" & nstatusbarcounter & " of:" & iProjectTasks & " " _
                        & CStr(nintstatusbarpercent) & "%", "", "", Objmilestones)

            If tsk Is Nothing Then
                GoTo nexttask2
            End If

            acolname = GetTaskValue(tsk, projectrefreshvariable, Objproject, Objmilestones)
            Logthis("Refreshing baseline tasks for Unique ID: " & acolname, " ", Objmilestones)

            refreshreportProjectID = acolname
            If Len(acolname) < 1 Then
                GoTo nexttask2
            End If

            If Checkforescapekey(Objproject, Objmilestones) = True Then
                Exit Sub
            End If

            If RefreshDependentSymbols = 1 Then
                Objmilestones.setmiscproperty("LockBaseline", 0)
                Objmilestones.setautomationdependencymode("0")
                Objmilestones.SetMiscProperty("DependencyMode", 0)
            End If

            RefreshFoundTasksBaseline(acolname, True, tsk, Objproject, Objmilestones)


nexttask2:
        Next
        Logthis("9.7", "refreshasingle", Objmilestones)

        Dim foundtaggedsymbols As Integer
        Dim jsymbolCount As Integer
        foundtaggedsymbols = 0

        ' The obsolete check runs only when HighlightObsoleteMilestones is nonzero. Multi modes
        ' jump past it and past the append step as well.
        If HighlightObsoleteMilestones = 0 Then GoTo nextstepa


        If InStr(ProjectInterfaceType, "multi") > 0 Then GoTo refreshiscomplete


        ' The line count is read again after both passes instead of reusing the earlier value.
        iMilestonesLines = SmartStringToInt(Objmilestones.getnumberoflines(), 1)

        Logthis2("Number of rows in Milestones schedule " & iMilestonesLines, Objmilestones)
        Logthis2("----------------------------", Objmilestones)
        Logthis2("Checking for Obsolete Milestones", Objmilestones)
        MilesSetStatusMessage("Checking for Obsolete Milestones", "", "", Objmilestones)

        ' A symbol counts as tagged when its tag is longer than 3 characters. With flag 0 it is
        ' reported as not found, and it is retyped only when highlighting is 1. With flag 4 it is
        ' retyped whatever the setting.
        For isymbolCount = 1 To iMilestonesLines
            nsymbolCount = SmartStringToInt(Objmilestones.getnumberofsymbolsinline(isymbolCount), 1)
            For jsymbolCount = 1 To nsymbolCount
                sbartext2 = Objmilestones.getsymbolproperty(isymbolCount, jsymbolCount, "symboltag")
                If Len(sbartext2) > 3 Then
                    tempflagval = Getsymbolflag(isymbolCount, jsymbolCount, Objmilestones)
                    If tempflagval = 0 Then

                        If HighlightObsoleteMilestones = 1 Then
                            Objmilestones.setsymbolproperty(isymbolCount, jsymbolCount, "SymbolType", obsoletesymbolindex)
                        End If

                        sbartext = "Row: " & isymbolCount & " Symbol: " & jsymbolCount _
                                   & " Tag: " & sbartext2 & " not found."

                        ' The heading is written only before the first unmatched symbol, so a
                        ' schedule with no unmatched symbols gets no heading at all.
                        If foundtaggedsymbols = 0 Then

                            WriteOutRefreshRecord(" ", Objmilestones)
                            WriteOutRefreshRecord("--------------------------------", Objmilestones)
                            WriteOutRefreshRecord("Symbols with tags for which no match could be found in Project:", Objmilestones)
                            WriteOutRefreshRecord(" ", Objmilestones)
                            Logthis2(" ", Objmilestones)
                            Logthis2("--------------------------------", Objmilestones)
                            Logthis2("Symbols with tags for which no match could be found in Project:", Objmilestones)
                            Logthis2(" ", Objmilestones)

                        End If
                        WriteOutRefreshRecord(sbartext, Objmilestones)
                        Logthis2(sbartext, Objmilestones)
                        foundtaggedsymbols = foundtaggedsymbols + 1
                    End If
                    If tempflagval = 4 Then
                        Objmilestones.setsymbolproperty(isymbolCount, jsymbolCount, "SymbolType", obsoletesymbolindex)
                    End If
                End If
            Next
        Next
nextstepa:
        ' Appending happens only when the registry value is 1, and the default is "0".
        AppendNewTasks = Getregistrysettinginteger("iAppendTasks", CStr(0))

        If AppendNewTasks = 1 Then
            MilesSetStatusMessage("Checking for tasks to be appended", "", "", Objmilestones)
            AppendTasks(Objproject, Objmilestones)
        End If
        Logthis("9.8", "refreshasingle", Objmilestones)
refreshiscomplete:

        ' Value sets are written on every path that reaches this label, including an empty
        ' schedule and the multi-mode jump.
        MilesSetStatusMessage("Refreshing ValueSets", "", "", Objmilestones)
        Logthis("9.9", "refreshasingle", Objmilestones)
        PutOutValueSets(Objproject, Objmilestones)

        ' The report of Project tasks that were not matched runs only outside the two refreshmulti
        ' modes, and only when iReportProjectTasksNotMatched is 1.
        If ProjectInterfaceType <> "refreshmulti" And ProjectInterfaceType <> "refreshmultipserver" Then
            If iReportProjectTasksNotMatched = 1 Then ReportProjectTasksNotMatched(Objproject, Objmilestones, selectedtasks)
        End If

        ' The merged and appended counts are added after the Logthis call below, so that first log
        ' line shows only the number of changed dates.
        refreshoutputstring = "Refresh Complete." & dateschanged & " date(s) changed" & vbCrLf & vbCrLf

        Logthis(refreshoutputstring, "", Objmilestones)

        If nTasksMerged > 0 Then
            refreshoutputstring = refreshoutputstring & " " & CStr(nTasksMerged) & " tasks merged onto existing rows"
        End If
        If nTasksAppended > 0 Then
            refreshoutputstring = refreshoutputstring & " " & CStr(nTasksAppended) & " Tasks appended"
        End If
        ' The untagged and inactive reports and the final 100% message appear only when
        ' ProjectInterfaceType contains no "multi".
        If InStr(ProjectInterfaceType, "multi") = 0 Then
            If iReportTasksNotTagged <> 0 Then
                Logthis(refreshoutputstring, "iReportTasksNotTagged 2", Objmilestones)
                ReportMilestonesSymbolsNotTagged(Objproject, Objmilestones)
            End If
            If iReportInactiveTasks <> 0 Then
                ReportMilestonesNotActive(Objmilestones)
            End If
            MilesSetStatusMessage("100%", "", "", Objmilestones)
        End If

        ' This schedule's changed-date count is added to the running total kept across a refresh
        ' list.
        multiNsymbolsChanged = multiNsymbolsChanged + dateschanged

        Logthis(refreshoutputstring, "WriteOutRefreshRecord 2", Objmilestones)
        WriteOutRefreshRecord(refreshoutputstring, Objmilestones)
        Logthis2(refreshoutputstring, Objmilestones)
        Logthis(refreshoutputstring, "refreshasinglemilestonesschedule", Objmilestones)
        Logthis(" -------------------------------------------", "refreshasinglemilestonesschedule", Objmilestones)

        If bSomesymbolswrongtype = True Then
            Logthis2("Some symbols in the Milestones schedule are using the wrong type.  See individual date updates for more information.", Objmilestones)
            WriteOutRefreshRecord("Some symbols in the Milestones schedule are using the wrong type.  See individual date updates for more information.", Objmilestones)
        End If

        ' Task rows are sorted only in single-schedule modes.
        If InStr(ProjectInterfaceType, "multi") = 0 Then
            Call Sortalltaskrows(Objproject, Objmilestones)
        Else
            If InStr(ProjectInterfaceType, "multi") = 0 And ProjectInterfaceType <> "psrefreshmenu" Then
                Call CleanupAndEnd(Objproject, Objmilestones)
            End If
        End If
    End Sub

End Module
