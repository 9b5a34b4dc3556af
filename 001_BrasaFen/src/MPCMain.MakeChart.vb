' Builds a chart in the host scheduling application from a Microsoft Project schedule. The build
' is driven by a template name and by module-level settings read from the registry.
' MakeMPchartMain first resets per-run flags, loads settings, and fixes the project date range and
' status date. It then prepares the host document, clearing task lines for most templates and
' applying standard options. From there it either hands the whole build to MakeWizardChart or
' picks a template case; a case typically sets shared flags, calls Standardopts2 and a
' PutOut-style output routine, then adjusts host columns or symbols. The template branch ends with
' date headings, row sizing, symbol sorting, indents and saved tags, and both branches finish with
' an optional Copymilestopower step and cleanup through CleanupAndEnd or the cancel cleanup.
Imports Microsoft.Office.Interop

Partial Module MPCMain
    ''' <summary>
    ''' ObjMilestonesMain is typed Object, so every call on it is late bound and resolved at run
    ''' time: a member the host does not expose, or an argument it rejects, throws only when that
    ''' line runs, which is why several calls below sit in Try blocks. The only locals are imposnum,
    ''' stext, timephasedsymboltext, iresult, icurrentrow, numberofmonths, Dsymbolsize and sppt;
    ''' everything else assigned here is module state shared with the routines being called, so the
    ''' order of each assignment relative to those calls decides what they see.
    ''' </summary>
    Sub MakeMPchartMain(ByVal ObjProject As MSProject.Project, ByVal ObjMilestonesMain As Object)
        ' Set True at the start of every run so a False left by an earlier run does not carry
        ' over; several template cases set it False again before their output routine runs.
        bSetFontandSymbolSize = True
        ' FNname is a shared field naming the current routine; it is assigned again, with
        ' different casing, after the custom construct settings load.
        FNname = "MakeMPchart"
        ' The numbered Logthis calls are progress markers ("1", "2" and so on up to "19"), tagged
        ' with the routine name and, from marker 15 on, with WhichMain or the template name, so a
        ' log shows how far a failing run got.
        Logthis("1", "MakeMPchart", ObjMilestonesMain)
        Makenicknamestringfortag()
        ' Both flags start False each run; in this routine only the basicgantt6 case turns colour
        ' cycling on, and bCycleColors is cleared again just before the template switch.
        bAppendingTasksDuringRefresh = False
        bCycleColors = False
        ' The status form stays visible for the whole import and is hidden near the end; the
        ' cancel exit after the template switch returns before that point, so on that path this
        ' routine does not hide it.
        formstatusformx.Show()
        ' Reset to zero so the closing log line reports this run's count only; the closing message
        ' includes the number only when it is above zero.
        NTotalTasksImported = 0
        Logthis("2", "MakeMPchart", ObjMilestonesMain)
        Dim imposnum As Integer
        Dim stext, timephasedsymboltext As String
        Dim iresult As Integer
        Dim icurrentrow As Integer
        ' Loads registry-backed settings into module fields before anything here reads them;
        ' Getsetregistrysettings is called again with 2 after the standard options and schedule
        ' tags are in place.
        Getsetregistrysettings(1)
        Call GetRegistrySettings()
        ' WhichMain is read again further down, lowercased and with "wizard" as the default, and
        ' every later comparison uses that second value rather than this one.
        WhichMain = Getregistrysetting("whichmain", "builtin")

        'SET UP THE global DATES
        If bIsFileXML = False Then
            'get the earliest day 
            ProjectFinishDate = CDate(ObjProject.ProjectFinish)
            ProjectStartDate = CDate(ObjProject.ProjectStart)

        End If
        Try
            ' Records the Project file's full name on the host as the last used file; any
            ' exception from this late-bound call is swallowed so a failure here does not stop the
            ' import.
            ObjMilestonesMain.setlastusedmppfile(ObjProject.FullName)
        Catch ex As Exception

        End Try
        Getdebuggingflag(ObjMilestonesMain)
        Logthis("3", "MakeMPchart----------------------------------------------------------------------------------------", ObjMilestonesMain)
        Logthis("3", "MakeMPchart----------------------------------------------------------------------------------------", ObjMilestonesMain)
        ' Set True on every run; near the end of the template branch sortsymbols(0) is called
        ' while it is still True.
        bNeedToSortSymbols = True

        ' Falls back to 20 when nothing is stored; values outside 1 to 20 are forced to 20 before
        ' the template cases use it.
        useroutlinelevel = Getregistrysettinginteger("useroutlinelevel", 20)
        SelectionFlag = Getregistrysetting("SelectionFlag", "all tasks")
        nicknameforbuild = Getregistrysetting("nicknameforbuild", "none")
        Try
            ' A failure loading custom construct settings is logged with code "E1" and the run
            ' continues with whatever those fields already held.
            Getcustomconstructsettings()
        Catch ex As Exception
            Logerrormessage("E1", "MakeMPchart")
        End Try

        Logthis("5", "MakeMPchart", ObjMilestonesMain)
        FNname = "MakeMPChart"
        ' Start and finish symbol note fields default to "none" when the registry has no value.
        StartSymbolNoteField = Getregistrysetting("StartSymbolNote", "none")
        FinishSymbolNoteField = Getregistrysetting("FinishSymbolNote", "none")
        WhichMain = LCase(Getregistrysetting("whichmain", "wizard"))
        ' The stored refresh key, default "uniqueid", passes through FixedUpText before
        ' Setcommonuniqueid receives it, so the key is used in that normalised form.
        projectrefreshvariable = FixedUpText(Getregistrysetting("projectrefreshvariable", "uniqueid"))
        Setcommonuniqueid(projectrefreshvariable)
        Dim numberofmonths As Integer
        ' DateDiff with "d" counts whole days from ProjectStartDate to ProjectFinishDate. Example:
        ' a finish nine days before the start gives -9, so the finish is pulled back to the start
        ' and the range becomes a single day; equal dates give 0 and are left alone.
        numberofmonths = SmarterC1INT(DateDiff("d", ProjectStartDate, ProjectFinishDate))
        If numberofmonths < 0 Then
            ProjectFinishDate = ProjectStartDate
        End If
        Logthis("5", "MakeMPchart", ObjMilestonesMain)
        Try
            ' Page bounds and overall bounds are taken straight from the Project object for both
            ' file types; if logging or a CDate conversion throws, the remaining assignments in
            ' the block are skipped and those fields keep earlier values.
            Logthis("start: " & ObjProject.ProjectStart & "finish: " & ObjProject.ProjectFinish, "MakeMPChart", ObjMilestonesMain)
            pageearliestday = CDate(ObjProject.ProjectStart)

            pagelatestday = CDate(ObjProject.ProjectFinish)
            earliestday = CDate(ObjProject.ProjectStart)
            latestday = CDate(ObjProject.ProjectFinish)
        Catch ex As Exception

        End Try

        ' Font and symbol sizes are applied here, before the template switch, so the cases that
        ' later set bSetFontandSymbolSize False cannot affect this call; their value matters only
        ' to routines called after them.
        Setfontandsymbolsizes(ObjProject, ObjMilestonesMain)
        ObjMilestonesMain.refresh()
        Try
            ' Clears the host's escape state and resets its current date; if either call throws,
            ' the user gets a message box and CleanupAndEnd is called.
            ObjMilestonesMain.resetescapekey()
            Call SetTheCurrentDate("reset", ObjMilestonesMain)
        Catch ex As Exception
            DoStandardMessageBox("There has been an error in the wizard.  An error can be generated if Milestones Professional is closed while the wizard is running.  It can also be generated if a schedule in Milestones Professional is closed while the wizard is running")
            Call CleanupAndEnd(ObjProject, ObjMilestonesMain)
        End Try

        ' The logarithmic view is saved and switched off for the build; the template branch
        ' switches it back on before saving schedule tags when it was 1, while the wizard branch
        ' and the cancel exit do not pass through that restore.
        iLogView = ObjMilestonesMain.GetLogarithmicView
        If iLogView = 1 Then ObjMilestonesMain.setlogarithmicview(0)
        'reset some settings every time a template is called on

        iShowBaseline = 1
        ' Together with iShowBaseline just above, these defaults are restored on every run because
        ' template cases change them: baseline display per case, links per template, and
        ' setdateheadings cleared for custom templates and some coded ones.
        DontDoLinks = 0
        setdateheadings = 1
        Call GetCustomTaskLinksShown(ObjMilestonesMain)
        ObjMilestonesMain.maximizewindow()
        Logthis("6", "MakeMPchart", ObjMilestonesMain)
        ' The log entry uses ptemplatename as it stands at this point, before custom-template
        ' substitution and the aheadbehindschedule and baseline+scheduledfinish renames rewrite
        ' it.
        ObjMilestonesMain.AddLogEntry("Importing from Project file: " & MSProjectFileName & " using template: " & ptemplatename)
        ' Only imports that are not custom construct templates force note highlighting off and
        ' time hidden in smart columns; a custom construct template keeps the values it already
        ' carries.
        If BUsingCustomConstructTemplate = False Then
            ObjMilestonesMain.setmiscproperty("HighlightSymbolsWithNotes", 0)
            ObjMilestonesMain.setmiscproperty("HideTimeInSmartCols", 1)
        End If

        Logthis("7", "MakeMPchart", ObjMilestonesMain)
        ' A stored 0 or 25 becomes 20 while 3 stays 3; later the combination case in custom
        ' template mode sets 1 and topleveltasks sets 2.
        If useroutlinelevel < 1 Or useroutlinelevel > 20 Then useroutlinelevel = 20
        ' -1 marks no schedule or cost stoplight column; projectstatusreport1 sets 13 and 14, and
        ' topleveltasks sets 11 and 12.
        ScheduleStopLightColumn = -1
        CostStoplightcolumn = -1
        bnotesok = True
        'Get a smart string for column 1 font 
        Try
            ' The host returns column 1's font size as a string, converted with SmartStringToInt;
            ' if the call throws, "E2" is logged and 12 is used.
            columnfontsize = SmartStringToInt((ObjMilestonesMain.getfontsize(1)), 10)

        Catch ex As Exception
            Logerrormessage("E2", "MakeMPchart")
            columnfontsize = 12

        End Try
        Logthis("8", "MakeMPchart", ObjMilestonesMain)
        ' Imports that are neither custom templates nor custom construct templates get a minimum
        ' page width and, when outlineshading is 2, the same gridline and shading arguments for
        ' entries 0, 1 and 2. The others keep their own layout, take the legend height from legend
        ' 1 and turn date headings off.
        If WhichMain <> "customtemplate" And BUsingCustomConstructTemplate = False Then
            Setminpagewidth((ObjMilestonesMain))
            If outlineshading = 2 Then
                ObjMilestonesMain.setschedulegridlinesandshades(0, -1, 0, -1, 0, 0, 0)
                ObjMilestonesMain.setschedulegridlinesandshades(1, -1, 0, -1, 0, 0, 0)
                ObjMilestonesMain.setschedulegridlinesandshades(2, -1, 0, -1, 0, 0, 0)
            End If

        Else
            ' LegendHeight holds the host's string value converted to a number.
            LegendHeight = Smartstringtodouble(ObjMilestonesMain.getlegendproperty(1, "height"))
            ' Zero here makes the date-heading step after the template switch skip these runs.
            setdateheadings = 0
            ' in the import from custom template we don't get the level scheme right, so we are missing the ganttbars-spacesaver in the SMDC
            If BUsingCustomConstructTemplate = False Then ptemplatename = CustomTemplateType
        End If
        Logthis("9", "MakeMPchart", ObjMilestonesMain)
        ObjMilestonesMain.setmiscproperty("splitduration", 1)
        ' Switches the host to 20 columns; the indent pass near the end walks columns 1 to 20 to
        ' match this layout.
        ObjMilestonesMain.use20columns()
        ' Refreshable by default each run; cost, resource and some stoplight cases clear it before
        ' their output routine.
        bRefreshable = True
        ' Schedule tags are read for every mode except builtin and coded, and are read again right
        ' before the template switch; custom template runs also reload them after the status date
        ' is set.
        If WhichMain <> "builtin" And WhichMain <> "coded" Then
            GetScheduleTags(ObjMilestonesMain)
        End If
        Getsetregistrysettings(2)
        Logthis("9.1", "MakeMPchart", ObjMilestonesMain)
        Try
            ' The two coded symbols-and-bars templates keep the host's existing task lines; every
            ' other template starts from an empty line list. A failure here or in
            ' SetStandardOptions is logged as "E3" and the import continues.
            If ptemplatename <> "codedsymbolsandbars" And ptemplatename <> "codedsymbolsandbars2" Then

                ObjMilestonesMain.DeleteAllTaskLines()
            End If

            Logthis("10", "MakeMPchart", ObjMilestonesMain)
            Call SetStandardOptions(ObjProject, ObjMilestonesMain)
            Logthis("11", "MakeMPchart", ObjMilestonesMain)
        Catch ex As Exception
            Logerrormessage("E3", "MakeMPchart")
        End Try

        Try
            Logthis("12", "MakeMPchart", ObjMilestonesMain)
            ' Status date fallback: the Project status date if MDateChk accepts it, otherwise the
            ' Project current date if accepted, otherwise the host's current date. If anything
            ' here throws, "E4" is logged and the host's current date is used.
            If MDateChk(ObjProject.StatusDate, ObjMilestonesMain) = True Then
                projectstatusdate = ObjProject.StatusDate
            Else
                If MDateChk(ObjProject.CurrentDate, ObjMilestonesMain) = True Then
                    projectstatusdate = ObjProject.CurrentDate
                Else
                    projectstatusdate = ObjMilestonesMain.getcurrentdate
                End If
            End If
            Logthis("13", "MakeMPchart", ObjMilestonesMain)
        Catch ex As Exception
            Logerrormessage("E4", "MakeMPchart")
            projectstatusdate = ObjMilestonesMain.getcurrentdate
        End Try
        codedsymbolsandbarsRowNumber = Getregistrysetting("codedsymbolsandbarsrownumber", "number1")
        codedsymbolsandbarsSymbology = Getregistrysetting("codedsymbolsandbarssymbology", "number2")
        codedsymbolsandbarsToolbox = Getregistrysetting("codedsymbolsandbarstoolbox", "number3")
        'these templates are run as another template
        If ptemplatename = "aheadbehindschedule" Then ptemplatename = "finishvariance2"
        ' Together with the aheadbehindschedule rename just above, this maps both names onto the
        ' finishvariance2 case; it happens before the switch so the Select and later checks see
        ' "finishvariance2", and custom template runs save that renamed value just below.
        If ptemplatename = "baseline+scheduledfinish" Then ptemplatename = "finishvariance2"


        Logthis("14", "MakeMPchart", ObjMilestonesMain)

        ' Custom template runs reload schedule tags and settings and store the template name,
        ' after any rename, in the registry.
        If WhichMain = "customtemplate" Then
            Call GetScheduleTags(ObjMilestonesMain)
            Getsetregistrysettings(2)
            Getsetregistrysettings(2)
            Saveregistrysetting("ptemplatename", ptemplatename)
        End If
        Logthis("15", "MakeMPChart" & WhichMain, ObjMilestonesMain)
        ' The weekend work flags are cleared on the host only in wizard and builtin modes; other
        ' modes keep the host's current weekend settings.
        If WhichMain = "wizard" Or WhichMain = "builtin" Then
            'Find out if worksaturday, worksunday
            'this is because the wizard puts these as invisible cols only, NOT column info
            'and the import will always have the invisible column empty to start with
            ObjMilestonesMain.setmiscproperty("worksaturday", "0")
            ObjMilestonesMain.setmiscproperty("worksunday", "0")
        End If
        Logthis("15.5", "MakeMPChart" & WhichMain, ObjMilestonesMain)
        ' In wizard mode the symbology chosen in the wizard becomes the template name and
        ' MakeWizardChart performs the whole build. None of the template cases or finishing steps
        ' below run; control goes straight to hiding the status form and the copy-out check.
        If WhichMain = "wizard" Then
            ptemplatename = WizardSymbologyType


            If bIsFileXML = False Then
                Logthis2("Creating Milestones schedule from File: " & ObjProject.FullName & " Project version: " & msprojectversion, ObjMilestonesMain)

            End If

            Logthis2("Main choice: " & WhichMain & " Import Choice: " & WizardSymbologyType, ObjMilestonesMain)
            Call MakeWizardChart(ObjProject, ObjMilestonesMain)


        Else

            Logthis("16", "MakeMPChart" & WhichMain, ObjMilestonesMain)

            ' Any name containing "multiplebaselin", such as "multiplebaselines2", collapses to
            ' "multiplebaselines" so one case handles every variant.
            If InStr(ptemplatename, "multiplebaselin") > 0 Then ptemplatename = "multiplebaselines"

            ' Builtin runs remember the template and majortypestring in the registry for the next
            ' run.
            If WhichMain = "builtin" Then
                'If the user is calling on a template record the template name and major template type on the reg 
                Saveregistrysetting("lasttemplateused", ptemplatename)
                Saveregistrysetting("lastmajortypestring", majortypestring)
            End If

            Logthis("17", "MakeMPChart" & WhichMain, ObjMilestonesMain)
            ' The task collection is fetched from the Project object only while the shared field
            ' is Nothing; a collection set earlier is reused as it is.
            If tasks Is Nothing Then
                tasks = ObjProject.Tasks
            End If

            Logthis2("Creating Milestones schedule from File: " & ObjProject.FullName & " Project version: " & msprojectversion, ObjMilestonesMain)
            ' The upper-case display text only feeds the log line that follows.
            timephasedsymboltext = GetFullUpperCaseText(ptemplatename, ptemplatename)
            Logthis2("Main choice: " & WhichMain & " Import Choice: " & timephasedsymboltext, ObjMilestonesMain)

            Logthis("18", "MakeMPChart" & WhichMain, ObjMilestonesMain)
            bCycleColors = False
            Logthis("19", "MakeMPChart" & ptemplatename, ObjMilestonesMain)
            If WhichMain <> "builtin" And WhichMain <> "coded" Then
                GetScheduleTags(ObjMilestonesMain)
            End If
            Getsetregistrysettings(2)
            ' The name is trimmed and then matched exactly and case-sensitively against lowercase
            ' literals; a name that matches nothing falls to Case Else, which runs Standardopts2
            ' and PutOutTasks. A typical case sets shared flags, calls Standardopts2, calls an
            ' output routine, then sets host properties. Flags assigned after Standardopts2
            ' replace any value it gave them, and host properties set after output act on the
            ' finished schedule.
            Select Case Trim(ptemplatename)

                ' The baseline is shown and the host's current date is set from
                ' ProjectCurrentDate, formatted by FormatTheDateStringShort, before tasks are
                ' written.
                Case "baselineplusactualswithstatus"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    iShowBaseline = 1
                    Call SetTheCurrentDate(FormatTheDateStringShort(ObjMilestonesMain, ProjectCurrentDate), ObjMilestonesMain)
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                Case "basicgantt"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                ' Same as basicgantt except that the baseline is hidden and bSetFontandSymbolSize
                ' is False while PutOutTasks runs.
                Case "basicgantt3"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    iShowBaseline = 0
                    bSetFontandSymbolSize = False
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                ' Start symbols are labelled with name and finish date and finish symbols get no
                ' labels; dependencies are switched on and that choice is also written to the
                ' registry, so it persists into later runs.
                Case "basicgantt4"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    iShowBaseline = 0
                    StartSymbolTextLine1 = "name"
                    StartSymbolTextLine2 = "finish"
                    StartSymbolTextLine3 = "none"
                    FinishSymbolTextLine1 = "none"
                    FinishSymbolTextLine2 = "none"
                    FinishSymbolTextLine3 = "none"
                    bSetFontandSymbolSize = False
                    setpercentcompleteforindividualbars = 1
                    icriticaltasksRed = 0
                    ganttshowdependencies = 1
                    Saveregistrysetting("ganttshowdependencies", CStr(ganttshowdependencies))
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                Case "basicgantt5"
                    bSetFontandSymbolSize = False
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    iShowBaseline = 1
                    bCycleColors = False
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                ' These flags are set before Standardopts2, so any value that routine gives the
                ' same fields replaces them. The global symbol size is applied before and again
                ' after PutOutTasks, so the schedule ends at 1.25 whatever the output routine set.
                Case "basicgantt6"
                    ganttshowdependencies = 0
                    iCurrentColor = 1
                    bSetFontandSymbolSize = False
                    iShowBaseline = 0
                    bCycleColors = True
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    ObjMilestonesMain.setglobalsymbolsize(1.25)
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    ObjMilestonesMain.setglobalsymbolsize(1.25)
                Case "basicgantt7"
                    ganttshowdependencies = 1
                    iCurrentColor = 1
                    bSetFontandSymbolSize = False
                    iShowBaseline = 1
                    bCycleColors = False
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                ' The name is written to the registry, and Putoutmultiplebaselines writes the
                ' lines instead of PutOutTasks.
                Case "multiplebaselines"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Saveregistrysetting("ptemplatename", "multiplebaselines")
                    Call Putoutmultiplebaselines(ObjProject, ObjMilestonesMain)
                ' isBaselineOn, a separate field from iShowBaseline, is cleared and summary bar
                ' display 2 is chosen before output; afterwards column 1's indent and column 11's
                ' alignment, style and size 9 are set. Custom template runs also clear smart
                ' column 2 and roll task lines up to useroutlinelevel.
                Case "basicgantt2"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    isBaselineOn = 0
                    ObjMilestonesMain.setmiscproperty("summaryBarIgnoreFillToStatus", 0)
                    ObjMilestonesMain.SetSummaryBarDisplay(2)
                    bSetFontandSymbolSize = False
                    setpercentcompleteforindividualbars = 1
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    ObjMilestonesMain.setcolumnproperty(1, "indent", 0.15)
                    ObjMilestonesMain.setcolumnproperty(11, "textalign", 1)
                    ObjMilestonesMain.setcolumnproperty(11, "fontstyle", 2)
                    ObjMilestonesMain.setcolumnproperty(11, "fontsize", 9)

                    If WhichMain = "customtemplate" Then
                        ObjMilestonesMain.setcolumnproperty(2, "SmartColumn", "none")
                        If useroutlinelevel > 0 Or useroutlinelevel < 20 Then ObjMilestonesMain.RollUpTaskLines(useroutlinelevel)
                    End If
                ' The three names share one case; "workremaining" is renamed after Standardopts2
                ' but before PutOutTasks, so the output routine and later checks see
                ' "workremainingvsmoneyremaining". Task lines are then rolled up to
                ' useroutlinelevel.
                Case "budgetvsactual", "workremainingvsmoneyremaining", "workremaining"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If ptemplatename = "workremaining" Then ptemplatename = "workremainingvsmoneyremaining"

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    If useroutlinelevel > 0 Or useroutlinelevel < 20 Then ObjMilestonesMain.RollUpTaskLines(useroutlinelevel)

                ' iShowBaseline comes from the registry with "1" as the default; 1 maps to
                ' Hidebaseline 0 (shown) and any other value to Hidebaseline 1 (hidden).
                ' bsetupthecolumns is False while Standardopts2 and PutOutTasksCoded run.
                Case "codedfinishdates"


                    setpercentcompleteforindividualbars = 1
                    icriticaltasksRed = 0
                    iShowBaseline = Getregistrysettinginteger("iShowBaseline", "1")
                    If iShowBaseline = 1 Then
                        ObjMilestonesMain.setmiscproperty("Hidebaseline", 0)
                    Else
                        ObjMilestonesMain.setmiscproperty("Hidebaseline", 1)
                    End If
                    bsetupthecolumns = False
                    Standardopts2(ObjProject, ObjMilestonesMain)

                    Call PutOutTasksCoded(ObjProject, ObjMilestonesMain)


                ' icriticaltasksRed is cleared after Standardopts2, so critical tasks are not
                ' coloured red whatever that routine set.
                Case "codedoutlined"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    icriticaltasksRed = 0

                    Call PutOutTasksCodedOutlined(ObjProject, ObjMilestonesMain)

                ' The summary-bar fill and baseline summary settings are applied after
                ' PutOutTasksCoded, so they change the finished schedule rather than the output
                ' step.
                Case "codedsymbolswithslips"
                    bsetupthecolumns = False


                    Standardopts2(ObjProject, ObjMilestonesMain)
                    icriticaltasksRed = 0
                    Call PutOutTasksCoded(ObjProject, ObjMilestonesMain)
                    bsetupthecolumns = False
                    ObjMilestonesMain.setmiscproperty("summaryBarIgnoreFillToStatus", 0)
                    ObjMilestonesMain.SetHideBaselineSummaryBar("off")

                ' Both names share this coded path; GetTitles loads titles before PutOutTasksCoded
                ' writes the lines.
                Case "codedpresentationtimeline", "birdsonthewire"
                    '9/28/2008  so that coded symbols and codedsymbolswithslips come out the same way with white space before labels
                    setpercentcompleteforindividualbars = 1

                    bsetupthecolumns = False
                    Standardopts2(ObjProject, ObjMilestonesMain)


                    icriticaltasksRed = 0

                    Call GetTitles()
                    Call PutOutTasksCoded(ObjProject, ObjMilestonesMain)

                ' Runs its output routine directly, without Standardopts2 or any flag change;
                ' together with codedsymbolsandbars2 it kept the existing task lines, and it is
                ' left out of the end-of-run indent pass.
                Case "codedsymbolsandbars"

                    Call PutOutTasksCodedSymbolsAndBars(ObjProject, ObjMilestonesMain)

                ' setdateheadings is cleared after Standardopts2; because the name starts with
                ' "code", the date-range step after the switch skips this template anyway.
                Case "codedsymbolsandbars2"
                    setpercentcompleteforindividualbars = 1
                    bsetupthecolumns = False
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    setdateheadings = 0
                    Call PutOutTasksCoded(ObjProject, ObjMilestonesMain)

                Case "codedganttbars", "codedganttchart"
                    icriticaltasksRed = 0

                    bsetupthecolumns = False
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call PutOutTasksCoded(ObjProject, ObjMilestonesMain)
                    bsetupthecolumns = False

                ' A failure setting the current date is swallowed so these coded templates still
                ' build; here the summary bar settings are applied before PutOutTasksCodedSymbols,
                ' unlike codedsymbolswithslips.
                Case "codedsymbols", "codedsummary"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    bsetupthecolumns = False
                    Try
                        Call SetTheCurrentDate(FormatTheDateStringShort(ObjMilestonesMain, ProjectCurrentDate), ObjMilestonesMain)

                    Catch ex As Exception

                    End Try
                    ObjMilestonesMain.setmiscproperty("summaryBarIgnoreFillToStatus", 0)
                    ObjMilestonesMain.SetHideBaselineSummaryBar("off")
                    Call PutOutTasksCodedSymbols(ObjProject, ObjMilestonesMain)

                ' In custom template mode, toolbox symbol 2 gets type 41 with black fill and
                ' outline at global size 0.65 for FormatTheSchedule. Its fill then switches to
                ' blue and useroutlinelevel becomes 1 before TasksComboSummary, and the blue fill
                ' is set once more after output.
                Case "combination"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "Type", 41)
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 0))
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))
                        ObjMilestonesMain.setglobalsymbolsize(0.65)
                        FormatTheSchedule(ObjProject, ObjMilestonesMain)
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "Type", 41)
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 255))
                        useroutlinelevel = 1
                    End If
                    Call TasksComboSummary(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then ObjMilestonesMain.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 255))


                Case "compactgantt"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                ' The connector fill is set to RGB(255, 255, 213) before and after output, so it
                ' ends at that value even if the output routine changed it; the status date line
                ' is then turned off.
                Case "compactsequentialtasks"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    ObjMilestonesMain.settoolboxHorizontalConnectorProperty(1, "fillcolor", RGB(255, 255, 213))
                    Call PutOutTasksCompactSequential(ObjProject, ObjMilestonesMain)

                    ObjMilestonesMain.settoolboxHorizontalConnectorProperty(1, "fillcolor", RGB(255, 255, 213))
                    ObjMilestonesMain.setmiscproperty("ShowStatusDateLine", 0)


                ' Column tags are set on the host before output and the earned value smart columns
                ' after it; "leave" is passed through as a tag value. Columns 1 to 5 and 11 to 15
                ' all fall within the 20-column layout.
                Case "condensedearnedvalue"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    ObjMilestonesMain.setcolumnproperty(1, "columntag", "leave")
                    ObjMilestonesMain.setcolumnproperty(2, "columntag", "leave")
                    ObjMilestonesMain.setcolumnproperty(3, "columntag", "actualcost")
                    ObjMilestonesMain.setcolumnproperty(4, "columntag", "baselinecost")
                    ObjMilestonesMain.setcolumnproperty(5, "columntag", "name")
                    ObjMilestonesMain.setcolumnproperty(11, "columntag", "leave")
                    ObjMilestonesMain.setcolumnproperty(12, "columntag", "leave")
                    ObjMilestonesMain.setcolumnproperty(13, "columntag", "leave")
                    ObjMilestonesMain.setcolumnproperty(14, "columntag", "leave")
                    ObjMilestonesMain.setcolumnproperty(15, "columntag", "values")
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                    ObjMilestonesMain.setcolumnproperty(1, "SmartColumn", "EV-EV")
                    ObjMilestonesMain.setcolumnproperty(2, "SmartColumn", "EV-PV")
                    ObjMilestonesMain.setcolumnproperty(3, "SmartColumn", "EV-AC")
                    ObjMilestonesMain.setcolumnproperty(4, "SmartColumn", "EV-BAC")
                    ObjMilestonesMain.setcolumnproperty(11, "SmartColumn", "EV-SV")
                    ObjMilestonesMain.setcolumnproperty(12, "SmartColumn", "EV-CV")
                    ObjMilestonesMain.setcolumnproperty(13, "SmartColumn", "EV-SPI")
                    ObjMilestonesMain.setcolumnproperty(14, "SmartColumn", "EV-CPI")
                    ObjMilestonesMain.setcolumnproperty(15, "SmartColumn", "values")
                ' Critical tasks are coloured red unless in custom template mode; custom runs set
                ' toolbox symbol 2's fill to blue after CondensedFinishDates.
                Case "condensedfinishdates"
                    setpercentcompleteforindividualbars = 1
                    Standardopts2(ObjProject, ObjMilestonesMain)

                    If WhichMain <> "customtemplate" Then icriticaltasksRed = 1
                    Call CondensedFinishDates(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then ObjMilestonesMain.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 255))
                Case "costvariance2"

                    If WhichMain = "customtemplate" Then SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestonesMain)
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    bRefreshable = False
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)



                ' After output, runs that are not custom templates get global symbol size 1.15 and
                ' a 0.15 indent on column 1.
                Case "costandschedulestoplight"
                    If WhichMain = "customtemplate" Then SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestonesMain)
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    bRefreshable = False
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    If WhichMain <> "customtemplate" Then
                        ObjMilestonesMain.setglobalsymbolsize(1.15)
                        ObjMilestonesMain.setcolumnproperty(1, "Indent", 0.15)

                    End If

                ' SetupTHEevvaluesets and Setvaluesetalignments prepare value sets, AddValueSet
                ' adds PV and EV with a second argument of 1, PutOutTasks writes the lines, and
                ' Setglobalvaluesets runs last. The other earned value cases follow this order,
                ' some calling Setvaluesetalignments after the AddValueSet calls instead.
                Case "costaccountplan"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call SetupTHEevvaluesets(ObjProject, ObjMilestonesMain)
                    Call Setvaluesetalignments(ObjProject, ObjMilestonesMain)
                    ' this is a total cost summary.  
                    'the cost columns are sum columns
                    Call AddValueSet("PV", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("EV", 1, ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then
                        isDateSensitive = 0
                        iShowBaseline = 1
                    End If

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                    Call Setglobalvaluesets(ObjProject, ObjMilestonesMain)
                Case "costsummarywithgraph"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call PutOutAllTasksStandardOptions(ObjProject, ObjMilestonesMain)
                ' In custom template mode, smart column 13 becomes "Calculation" before
                ' Standardopts2 and dependencies are hidden. After output, symbol 1 is marked
                ' Baseline, summary bar display 0 is chosen, column 3 is indented and column 2 is
                ' left aligned.
                Case "costvariance"

                    If WhichMain = "customtemplate" Then
                        ObjMilestonesMain.setcolumnproperty(13, "Smartcolumn", "Calculation")
                    End If
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then
                        ganttshowdependencies = 0

                    End If
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                    If WhichMain = "customtemplate" Then
                        ObjMilestonesMain.settoolboxsymbolproperty(1, "Special", "Baseline")
                        'anything other than 0 shows the baseline 
                        ObjMilestonesMain.SetSummaryBarDisplay(0)
                        ObjMilestonesMain.setcolumnproperty(3, "Indent", 0.15)
                        ObjMilestonesMain.setcolumnproperty(2, "TextAlign", 0)



                    End If


                ' Project files get AC and Baseline Cost value sets through the earned value
                ' helpers; XML files skip that and set value sets 1 and 2 to type "3". Runs that
                ' are not custom templates then show calculation column 2's number with its
                ' indicator, at symbol size 1.0 and no decimals.
                Case "costvariance1"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    bRefreshable = False
                    If bIsFileXML = False Then
                        Call SetupTHEevvaluesets(ObjProject, ObjMilestonesMain)
                        Call Setvaluesetalignments(ObjProject, ObjMilestonesMain)

                        Call AddValueSet("AC", 1, ObjProject, ObjMilestonesMain)
                        Call AddValueSet("Baseline Cost", 1, ObjProject, ObjMilestonesMain)
                    End If
                    If bIsFileXML Then
                        ObjMilestonesMain.setvaluesetproperty(1, "type", "3")
                        ObjMilestonesMain.setvaluesetproperty(2, "type", "3")
                    End If
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                    Call Setglobalvaluesets(ObjProject, ObjMilestonesMain)

                    If WhichMain <> "customtemplate" Then
                        ObjMilestonesMain.setcalculationcolumnproperties(2, "DisplayNumberAlso", 1)
                        ObjMilestonesMain.setcalculationcolumnproperties(2, "IndicatorAlign", 1)
                        ObjMilestonesMain.setcalculationcolumnproperties(2, "SymbolSize", 1.0)
                        ObjMilestonesMain.setcolumnproperty(2, "NumberDecimals", 0)
                        ObjMilestonesMain.setcolumnproperty(1, "Indent", 0.15)

                    End If
                ' SPI and CPI are added with a second argument of 2, while the money value sets
                ' use 1.
                Case "cpispievfields", "cpispievfields(timephased)", "evcpispievfields"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call SetupTHEevvaluesets(ObjProject, ObjMilestonesMain)
                    Call AddValueSet("PV", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("EV", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("AC", 1, ObjProject, ObjMilestonesMain)

                    Call AddValueSet("Baseline Cost", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("Cost", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("SPI", 2, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("CPI", 2, ObjProject, ObjMilestonesMain)
                    Call Setvaluesetalignments(ObjProject, ObjMilestonesMain)

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    Call Setglobalvaluesets(ObjProject, ObjMilestonesMain)

                Case "criticaltasks"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then iShowBaseline = 1
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                Case "currentvsexpectedcosts", "currentvsexpectedcosts(timephased)"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call SetupTHEevvaluesets(ObjProject, ObjMilestonesMain)
                    Call Setvaluesetalignments(ObjProject, ObjMilestonesMain)
                    Call AddValueSet("AC", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("Baseline Cost", 1, ObjProject, ObjMilestonesMain)
                    ' Symbol size follows LinesPerPage: 20 or fewer gives 0.9, 21 to 25 gives 0.7,
                    ' 26 to 30 gives 0.6, above 30 gives 0.5. Example: 28 lines applies 0.6, while
                    ' 35 lines gives 0.5, which the greater-than test skips, leaving column 12 at
                    ' its existing size.
                    If WhichMain = "customtemplate" Then
                        bRefreshable = False
                        iShowBaseline = 1
                        Dim Dsymbolsize As Double
                        Dsymbolsize = 0.9
                        If LinesPerPage > 20 Then Dsymbolsize = 0.7
                        If LinesPerPage > 25 Then Dsymbolsize = 0.6
                        If LinesPerPage > 30 Then Dsymbolsize = 0.5
                        If Dsymbolsize > 0.5 Then ObjMilestonesMain.setcalculationcolumnproperties(12, "SymbolSize", Dsymbolsize)
                        ObjMilestonesMain.setcolumnproperty(12, "Smartcolumn", "Values")

                    End If

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then ObjMilestonesMain.setcolumnproperty(12, "Smartcolumn", "Values")

                    Call Setglobalvaluesets(ObjProject, ObjMilestonesMain)
                ' currentplan and currentplanplusbaseline skip Standardopts2 and differ only in
                ' iShowBaseline.
                Case "currentplan"
                    'this is the minimal schedule with no colors, no baseline
                    iShowBaseline = 0
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                Case "currentplanplusbaseline"
                    iShowBaseline = 1
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                ' Critical tasks are coloured red unless in custom template mode, where the legend
                ' height is set to 1.0 instead.
                Case "datecomparison", "datecomparison1"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain <> "customtemplate" Then icriticaltasksRed = 1

                    If WhichMain = "customtemplate" Then
                        ObjMilestonesMain.SetLegendHeight(1.0)

                    End If
                    Call DateComparison(ObjProject, ObjMilestonesMain)
                ' Custom template runs roll task lines up to useroutlinelevel after output.
                Case "detailedgantt", "projectstatusreport"

                    Standardopts2(ObjProject, ObjMilestonesMain)

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then
                        If useroutlinelevel > 0 Or useroutlinelevel < 20 Then ObjMilestonesMain.RollUpTaskLines(useroutlinelevel)

                    End If

                Case "dynamicrollup"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call GetTitles()
                    Call PutOutTasksCoded(ObjProject, ObjMilestonesMain)
                ' In custom template mode, symbol text is made transparent and links are hidden
                ' before output, and nothing in this case turns them back on.
                Case "dashboardchart6", "dashboardchart7", "dashboardchart8", "dashboardchart9", "projectdashboard0"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call SetupTHEevvaluesets(ObjProject, ObjMilestonesMain)
                    Call Setvaluesetalignments(ObjProject, ObjMilestonesMain)
                    Call AddValueSet("PV", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("EV", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("AC", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("Baseline Cost", 1, ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then
                        Call SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestonesMain)
                        ObjMilestonesMain.SetShowLinks("Off")
                        iShowBaseline = 1
                    End If

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    Call Setglobalvaluesets(ObjProject, ObjMilestonesMain)
                ' In custom template mode, links are hidden while PutOutTasks runs and turned on
                ' again afterwards; only dashboardchart5 also makes smart column 2 a Values
                ' column.
                Case "dashboardchart4", "dashboardchart5"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then
                        Call SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestonesMain)
                        ObjMilestonesMain.SetShowLinks("Off")
                        iShowBaseline = 1
                    End If

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then ObjMilestonesMain.SetShowLinks("on")
                    If ptemplatename = "dashboardchart5" Then ObjMilestonesMain.setcolumnproperty(2, "SmartColumn", "Values")
                    ObjMilestonesMain.Refresh()
                ' Smart columns and column tags are set on the host before Standardopts2 runs;
                ' after output every line is refreshed individually.
                Case "earnedvaluedashboard"
                    ObjMilestonesMain.setcolumnproperty(1, "SmartColumn", "EV-PV")
                    ObjMilestonesMain.setcolumnproperty(2, "SmartColumn", "EV-EV")
                    ObjMilestonesMain.setcolumnproperty(3, "SmartColumn", "EV-AC")
                    ObjMilestonesMain.setcolumnproperty(4, "SmartColumn", "EV-BAC")
                    ObjMilestonesMain.setcolumnproperty(12, "SmartColumn", "EV-SV")
                    ObjMilestonesMain.setcolumnproperty(13, "SmartColumn", "EV-CV")
                    ObjMilestonesMain.setcolumnproperty(14, "SmartColumn", "EV-CPI")
                    'blanking out the value fields for all in the template
                    ObjMilestonesMain.setcolumnproperty(1, "columntag", "leave")
                    ObjMilestonesMain.setcolumnproperty(2, "columntag", "leave")
                    ObjMilestonesMain.setcolumnproperty(3, "columntag", "actualcost")
                    ObjMilestonesMain.setcolumnproperty(4, "columntag", "baselinecost")
                    ObjMilestonesMain.setcolumnproperty(12, "columntag", "leave")
                    ObjMilestonesMain.setcolumnproperty(13, "columntag", "leave")
                    ObjMilestonesMain.setcolumnproperty(14, "columntag", "leave")

                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then
                        Call SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestonesMain)
                        iShowBaseline = 1

                    End If

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    ObjMilestonesMain.Refresh()
                    iresult = SmartStringToInt(ObjMilestonesMain.getnumberoflines, 10)
                    For icurrentrow = 1 To iresult

                        ObjMilestonesMain.refreshtask(icurrentrow)

                    Next

                Case "evspipercentagebar", "spipercentagebar"
                    iShowBaseline = 1
                    'this asks which type of bar to use to display SPI
                    spibartype = Getregistrysetting("spibartype", "number")
                    'this time we want to get the name of the schedule variance used if possible
                    spibarstring = Getregistrysetting("spibarstring", "spi")
                    ' XML files label column 2 with the spibarstring setting (default "spi");
                    ' Project files use "SPI".
                    If bIsFileXML Then
                        ColumnLeft(2) = spibarstring
                    Else
                        ColumnLeft(2) = "SPI"
                    End If
                    Standardopts2(ObjProject, ObjMilestonesMain)

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    ' The shorter alias "spipercentagebar" is rewritten after output so the
                    ' finishing steps see a single name.
                    ptemplatename = "evspipercentagebar"
                    ObjMilestonesMain.setsymbolfilltostatus("On")


                Case "evplusremainingfunds", "evplusremainingfunds(timephased)", "ev+remainingfunds"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call SetupTHEevvaluesets(ObjProject, ObjMilestonesMain)
                    Call Setvaluesetalignments(ObjProject, ObjMilestonesMain)
                    Call AddValueSet("Cost", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("EV", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("AC", 1, ObjProject, ObjMilestonesMain)
                    ' Custom template runs add a Remaining Funds value set, relabel columns 1 to
                    ' 5, hide links and reapply the value set alignments for the new set.
                    If WhichMain = "customtemplate" Then
                        Call AddValueSet("Remaining Funds", 1, ObjProject, ObjMilestonesMain)
                        isDateSensitive = 0
                        ColumnLeft(1) = "Name"
                        ColumnLeft(2) = "CV"
                        ColumnLeft(4) = "%complete"
                        ColumnLeft(3) = "SV"
                        ColumnLeft(5) = "Remaining Cost"
                        bRemainingCost = True
                        bRemainingCost = True
                        ' The value set is addressed by name; Type3Column is set to 5, the column
                        ' ColumnLeft(5) names "Remaining Cost".
                        ObjMilestonesMain.setvaluesetproperty("Remaining Funds", "Type", 3)
                        ObjMilestonesMain.setvaluesetproperty("Remaining Funds", "Type3Column", 5)
                        ObjMilestonesMain.setvaluesetproperty("Remaining Funds", "Show", "GraphCumulativeOn")
                        ObjMilestonesMain.SetShowLinks("Off")
                        Call Setvaluesetalignments(ObjProject, ObjMilestonesMain)
                        iShowBaseline = 1

                    End If

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    Call Setglobalvaluesets(ObjProject, ObjMilestonesMain)
                    With ObjMilestonesMain
                        If WhichMain = "customtemplate" Then
                            isDateSensitive = 0
                            ObjMilestonesMain.setvaluesetproperty("Remaining Funds", "Type", 3)

                        End If
                    End With


                ' Critical tasks are red unless in custom template mode; iAddProjectSummaryBars is
                ' set to 1 here, in the rolled-up variants and in projectreport, while
                ' finishdates+cost leaves the field as it already is.
                Case "finishdates"
                    setpercentcompleteforindividualbars = 1
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain <> "customtemplate" Then icriticaltasksRed = 1
                    iAddProjectSummaryBars = 1
                    Call Finishdates(ObjProject, ObjMilestonesMain)

                Case "finishdates+cost"
                    setpercentcompleteforindividualbars = 1
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain <> "customtemplate" Then icriticaltasksRed = 1
                    Call Finishdates(ObjProject, ObjMilestonesMain)

                ' The legend is shown; after output, column 2 becomes a Values column outside
                ' custom template mode, and column 3 shows no decimals in custom template mode.
                Case "finishdatesplusstatus"
                    setpercentcompleteforindividualbars = 1
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    bRefreshable = True
                    If WhichMain <> "customtemplate" Then icriticaltasksRed = 1
                    iShowLegend = 1
                    Call Finishplusstatus(ObjProject, ObjMilestonesMain)
                    If WhichMain <> "customtemplate" Then ObjMilestonesMain.setcolumnproperty(2, "SmartColumn", "Values")
                    If WhichMain = "customtemplate" Then ObjMilestonesMain.setcolumnproperty(3, "NumberDecimals", 0)


                ' Outside custom template mode, summary display 2 and fill-to-status off for
                ' symbols and connectors are applied before Finishdates and again after it, with
                ' global symbol size 1.0, so these settings hold whatever Finishdates changed.
                Case "finishdatesrolledup", "milestones-finishdatesrolleduptosummarylevel", "finishdatesrolleduptosummarylevel"
                    setpercentcompleteforindividualbars = 1
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    ObjMilestonesMain.setsummarybardisplay(2)
                    If WhichMain <> "customtemplate" Then icriticaltasksRed = 1

                    If WhichMain <> "customtemplate" Then ObjMilestonesMain.setsymbolfilltostatus("off")

                    If WhichMain <> "customtemplate" Then ObjMilestonesMain.setconnectorfilltostatus("off")
                    iAddProjectSummaryBars = 1
                    Call Finishdates(ObjProject, ObjMilestonesMain)
                    If WhichMain <> "customtemplate" Then ObjMilestonesMain.setglobalsymbolsize(1.0)

                    If WhichMain <> "customtemplate" Then ObjMilestonesMain.setsummarybardisplay(2)

                    If WhichMain <> "customtemplate" Then ObjMilestonesMain.setsymbolfilltostatus("off")

                    If WhichMain <> "customtemplate" Then ObjMilestonesMain.setconnectorfilltostatus("off")

                ' StoplightColumnnumber 10 is set after Standardopts2; after output, runs that are
                ' not custom templates make column 1 a Values column and left-align column 11.
                Case "finishvariance"
                    setpercentcompleteforindividualbars = 1

                    If WhichMain <> "customtemplate" Then icriticaltasksRed = 1

                    Standardopts2(ObjProject, ObjMilestonesMain)
                    StoplightColumnnumber = 10

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    If WhichMain <> "customtemplate" Then
                        ObjMilestonesMain.setcolumnproperty(1, "SmartColumn", "Values")
                        ObjMilestonesMain.setcolumnproperty(11, "Textalign", 0)

                    End If

                ' Also serves aheadbehindschedule and baseline+scheduledfinish through the renames
                ' before the switch; after output, column 11 becomes a hidden Values smart column
                ' and the global symbol size is 1.25.
                Case "finishvariance2"
                    setpercentcompleteforindividualbars = 1
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain <> "customtemplate" Then icriticaltasksRed = 0
                    bRefreshable = True
                    If WhichMain = "customtemplate" Then SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestonesMain)
                    Call TasksBaselinemilestones(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then ObjMilestonesMain.SetShowLinks("on")
                    ObjMilestonesMain.setglobalsymbolsize(1.25)
                    ObjMilestonesMain.setcolumnproperty(11, "smartcolumn", "values")
                    ObjMilestonesMain.setcolumnproperty(11, "hidden", "yes")

                Case "dashboardsummarychart"

                    iShowBaseline = 1

                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                ' ganttbars-current and ganttbars-currentandbaseline differ only in iShowBaseline;
                ' both set the host's current date before output.
                Case "ganttbars-current"
                    Standardopts2(ObjProject, ObjMilestonesMain)

                    iShowBaseline = 0

                    Call SetTheCurrentDate(FormatTheDateStringShort(ObjMilestonesMain, ProjectCurrentDate), ObjMilestonesMain)

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                Case "ganttbars-currentandbaseline"
                    Standardopts2(ObjProject, ObjMilestonesMain)

                    iShowBaseline = 1

                    Call SetTheCurrentDate(FormatTheDateStringShort(ObjMilestonesMain, ProjectCurrentDate), ObjMilestonesMain)

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                Case "ganttbars-custom", "ganttbars-customsymbology2"

                    Standardopts2(ObjProject, ObjMilestonesMain)

                    Call SetTheCurrentDate(FormatTheDateStringShort(ObjMilestonesMain, ProjectCurrentDate), ObjMilestonesMain)

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                Case "ganttbars-customsymbology"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call SetTheCurrentDate(FormatTheDateStringShort(ObjMilestonesMain, ProjectCurrentDate), ObjMilestonesMain)
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                Case "ganttbars-spacesaver"

                    Standardopts2(ObjProject, ObjMilestonesMain)

                    Call PutOutTasksSpaceSaver(ObjProject, ObjMilestonesMain)

                ' The status date line is turned off before PutOutTasksCompactSequential runs.
                Case "ganttbars-compactsequential"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    ObjMilestonesMain.setmiscproperty("ShowStatusDateLine", 0)

                    Call PutOutTasksCompactSequential(ObjProject, ObjMilestonesMain)

                ' Custom template runs clear smart column 1 after the value sets are finalised.
                Case "graphbelowschedule", "graphbelowschedule(timephased)"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call SetupTHEevvaluesets(ObjProject, ObjMilestonesMain)
                    Call Setvaluesetalignments(ObjProject, ObjMilestonesMain)
                    Call AddValueSet("PV", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("EV", 1, ObjProject, ObjMilestonesMain)


                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    Call Setglobalvaluesets(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then
                        ObjMilestonesMain.setcolumnproperty(1, "SmartColumn", "none")
                        isDateSensitive = 0
                    End If

                ' Custom template runs apply value set alignments again, set global symbol size 1
                ' and call Setglobalvaluesets twice; other runs call it once.
                Case "graphonschedule", "graphonschedule(timephased)"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call SetupTHEevvaluesets(ObjProject, ObjMilestonesMain)
                    Call Setvaluesetalignments(ObjProject, ObjMilestonesMain)

                    Call AddValueSet("Baseline Cost", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("EV", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("PV", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("AC", 1, ObjProject, ObjMilestonesMain)

                    If WhichMain = "customtemplate" Then
                        Call Setvaluesetalignments(ObjProject, ObjMilestonesMain)
                        isDateSensitive = 0
                        Call Setvaluesetalignments(ObjProject, ObjMilestonesMain)
                        ObjMilestonesMain.setglobalsymbolsize(1)

                    End If

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then
                        Call Setglobalvaluesets(ObjProject, ObjMilestonesMain)
                        isDateSensitive = 0

                    End If

                    Call Setglobalvaluesets(ObjProject, ObjMilestonesMain)

                ' Symbol and connector fill-to-status are turned off after PutOutTasksScatter.
                Case "milestones-scatterchart"
                    setpercentcompleteforindividualbars = 1
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    '============================
                    Call PutOutTasksScatter(ObjProject, ObjMilestonesMain)
                    ObjMilestonesMain.setconnectorfilltostatus("off")
                    ObjMilestonesMain.setsymbolfilltostatus("off")


                ' Works like condensedfinishdates but without Standardopts2; custom runs set
                ' toolbox symbol 2 to type 41 at global size 0.65 and end with a blue fill.
                Case "milestones-condensedfinishdates"
                    If WhichMain <> "customtemplate" Then icriticaltasksRed = 1
                    setpercentcompleteforindividualbars = 1
                    If WhichMain = "customtemplate" Then
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "Type", 41)
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 0))
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))
                        ObjMilestonesMain.setglobalsymbolsize(0.65)
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "Type", 41)
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 255))
                    End If
                    Call CondensedFinishDates(ObjProject, ObjMilestonesMain)

                    If WhichMain = "customtemplate" Then ObjMilestonesMain.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 255))

                ' Fill-to-status is turned off before output and Standardopts2 is not called;
                ' custom runs make symbol text transparent.
                Case "milestones-finishandbaseline", "finishandbaseline"
                    setpercentcompleteforindividualbars = 1
                    ObjMilestonesMain.setconnectorfilltostatus("off")
                    ObjMilestonesMain.setsymbolfilltostatus("off")
                    If WhichMain = "customtemplate" Then SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestonesMain)

                    Call TasksBaselinemilestones(ObjProject, ObjMilestonesMain)

                ' ApplyAGanttView runs between Standardopts2 and PutOutTasks.
                Case "multipleprojectstodolist"

                    Standardopts2(ObjProject, ObjMilestonesMain)
                    ApplyAGanttView(ObjProject, ObjMilestonesMain)
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                ' Column setup is off and Standardopts2 is not called; custom runs set summary
                ' display 2 and show the baseline, then clear smart column 2 after output.
                Case "nocolumns"
                    bsetupthecolumns = False
                    If WhichMain = "customtemplate" Then
                        ObjMilestonesMain.SetSummaryBarDisplay(2)
                        ObjMilestonesMain.setmiscproperty("summaryBarIgnoreFillToStatus", 0)

                        iShowBaseline = 1
                    End If

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                    If WhichMain = "customtemplate" Then ObjMilestonesMain.setcolumnproperty(2, "SmartColumn", "none")

                Case "overallocated"
                    Call Overallocated(ObjProject, ObjMilestonesMain)
                ' Date headings are off, and this template is also excluded from the date-range
                ' step after the switch.
                Case "percentcompletebargraph"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    setdateheadings = 0

                    bRefreshable = False
                    Putoutpercentagebars(ObjProject, ObjMilestonesMain)

                ' Custom template runs set DatePosition 13 on toolbox symbols 1 and 2 and turn
                ' automation dependency mode off before Finishdates.
                Case "projectreport"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain <> "customtemplate" Then icriticaltasksRed = 1
                    If WhichMain = "customtemplate" Then
                        ObjMilestonesMain.settoolboxsymbolproperty(1, "DatePosition", 13)
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "DatePosition", 13)
                        ObjMilestonesMain.setautomationdependencymode("off")
                    End If
                    iAddProjectSummaryBars = 1
                    Call Finishdates(ObjProject, ObjMilestonesMain)

                ' Value set alignments are applied after the value sets are added, and applied
                ' again in custom template mode.
                Case "performancereview", "performancereview(timephased)"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    'this sets up the variables for each template.  If working northing else it is a breeze
                    'showing columns means that we have to add savealign to the rightmiddle and bottom, and to vfill
                    Call SetupTHEevvaluesets(ObjProject, ObjMilestonesMain)
                    Call AddValueSet("PV", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("EV", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("AC", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("Baseline Cost", 1, ObjProject, ObjMilestonesMain)
                    Call Setvaluesetalignments(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then
                        isDateSensitive = 0
                        Call Setvaluesetalignments(ObjProject, ObjMilestonesMain)
                    End If

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    Call Setglobalvaluesets(ObjProject, ObjMilestonesMain)


                ' isDateSensitive is cleared after output for every run of this case, not only
                ' custom ones.
                Case "performanceindicators", "performanceindicators(timephased)"
                    Standardopts2(ObjProject, ObjMilestonesMain)

                    'this sets up the variables for each template.  If working northing else it is a breeze
                    'showing columns means that we have to add savealign to the rightmiddle and bottom, and to vfill
                    Call SetupTHEevvaluesets(ObjProject, ObjMilestonesMain)
                    'DON'T need the cost YET
                    Call Setvaluesetalignments(ObjProject, ObjMilestonesMain)
                    Call AddValueSet("PV", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("EV", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("AC", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("SPI", 2, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("CPI", 2, ObjProject, ObjMilestonesMain)

                    If WhichMain = "customtemplate" Then
                        isDateSensitive = 0
                        ObjMilestonesMain.setglobalsymbolsize(1)
                    End If

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    Call Setglobalvaluesets(ObjProject, ObjMilestonesMain)
                    isDateSensitive = 0
                ' In custom template mode the page is set to 17 by 11 before and after output, and
                ' smart columns 3 and 4 become Values only when msprojectversion is above 9.
                ' Afterwards the legend, data graph height, two font styles and fixed widths for
                ' columns 1 to 4 and 11 to 15 are set.
                Case "performancereview2(timephased)"

                    ' this is to try new datagraph features
                    Standardopts2(ObjProject, ObjMilestonesMain)

                    Call SetupTHEevvaluesets(ObjProject, ObjMilestonesMain)
                    Call Setvaluesetalignments(ObjProject, ObjMilestonesMain)
                    Call AddValueSet("PV", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("EV", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("AC", 1, ObjProject, ObjMilestonesMain)
                    Call AddValueSet("Baseline Cost", 1, ObjProject, ObjMilestonesMain)

                    If WhichMain = "customtemplate" Then
                        ObjMilestonesMain.setpagesize(17, 11)
                        isDateSensitive = 0
                        If msprojectversion > 9 Then
                            ObjMilestonesMain.setcolumnproperty(3, "SmartColumn", "Values")
                            ObjMilestonesMain.setcolumnproperty(4, "SmartColumn", "Values")
                        End If
                    End If

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    Call Setglobalvaluesets(ObjProject, ObjMilestonesMain)

                    If WhichMain = "customtemplate" Then
                        isDateSensitive = 0
                        ObjMilestonesMain.SetLegendHeight(1.0)
                        ObjMilestonesMain.setdatagraphproperty(1, "Height", .8)
                        ObjMilestonesMain.setfontstyle(22, 0, 14)
                        ObjMilestonesMain.setfontstyle(23, 0, 10)
                        ObjMilestonesMain.setcolumnwidth(1, 2.3)
                        ObjMilestonesMain.setcolumnwidth(2, 0.9)
                        ObjMilestonesMain.setcolumnwidth(3, 0.9)
                        ObjMilestonesMain.setcolumnwidth(4, 0.6)
                        ObjMilestonesMain.setcolumnwidth(11, 0.9)
                        ObjMilestonesMain.setcolumnwidth(12, 0.9)
                        ObjMilestonesMain.setcolumnwidth(13, 0.9)
                        ObjMilestonesMain.setcolumnwidth(14, 0.9)
                        ObjMilestonesMain.setcolumnwidth(15, 0.7)

                        ObjMilestonesMain.setpagesize(17, 11)

                    End If
                ' Custom template runs make symbol text transparent before output and turn links
                ' on after it.
                Case "projectdashboard", "projectfundingdashboard"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestonesMain)

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then ObjMilestonesMain.SetShowLinks("on")

                ' Schedule and cost stoplights go to columns 13 and 14, and links are turned on
                ' after output in every mode.
                Case "projectstatusreport1"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestonesMain)
                    ScheduleStopLightColumn = 13
                    CostStoplightcolumn = 14
                    iShowBaseline = 1
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    ObjMilestonesMain.SetShowLinks("on")

                ' Links are turned off and rows autosized before output rather than after.
                Case "projectstatusreport2", "projectstatusreport6"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestonesMain)
                    ObjMilestonesMain.SetShowLinks("off")
                    ObjMilestonesMain.autosizerows(1)
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                ' These three skip Standardopts2; custom runs make symbol text transparent and
                ' turn links on after output.
                Case "projectstatusreport8", "projectstatusreport9", "projectstatusreport10"

                    If WhichMain = "customtemplate" Then SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestonesMain)
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then ObjMilestonesMain.SetShowLinks("on")

                ' presentationtimeline and presentationtimeline-angledtext run the same
                ' statements.
                Case "presentationtimeline"
                    setpercentcompleteforindividualbars = 1
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call PutOutTasksPresentationTimeline(ObjProject, ObjMilestonesMain)


                Case "presentationtimeline-angledtext"
                    setpercentcompleteforindividualbars = 1
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call PutOutTasksPresentationTimeline(ObjProject, ObjMilestonesMain)


                ' Not refreshable, with dependencies shown; custom runs make symbol text
                ' transparent and turn links on after output.
                Case "remainingduration"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    bRefreshable = False
                    ganttshowdependencies = 1

                    If WhichMain = "customtemplate" Then SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestonesMain)

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then ObjMilestonesMain.SetShowLinks("on")

                ' Date sensitivity and dependencies are on. Custom template runs hide links during
                ' output, set the current date only for Project files, and hide the baseline;
                ' afterwards they turn links on, clear smart column 2 and reset isDateSensitive to
                ' 0.
                Case "roadmap"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    isDateSensitive = 1
                    ganttshowdependencies = 1


                    If WhichMain = "customtemplate" Then
                        ganttshowdependencies = 1

                        ObjMilestonesMain.SetShowLinks("off")
                        If bIsFileXML = False Then
                            Call SetTheCurrentDate(FormatTheDateStringShort(ObjMilestonesMain, ProjectCurrentDate), ObjMilestonesMain)
                        End If
                        iShowBaseline = 0
                        ObjMilestonesMain.setmiscproperty("summaryBarIgnoreFillToStatus", 0)
                    End If

                    If iShowTaskShading = 0 Then
                        'lines shouldn't change at all
                    End If


                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then
                        ObjMilestonesMain.SetShowLinks("on")
                        ObjMilestonesMain.setcolumnproperty(2, "SmartColumn", "none")
                        isDateSensitive = 0
                    End If


                ' Custom template runs set the "Cost" value set to a cumulative graph after
                ' ResourceSummary.
                Case "resourcesummary"
                    bRefreshable = False
                    Call ResourceSummary(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then ObjMilestonesMain.setvaluesetproperty("Cost", "Show", "GraphCumulativeOn")

                ' Project summary bars are off; after output links are turned off and column 5
                ' becomes a Values column.
                Case "roadmapwithindicators"


                    Standardopts2(ObjProject, ObjMilestonesMain)
                    bRefreshable = True
                    iAddProjectSummaryBars = 0


                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    ObjMilestonesMain.SetShowLinks("off")
                    ObjMilestonesMain.setcolumnproperty(5, "SmartColumn", "Values")

                Case "scatterchart"
                    setpercentcompleteforindividualbars = 1
                    Standardopts2(ObjProject, ObjMilestonesMain)

                    Call PutOutTasksScatter(ObjProject, ObjMilestonesMain)

                Case "spacesaver"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call PutOutTasksSpaceSaver(ObjProject, ObjMilestonesMain)

                ' The value set is named "Cost ($)" and set before Resourcegraph1 runs, whereas
                ' the tasksbyresource cases name "Cost" after their output.
                Case "singleresource"
                    bRefreshable = False
                    If WhichMain = "customtemplate" Then ObjMilestonesMain.setvaluesetproperty("Cost ($)", "Show", "GraphCumulativeOn")

                    ' a graph just on the math for assigned tasks.
                    Call Resourcegraph1(ObjProject, ObjMilestonesMain)

                Case "statusstoplight"

                    Standardopts2(ObjProject, ObjMilestonesMain)
                    iShowBaseline = 1
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                ' Date sensitivity is on and the status date line is shown before output.
                Case "statusline"

                    Standardopts2(ObjProject, ObjMilestonesMain)
                    isDateSensitive = 1
                    ObjMilestonesMain.setmiscproperty("ShowStatusDateLine", 1)
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                Case "stoplightvariety"


                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestonesMain)

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then ObjMilestonesMain.SetShowLinks("on")

                ' The legend height is set to 1.0 after output in every mode.
                Case "stoplightusinganumberfield"

                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestonesMain)

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    ObjMilestonesMain.setlegendheight(1.0)

                    If WhichMain = "customtemplate" Then ObjMilestonesMain.SetShowLinks("on")

                ' Custom template runs make text backgrounds transparent on toolbox symbols 2 and
                ' 4; the baseline and legend are shown.
                Case "stoplightindicators"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    bRefreshable = True
                    'showing columns means that we have to add savealign to the rightmiddle and bottom, and to vfill
                    ObjMilestonesMain.setcolumnproperty(1, "Indent", 0.1)
                    If WhichMain = "customtemplate" Then
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "TextBack", "Transparent")
                        ObjMilestonesMain.settoolboxsymbolproperty(4, "TextBack", "Transparent")

                    End If
                    iShowBaseline = 1
                    iShowLegend = 1
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                ' Custom template runs clear smart column 13 before Standardopts2; lines come from
                ' PutOutAllTasksStandardOptions, as in costsummarywithgraph.
                Case "toplevelwithcostpluswork"
                    If WhichMain = "customtemplate" Then ObjMilestonesMain.setcolumnproperty(13, "SmartColumn", "none")

                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call PutOutAllTasksStandardOptions(ObjProject, ObjMilestonesMain)

                ' tasksbyresourcedetailed and tasksbyresource differ only in whether Standardopts2
                ' runs first.
                Case "tasksbyresourcedetailed"

                    Standardopts2(ObjProject, ObjMilestonesMain)
                    bRefreshable = False
                    Call TasksForEachResource(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then ObjMilestonesMain.setvaluesetproperty("Cost", "Show", "GraphCumulativeOn")

                Case "tasksbyresource"
                    bRefreshable = False
                    Call TasksForEachResource(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then ObjMilestonesMain.setvaluesetproperty("Cost", "Show", "GraphCumulativeOn")

                Case "tasksbyresource2"
                    bRefreshable = False
                    Call Resourcereport2(ObjProject, ObjMilestonesMain)

                ' Outline level 2, stoplight columns 11 and 12 and a shown baseline are set for
                ' every mode, overriding anything the custom branch above set.
                Case "topleveltasks"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then
                        SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestonesMain)
                        ObjMilestonesMain.SetShowLinks("Off")
                        iShowBaseline = 1
                    End If
                    useroutlinelevel = 2
                    StoplightColumnnumber = 11
                    ScheduleStopLightColumn = 11
                    CostStoplightcolumn = 12
                    iShowBaseline = 1

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                    If WhichMain = "customtemplate" Then ObjMilestonesMain.SetShowLinks("on")

                    ' These off calls follow the custom-only on call, so links end up off in every
                    ' mode; rows are then autosized.
                    ObjMilestonesMain.SetShowLinks("off") 'in case something else switched linklines to on

                    ObjMilestonesMain.SetShowLinks("off")

                    ObjMilestonesMain.autosizerows(1)

                Case "unstartedtasksbyresource"
                    bRefreshable = False

                    UnstartedTasksbyResource(ObjProject, ObjMilestonesMain)

                ' The legend height is set before output and column 14's width after it.
                Case "variancestoplights"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    bRefreshable = False

                    ObjMilestonesMain.setlegendheight(0.4)

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                    ObjMilestonesMain.setcolumnwidth(14, 0.14)

                ' After output, columns 11 to 15 become Values smart columns and column 4 is
                ' hidden.
                Case "variancestoplights2"

                    Standardopts2(ObjProject, ObjMilestonesMain)
                    bRefreshable = False

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    For imposnum = 11 To 15
                        ObjMilestonesMain.setcolumnproperty(imposnum, "SmartColumn", "Values")
                    Next imposnum


                    ObjMilestonesMain.setcolumnproperty(4, "Hidden", "Yes")
                    '=================================================================
                    '==========================================================================
                Case "wallsizedgantt"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                ' Standardopts2 is not called, and symbol text is made transparent after output
                ' rather than before it as in the other cases.
                Case "weeklystatusreport"

                    Call PutOutTasks(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestonesMain)

                Case "workvariance"
                    bRefreshable = False
                    Call Resourcevariance(ObjProject, ObjMilestonesMain)

                ' Custom template runs set toolbox symbol 2 to type 41 with black fill and outline
                ' at global size 0.5.
                Case "zerodurationtasks"
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "Type", 41)
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 0))
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))
                        ObjMilestonesMain.setglobalsymbolsize(0.5)
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "Type", 41)
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 0))
                        ObjMilestonesMain.settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))
                    End If


                    Call ZeroDurationTasks(ObjProject, ObjMilestonesMain)
                ' Unmatched names get standard options and PutOutTasks; in custom template mode
                ' links are hidden for output and turned on after it.
                Case Else
                    Standardopts2(ObjProject, ObjMilestonesMain)
                    If WhichMain = "customtemplate" Then
                        SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestonesMain)
                        ObjMilestonesMain.SetShowLinks("Off")
                        iShowBaseline = 1
                    End If
                    Call PutOutTasks(ObjProject, ObjMilestonesMain)

                    If WhichMain = "customtemplate" Then ObjMilestonesMain.SetShowLinks("on")

            End Select

            '======================================================================================================================


            'If pretty much done return all the original values, so manual changes can be made,   and so there is no effect afterewards

            If bcanceltasks = True Then
                ' A cancelled run leaves here after the cancel cleanup, so this routine does not
                ' hide the status form, restore the logarithmic view, save tags, copy out, or call
                ' CleanupAndEnd.
                MPCWizMain.Cleanupwithcancelmessage(ObjMilestonesMain)
                Exit Sub
            End If

            ' Checkfornotasks runs before dependency mode is set to 0 on the host.
            Checkfornotasks(ObjProject, ObjMilestonesMain)
            ObjMilestonesMain.setmiscproperty("DependencyMode", 0)
            Logthis("----------------------1", "makempchart", ObjMilestonesMain)
            ' The date range and headings skip percentcompletebargraph and any name starting with
            ' "code", such as "codedfinishdates"; "dynamicrollup" also uses PutOutTasksCoded but
            ' still gets them. Headings are added only while setdateheadings is 1.
            If (ptemplatename <> "percentcompletebargraph") Then

                If (Left(ptemplatename, 4)) <> "code" Then
                    SetTheStartAndEndDatesAfterMakingSchedule(ObjProject, ObjMilestonesMain)
                    '========================================================================================================
                    If setdateheadings = 1 Then
                        Call SetDateHeadingsNew(ObjProject, ObjMilestonesMain)
                    End If

                End If
            End If
            ' Custom template runs write their value sets through PutOutValueSetsCustom and skip
            ' the row autosizing.
            If WhichMain = "customtemplate" Then
                Call PutOutValueSetsCustom(ObjProject, ObjMilestonesMain)

            Else
                ' Rows are autosized only outside both custom coded template modes and when
                ' iSetBestFit is 1; iReduceRows 1 passes 1 to autosizerows, any other value passes
                ' 0.
                If IusingCustomCodedTemplate = 0 And IUseCustomCodedSymbolsAndBarsTemplate = 0 Then
                    If iSetBestFit = 1 Then
                        If iReduceRows = 1 Then
                            ObjMilestonesMain.autosizerows(1)
                        Else
                            ObjMilestonesMain.autosizerows(0)
                        End If
                    End If


                End If
            End If
            Logthis("22222222222222222222", "makempchart", ObjMilestonesMain)
            'sort out invisible baseline table lines in the end
            If bNeedToSortSymbols = True Then ObjMilestonesMain.sortsymbols(0)

            ' The refresh follows symbol sorting so the host shows the sorted order.
            ObjMilestonesMain.Refresh()

            ' Shadows and highlights are skipped in customtemplate and coded modes.
            If WhichMain <> "customtemplate" And WhichMain <> "coded" Then
                Call Setshadowsandhighlights((ObjMilestonesMain))

            End If
            '=====================================================================
            ObjMilestonesMain.setcurrentpage(1)

            ' Outside codedsymbolsandbars and codedoutlined, each of the 20 columns tagged "name"
            ' whose Indentamount reads as 0 gets indent 0.15. Example: a name column reporting
            ' "0.25" is left alone, one reporting "0" becomes 0.15. icurrentrow serves as a column
            ' index here.
            If ptemplatename <> "codedsymbolsandbars" And ptemplatename <> "codedoutlined" Then

                'Make sure that the indent is what the user choose on every smart column and every column
                For icurrentrow = 1 To 20
                    stext = ObjMilestonesMain.getcolumnproperty(icurrentrow, "columntag")
                    If stext = "name" Then
                        dblIndentAmount = Smartstringtodouble(ObjMilestonesMain.getcolumnproperty(icurrentrow, "Indentamount"))
                        If dblIndentAmount = 0 Then
                            ObjMilestonesMain.setcolumnproperty(icurrentrow, "Indent", 0.15)
                        End If
                    End If
                Next icurrentrow

                ' These two log lines only record progress.
                Logthis2("calling setdateheadings", "MakeMPChart")
                Logthis2("after setdateheadings", "MakeMPChart")
            End If
            ' Restores the logarithmic view turned off at the start, only when it was on then.
            If iLogView = 1 Then ObjMilestonesMain.setLogarithmicView(1)
            ' Schedule tags are saved after all template settings are final, then
            ' Refreshmilestones runs and the status form reports completion.
            Call SaveScheduleTags(ObjMilestonesMain)
            Call Refreshmilestones(ObjProject, ObjMilestonesMain)

            Refreshstatusform("Import Complete.", ObjMilestonesMain)
            ' Sets the host's PromptForFilenameAfterFirstSave property to 0 once the build is
            ' done.
            ObjMilestonesMain.SetMiscProperty("PromptForFilenameAfterFirstSave", 0)

            ObjMilestonesMain.Refresh()
        End If


        '====================================================================================================
        formstatusformx.Hide()

        Dim sppt As String
        ' LCase makes the test case-insensitive, so "Yes" or "YES" also choose the copy-out path;
        ' any other value, including the default "no", takes the plain ending.
        sppt = Getregistrysetting("PowerPoint", "no")
        If LCase(sppt) = "yes" Then
            bProjectToPowerPoint = True

            ' The task count appears in the message only when output routines raised it above
            ' zero.
            If NTotalTasksImported > 0 Then
                Logthis2("Import Complete. " & NTotalTasksImported & " tasks imported.  Copying results to PowerPoint", ObjMilestonesMain)
            Else
                Logthis2("Import Complete.  Copying results to PowerPoint", ObjMilestonesMain)
            End If

            Logthis2(" -------------------------------------------", ObjMilestonesMain)
            Logthis2(" ", ObjMilestonesMain)
            ' Copymilestopower runs before the cancel check, so bcanceltasks is tested after the
            ' copy finishes.
            Copymilestopower(ObjMilestonesMain)

            If bcanceltasks = True Then
                MPCWizMain.Cleanupwithcancelmessage(ObjMilestonesMain)
            Else
                CleanupAndEnd(ObjProject, ObjMilestonesMain)

            End If


            ' ObjProject is a ByVal parameter, so this clears only this procedure's reference; the
            ' caller's variable is unaffected.
            ObjProject = Nothing
        Else
            ' The plain ending maximises the host window and logs completion, with the count when
            ' it is above zero.
            ObjMilestonesMain.maximizewindow()
            If NTotalTasksImported > 0 Then
                Logthis2("Import Complete. " & NTotalTasksImported & " tasks imported.", ObjMilestonesMain)
            Else
                Logthis2("Import Complete", ObjMilestonesMain)
            End If

            Logthis2(" -------------------------------------------", ObjMilestonesMain)
            Logthis2(" ", ObjMilestonesMain)

            ObjMilestonesMain.refresh()
            ' For wizard runs this is the only cancel check, because the earlier one sits inside
            ' the template branch.
            If bcanceltasks = True Then
                MPCWizMain.Cleanupwithcancelmessage(ObjMilestonesMain)
            Else
                CleanupAndEnd(ObjProject, ObjMilestonesMain)

            End If

            ObjProject = Nothing
        End If


        ' ObjMilestonesMain is also ByVal, so this clears only the local reference.
        ObjMilestonesMain = Nothing
    End Sub

End Module
