' Refreshes a schedule held in ObjMilestones from one or more Microsoft Project schedules, then
' reports which tagged symbols found no match. The routine first scans every symbol for nickname
' tags, which forces a list-based refresh, and prepares shared state such as the obsolete-symbol
' index and the logarithmic view. Control then takes one of three paths: a loop over local files
' opened with GetObject, a loop over Project Server schedules opened with FileOpenEx, or a single
' call to RefreshASingleMilestonesSchedule on ObjProject. Afterwards it can mark unmatched tagged
' symbols, writes the refresh record to the clipboard and a file, and always finishes by
' recomputing date ranges, including when the user cancels.
Imports Microsoft.Office.Interop

Partial Module MPCRefreshMain
    Public Sub RefreshFromOneorMoreProjectSchedules(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        '     Milestones Project Connector
        Getdebuggingflag(ObjMilestones)
        ' The file number is stored in shared module state, so it is fixed before any logging or
        ' refresh work that may use it.
        filenumber = FreeFile()
        formstatusformx.Show()
        MoveTheForm(formstatusformx)

        ' Unusedsymbol supplies the toolbox slot used for obsolete symbols; zero or less means
        ' none, and the styling and highlighting below both depend on this index.
        obsoletesymbolindex = Unusedsymbol(ObjMilestones)
        Writeoutdebugautomationint("4", ObjMilestones)
        Logthis2("---------------Begin Refresh----------------", ObjMilestones)
        ' The flag is reset for each refresh because the scan below only ever sets it to True.
        bDoesThisFileHaveNicknames = False
        Dim anynickname As Integer
        Dim szrefreshfilename As String
        Dim k, i, j As Integer
        Dim refreshmultifile As String
        Dim m As Integer
        Dim tempproject As MSProject.Project
        Dim bFoundNicknames, bFoundZeroNicknames As Boolean
        Dim answer, refreshstartingtaskcount As Integer
        Dim permanentstring As String
        Dim maxrows As Integer = ObjMilestones.getnumberoflines()
        bFoundNicknames = False
        bFoundZeroNicknames = False
        i = 0
        j = 0
        Dim nsymbols As Integer
        Try
            ' Rows and symbols are both 1-based. Each symbol that Checksymbolfornickname reports
            ' as nickname-tagged adds to i, and every other symbol adds to j.
            For k = 1 To maxrows
                nsymbols = ObjMilestones.getnumberofsymbolsinline(k)
                For m = 1 To nsymbols
                    If Checksymbolfornickname(k, m, ObjMilestones) = 1 Then
                        bDoesThisFileHaveNicknames = True
                        ' A single nickname turns a plain refresh into "refreshmulti", but a type
                        ' that already contains "multi", such as "refreshmultipserver", is left
                        ' unchanged so a server list stays a server list.
                        If InStr(ProjectInterfaceType, "multi") = 0 Then
                            ProjectInterfaceType = "refreshmulti"
                        End If
                        i = i + 1
                    Else
                        j = j + 1
                    End If
                Next

            Next
        Catch ex As Exception
            ' A failure part-way through the scan is only logged, so the nickname flag reflects
            ' only the symbols checked before the error.
            Logerrormessage("3", "MPCmilesrefreshmain")
        End Try
        Try
            ' The toolbox style of the obsolete symbol is chosen by HighlightObsoleteMilestones,
            ' so symbols switched to this index later match that setting.
            If obsoletesymbolindex > 0 Then
                If HighlightObsoleteMilestones = 1 Then
                    ObjMilestones.settoolboxsymbolproperty(obsoletesymbolindex, "Type", 59)
                Else
                    ObjMilestones.settoolboxsymbolproperty(obsoletesymbolindex, "type", 28)
                End If

            End If
        Catch ex As Exception
            Logerrormessage("1", "MPCmilesrefreshmain")
        End Try


        multiNsymbolsChanged = 0
        Try

            ' The current setting is kept in the shared iLogView before the logarithmic view is
            ' switched off, so the refresh runs on a linear view.
            iLogView = ObjMilestones.getlogarithmicview()
            If iLogView = 1 Then ObjMilestones.setlogarithmicview(0)
        Catch ex As Exception
            Logerrormessage("1.1", "MPCmilesrefreshmain")
        End Try
        permanentstring = " "

        ' The interface type is lowercased here, and every comparison after this point uses the
        ' lowercase names.
        ProjectInterfaceType = LCase(ProjectInterfaceType)
        Select Case ProjectInterfaceType
            Case "refreshmulti"
                permanentstring = "Refreshing from a Project List with local Project files"
            Case "refreshmultipserver"
                permanentstring = "Refreshing from a Project List with Project Server files"
            Case "refresh"
                ' For a plain "refresh" without iRefreshOnlyVisibleTasks set to 1, permanentstring
                ' stays a single space, and that space is what gets written to the record.
                If iRefreshOnlyVisibleTasks = 1 Then permanentstring = "Refreshing from a single local Project file, only visible Project tasks."
            Case "psrefresh"
                permanentstring = "Refreshing from a single Project Server file, only visible Project tasks."
        End Select
        WriteOutRefreshRecord(permanentstring, ObjMilestones)

        WriteOutRefreshRecord("Refreshing with this uniqueID field: " + projectrefreshvariable, ObjMilestones)
        '
        '       First, the refresh list refresh.  Next, single file refresh
        '
        If ProjectInterfaceType = "refreshmulti" Or
          ProjectInterfaceType = "refreshmultipserver" Or bDoesThisFileHaveNicknames Then
            Try

                ' AppendNewTasks is cleared before a list refresh, so the list path never carries
                ' it over from an earlier run.
                AppendNewTasks = 0
                szrefreshfilename = ObjMilestones.GetProjectRefreshList
                ' The count returned here drives the loops below; when it is zero, neither list
                ' loop runs and the single-file refresh in the Else branch is skipped as well.
                numberofrefreshfiles = GetMasterRefreshList(szrefreshfilename, ObjMilestones)

                If numberofrefreshfiles > 0 Then
                    bFoundNicknames = True
                End If
                Logthis2("Refreshing using Milestones refresh file List, number of MS Project files: " + CStr(numberofrefreshfiles + 1),
                     ObjMilestones)
                refreshstartingtaskcount = nProjectTaskCount
                ' The row count is read again after the list has been loaded.
                maxrows = ObjMilestones.getnumberoflines()

            Catch ex As Exception
                Logerrormessage("2", "MPCmilesrefreshmain")
            End Try
            Try
                ' A nickname-tagged schedule under a single-file type cannot be refreshed that
                ' way, so the user is told to use a refresh list and CleanupAndEnd is called.
                If bDoesThisFileHaveNicknames Then
                    If LCase(ProjectInterfaceType) = "refresh" Or LCase(ProjectInterfaceType) = "psrefresh" Then
                        WriteOutRefreshRecord("This schedule has been tagged with nicknames.  When tagged with nicknames, a schedule must be refreshed from a refresh list.  See Connections | Refresh Previously Imported Project | Create/Edit Refresh List.", ObjMilestones)
                        Logthis2("This schedule has been tagged with nicknames.  When tagged with nicknames, a schedule must be refreshed from a refresh list.  See Connections | Refresh Previously Imported Project | Create/Edit Refresh List.",
                                 ObjMilestones)
                        Logseparator()
                        DoStandardMessageBox("This schedule has been tagged with nicknames.  When tagged with nicknames, a schedule must be refreshed from a refresh list.  See Connections | Refresh Previously Imported Project | Create/Edit Refresh List.")
                        CleanupAndEnd(ObjProject, ObjMilestones)
                    End If
                End If
            Catch ex As Exception
                Logerrormessage("4", "MPCmilesrefreshmain")
            End Try

            '
            '   Is this a refresh from a list of files?
            '
            If numberofrefreshfiles > 0 Then
                ' iProjectServerList chooses the source: 0 means local MPP files opened by path,
                ' and any other value means Project Server schedules opened through FileOpenEx.
                If iProjectServerList = 0 Then
                    ' When symbols are not nickname-tagged, the record says a single local file is
                    ' used and each pass uses an empty nickname.
                    If iAresymbolstaggedwithNickname = 1 Then
                        WriteOutRefreshRecord("Refreshing from a list of " & Str(numberofrefreshfiles) & " local MPP file(s)", ObjMilestones)
                    Else
                        WriteOutRefreshRecord("Refreshing from a single local MPP file", ObjMilestones)
                    End If

                    ' The local loop reads list entries 0 through numberofrefreshfiles-1, so with
                    ' 3 files it uses entries 0, 1 and 2.
                    For m = 0 To numberofrefreshfiles - 1
                        ' Reset on every pass so that the previous list file is never carried
                        ' over; a file that fails to open is skipped.
                        tempproject = ObjProject
                        Writeoutdebugautomationint("8 - file: " & CStr(m), ObjMilestones)
                        refreshmultifile = refreshmultifilenames(m)
                        Logthis2("Refreshing from file: " + refreshmultifile, ObjMilestones)
                        If iAresymbolstaggedwithNickname = 1 Then
                            ' currentrefreshnickname is shared state, set before each refresh call
                            ' so that only symbols with this file's nickname are matched.
                            currentrefreshnickname = refreshmultinicknames(m)
                        Else
                            currentrefreshnickname = ""
                        End If


                        formstatusformx.StatusField1.Text = refreshmultifile

                        ' bUsingGetObject tells shared code that this project was obtained by path
                        ' through GetObject and not taken from the active project.
                        bUsingGetObject = True
                        Try
                            Logthis("opening file: " + refreshmultifile, "RefreshfromOneorMoreProjectSchedules", ObjMilestones)
                            tempproject = GetObject(refreshmultifile)
                        Catch ex As Exception

                            Logthis2("File listed on refresh file list is missing: " + refreshmultifile, ObjMilestones)
                            ' OK skips only this file with Continue For. Cancel calls
                            ' CleanupAndEnd and jumps to the final date-range recompute, which
                            ' skips the inactive-task report and the results display.
                            answer = MsgBox("File listed on refresh file list is missing: " + refreshmultifile, vbOKCancel)
                            If answer = MsgBoxResult.Cancel Then
                                CleanupAndEnd(ObjProject, ObjMilestones)
                                GoTo skipoutoutrefreshlist
                            End If
                            Continue For
                        End Try

                        MilesSetStatusMessage("Waiting for Microsoft Project.", "", "", ObjMilestones)
                        ' The wait gives Project time to finish loading before its tasks are read.
                        Waitloop(waitlooplength)
                        Logthis("calling RefreshASingleMilestonesSchedule", "RefreshfromOneorMoreProjectSchedules", ObjMilestones)
                        RefreshASingleMilestonesSchedule(tempproject, ObjMilestones)
                        Try

                        Catch ex As Exception
                        End Try
                        Logthis2(" ", ObjMilestones)
                    Next m

                    ' For local lists the inactive-task report runs once, after every file has
                    ' been refreshed.
                    If iReportInactiveTasks <> 0 Then
                        ReportMilestonesNotActive(ObjMilestones)
                    End If
                    Displayrefreshresults(ObjMilestones)
                Else
                    ' Refresh from a list of MSProject Server files
                    refreshoutputstring = "Refreshing a list of Project Server schedules"
                    refreshoutputstring = "Refreshing from a list of " & Str(numberofrefreshfiles) & " Project Server schedules"

                    WriteOutRefreshRecord(refreshoutputstring, ObjMilestones)
                    refreshoutputstring = "Refreshing with this uniqueID field: " + projectrefreshvariable
                    WriteOutRefreshRecord(refreshoutputstring, ObjMilestones)
                    Logthis2(refreshoutputstring, ObjMilestones)
                    ' The server loop reads list entries 1 through numberofrefreshfiles, so with 3
                    ' files it uses entries 1, 2 and 3.
                    For m = 1 To numberofrefreshfiles

                        refreshmultifile = refreshmultifilenames(m)
                        currentrefreshnickname = refreshmultinicknames(m)

                        ' The "<>\" prefix is the form Microsoft Project uses for schedule names
                        ' held on Project Server.
                        refreshmultifile = "<>\" + refreshmultifile

                        ' anynickname is passed as the Merge argument of FileOpenEx; 0 opens the
                        ' schedule as a separate project instead of merging it.
                        anynickname = 0
                        Logthis2("Refreshing " + refreshmultifile + "nickname: " + currentrefreshnickname, ObjMilestones)
                        Try

                            Logthis2("Opening " + refreshmultifile + "nickname: " + currentrefreshnickname, ObjMilestones)

                            ' The schedule is opened read-only, the resource pool is not opened,
                            ' and a read-only recommendation is ignored. Success is read from the
                            ' returned value, whose text is "false" when the open failed.
                            Dim fileopenresult As String = MicrosoftProjectObject.Application.FileOpenEx(refreshmultifile, True, anynickname,
                                True, "", "", True, "",
                                "", "",
                                "", MSProject.PjPoolOpen.pjDoNotOpenPool, "", "", True)
                            Waitloop(waitlooplength)
                            ' A failed open that raises no exception is only recorded and logged;
                            ' there is no prompt, and skipbadfile moves on to the next schedule.
                            If LCase(fileopenresult) = "false" Then

                                refreshoutputstring = "Trouble opening this schedule: " + refreshmultifile + "Project_File_Nickname: " + currentrefreshnickname
                                WriteOutRefreshRecord(refreshoutputstring, ObjMilestones)
                                Logthis2(refreshoutputstring, ObjMilestones)
                                refreshoutputstring = "If this is a project server schedule, log on to Project Server first"
                                WriteOutRefreshRecord(refreshoutputstring, ObjMilestones)
                                Logthis2(refreshoutputstring, ObjMilestones)
                                GoTo skipbadfile
                            End If
                        Catch ex As Exception
                            refreshoutputstring = "Trouble opening this schedule: " + refreshmultifile + "Project_File_Nickname: " + currentrefreshnickname
                            WriteOutRefreshRecord(refreshoutputstring, ObjMilestones)
                            Logthis2(refreshoutputstring, ObjMilestones)
                            refreshoutputstring = "If this is a project server schedule, log on to Project Server first"
                            WriteOutRefreshRecord(refreshoutputstring, ObjMilestones)
                            Logthis2(refreshoutputstring, ObjMilestones)
                            answer = MsgBox("Trouble opening this file: " + refreshmultifile, vbOKCancel)
                            ' Cancel abandons the rest of the list and the obsolete-tag report,
                            ' but still reaches the date-range recompute at the end.
                            If answer = MsgBoxResult.Cancel Then
                                CleanupAndEnd(ObjProject, ObjMilestones)
                                GoTo skipoutoutrefreshlist
                            End If
                            ' After OK the schedule is skipped the same way, so no refresh, close
                            ' or report runs for it.
                            GoTo skipbadfile
                        End Try

                        MilesSetStatusMessage("Waiting for Microsoft Project.", "", "", ObjMilestones)
                        Waitloop(waitlooplength)
                        ' ObjProject is replaced by the schedule just opened, so later uses,
                        ' including CleanupAndEnd and tempprojobject, see the last schedule opened
                        ' and not the one passed in.
                        ObjProject = MicrosoftProjectObject.ActiveProject
                        RefreshASingleMilestonesSchedule(ObjProject, ObjMilestones)

                        If iLeaveSchedulesOpen = 0 Then
                            ' Unless iLeaveSchedulesOpen is set, each schedule is closed without
                            ' saving, so the refresh never writes back to Project.
                            MicrosoftProjectObject.FileCloseEx(MSProject.PjSaveType.pjDoNotSave, False, True)
                        End If
                        ' In server mode the inactive-task report runs after each schedule and
                        ' once more after the loop whenever iReportInactiveTasks is non-zero.
                        If iReportInactiveTasks <> 0 Then
                            ReportMilestonesNotActive(ObjMilestones)
                        End If
skipbadfile:
                    Next m
                    Try

                    Catch ex As Exception
                    End Try
                    ' Report on inactive MSP tasks
                    If iReportInactiveTasks <> 0 Then
                        ReportMilestonesNotActive(ObjMilestones)
                    End If
                    Displayrefreshresults(ObjMilestones)
                End If '  iProjectserverlist=0
            End If
        Else
            ' This is a refresh from same file
            RefreshASingleMilestonesSchedule(ObjProject, ObjMilestones)
        End If

        Try
            ' The status form is hidden before the obsolete-symbol pass, which still writes to its
            ' StatusField2.
            formstatusformx.Hide()
        Catch ex As Exception
            Logerrormessage("end", "refreshtheuserschart")
        End Try
        Logthis("3.31", "Refreshfromoneormoreschedules", ObjMilestones)
        Dim irow As Integer
        Dim jcol As Integer
        Dim baddeniedtag As Integer
        Dim refreshnicknamestring As String
        Dim errorstring As String
        Dim maxecols As Integer
        baddeniedtag = 0
        If iReportExceptions = 1 Then
            Logthis("Get number of rows in Milestones schedule", "Refreshfromoneormoreschedules", ObjMilestones)
            ' The row count is read again because the refresh may have added rows since the
            ' nickname scan.
            maxrows = SmartStringToInt(ObjMilestones.getnumberoflines(), 1)
            Logthis("Number of rows in Milestones schedule " + CStr(maxrows), "Refreshfromoneormoreschedules", ObjMilestones)
            Logthis("Checking for Obsolete Milestones", "Refreshfromoneormoreschedules", ObjMilestones)
            formstatusformx.StatusField2.Text = "Checking for Obsolete Milestones"
            Logthis("3.32", "Refreshfromoneormoreschedules", ObjMilestones)
            For irow = 1 To maxrows
                maxecols = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(irow), 1)
                If maxecols > 0 Then
                    For jcol = 1 To maxecols
                        refreshnicknamestring = ObjMilestones.getsymbolproperty(irow, jcol, "symboltag")
                        ' Only tags longer than three characters count as refresh tags; shorter or
                        ' empty tags are never reported.
                        If Len(refreshnicknamestring) > 3 Then
                            tempflagval = Getsymbolflag(irow, jcol, ObjMilestones)

                            ' A flag of 0 from Getsymbolflag marks a tagged symbol that no refresh
                            ' matched. Only such symbols are restyled when highlighting is on, and
                            ' every one of them is listed.
                            If tempflagval = 0 Then
                                If HighlightObsoleteMilestones = 1 Then
                                    ObjMilestones.setsymbolproperty(irow, jcol, "SymbolType", obsoletesymbolindex)
                                End If

                                errorstring = "Row: " & CStr(irow) & " Symbol: " & CStr(jcol) & " Tag: " & refreshnicknamestring & " not found."
                                ' The heading is written only before the first unmatched symbol,
                                ' because baddeniedtag is still 0 at that point; for example, 4
                                ' unmatched symbols give one heading and 4 lines.
                                If baddeniedtag = 0 Then

                                    WriteOutRefreshRecord(" ", ObjMilestones)
                                    WriteOutRefreshRecord("Symbols with tags for which no match could be found in Project:", ObjMilestones)
                                    WriteOutRefreshRecord(" ", ObjMilestones)
                                    Logthis2(" ", ObjMilestones)
                                    Logthis2("Symbols with tags for which no match could be found in Project:", ObjMilestones)
                                    Logthis2(" ", ObjMilestones)
                                End If

                                WriteOutRefreshRecord(errorstring, ObjMilestones)
                                Logthis2(errorstring, ObjMilestones)
                                baddeniedtag = baddeniedtag + 1
                            End If
                        End If
                    Next
                End If
            Next
            Logthis("3.33", "Refreshfromoneormoreschedules", ObjMilestones)
            ' The two branches differ only in layout: the list branch writes its first separator
            ' to the record alone and adds a second one when nothing was found, while the
            ' single-file branch writes its separator to both the record and the log.
            If ProjectInterfaceType = "refreshmulti" Or ProjectInterfaceType = "refreshmultipserver" Then
                WriteOutRefreshRecord("------------------------------- ", ObjMilestones)
                If baddeniedtag = 0 Then
                    WriteOutRefreshRecord("------------------------------- ", ObjMilestones)
                    WriteOutRefreshRecord("No obsolete symbols were found on the Milestones Professional schedule.", ObjMilestones)
                    WriteOutRefreshRecord(" ", ObjMilestones)
                    Logthis2("------------------------------- ", ObjMilestones)
                    Logthis2("No obsolete symbols were found on the Milestones Professional schedule.", ObjMilestones)
                    Logthis2(" ", ObjMilestones)
                End If

                If baddeniedtag > 0 Then
                    errorstring = " Total of: " & CStr(baddeniedtag) & " symbols with tags for which no match could be found in Project."
                    WriteOutRefreshRecord(errorstring, ObjMilestones)
                    WriteOutRefreshRecord(" ", ObjMilestones)
                    Logthis2(errorstring, ObjMilestones)
                    Logthis2(" ", ObjMilestones)

                End If
            Else
                WriteOutRefreshRecord("------------------------------- ", ObjMilestones)
                Logthis2("------------------------------- ", ObjMilestones)

                If baddeniedtag = 0 Then
                    WriteOutRefreshRecord(" ", ObjMilestones)
                    WriteOutRefreshRecord("No obsolete symbols were found on the Milestones Professional schedule.", ObjMilestones)
                    WriteOutRefreshRecord(" ", ObjMilestones)
                    Logthis2(" ", ObjMilestones)
                    Logthis2("No obsolete symbols were found on the Milestones Professional schedule.", ObjMilestones)
                    Logthis2(" ", ObjMilestones)
                End If

                If baddeniedtag > 0 Then
                    errorstring = " Total of: " & CStr(baddeniedtag) & " symbols with tags for which no match could be found in Project."
                    WriteOutRefreshRecord(errorstring, ObjMilestones)
                    WriteOutRefreshRecord(" ", ObjMilestones)
                    Logthis2(errorstring, ObjMilestones)
                    Logthis2(" ", ObjMilestones)

                End If
            End If

            ' The Milestones and Project objects are kept in shared variables for code that runs
            ' after this routine.
            tempmilesobject = ObjMilestones
            tempprojobject = ObjProject
            Logthis("3.34", "Refreshfromoneormoreschedules", ObjMilestones)
        End If


        Try

            ' If a refresh record was built, it is put on the clipboard and also written to
            ' refreshfilename, replacing any earlier contents of that file.
            If refreshstringxxx IsNot Nothing Then
                My.Computer.Clipboard.SetText(refreshstringxxx)
                My.Computer.FileSystem.WriteAllText(refreshfilename, refreshstringxxx, False)
            End If
        Catch ex As Exception
            Logerrormessage("error writing to clipboard", "Refreshtheuserschart")
        End Try
        Try
            ' Results are shown again here for every path that reaches this point, in addition to
            ' the display after each list loop.
            Displayrefreshresults(ObjMilestones)
        Catch ex As Exception

        End Try


        Try
            formstatusformx.Hide()
        Catch ex As Exception
        End Try

' This label is the end point both of a normal run and of a Cancel in either list loop, so the
' date ranges are recomputed and the view is refreshed in all of those cases.
skipoutoutrefreshlist:
        Try
            RecomputeDateRanges(ObjMilestones)
            ObjMilestones.refresh()
        Catch ex As Exception
        End Try

    End Sub
End Module
