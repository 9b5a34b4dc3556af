' Builds a chart from an MS Project project by driving a late-bound chart object (ObjMilestones)
' through a fixed sequence. First it applies standard options and, unless a custom construct
' template is in use, adds columns and an optional stoplight column. Next it picks an output
' routine from the registry's WizardSymbologyType value. It then fixes the name column's indent,
' applies date headings, rollup, value sets, link and row-size settings, and saves and refreshes.
' Finally it either hands off to PowerPoint export or maximizes the window. Module-level flags
' such as iShowBaseline, iAddProjectSummaryBars and bSummary carry choices from the symbology
' branch to the routines called after it.
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports Microsoft.Office.Interop
Partial Module MPCMain

    'cmd button 1 starts here

#Region "Button Codes"
    Public Sub MakeWizardChart(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        'This section formats the symbolog and draws it based on the content of the project
        'the call to setupcolumns both adds the needed columns and sets the width of the name column
        '##########################################################################################
        'this now has both milestone and wizard common variables, so be sure to update all the way thru
        FNname = "MakeWizardChart"
        ' Logthis takes step tags such as "1", "1.1" and "1.2", so a log shows how far the build
        ' got before stopping.
        Logthis("1", "MakeWizardChart", ObjMilestones)

        With ObjMilestones
            WizardSymbologyType = FixedUpText(WizardSymbologyType)

            Logthis("1.1", "MakeWizardChart", ObjMilestones)

            ' Standard options are applied before any columns or tasks are written; the
            ' scatter-chart case applies them a second time.
            Standardopts2(ObjProject, ObjMilestones)


            '   OK setup the columns ie this work code task type
            '##########################################################################################s
            Logthis("1.2", "MakeWizardChart", ObjMilestones)
            ' Column setup, stoplights and (further down) date headings are skipped for custom
            ' construct templates, because the template already defines them.
            If BUsingCustomConstructTemplate = False Then
                SetUpColumns(ObjProject, ObjMilestones)
                Logthis("1.3", "MakeWizardChart", ObjMilestones)
                '  add stoplights and preps here

                Stoplighttype = FixedUpText(Getregistrysetting("Stoplighttype", "none"))
                Logthis("1.4", "MakeWizardChart stoplighttype: " & Stoplighttype, ObjMilestones)
                ' With the registry default of "none", no stoplight column is added unless a
                ' stoplight type has been stored.
                If Stoplighttype <> "none" Then
                    Logthis("call addstoplightcolumn", "MakeWizardChart", ObjMilestones)
                    AddAStoplightColumn(ObjProject, ObjMilestones)
                End If

                Logthis("WizardSymbologyType: " & WizardSymbologyType, "MakeWizardChart", ObjMilestones)
            End If
            ' The registry value read here replaces the FixedUpText result from above, so the logs
            ' tagged 1.1 to 1.4 and "WizardSymbologyType" show the earlier value, while the Select
            ' below matches this raw stored string.
            WizardSymbologyType = Getregistrysetting("WizardSymbologyType", "ganttbars-current")

            Select Case WizardSymbologyType
                ' Only this case sets iShowBaseline to 0; every other Gantt-bar case and Case Else
                ' set it to 1 before PutOutTasks runs.
                Case "ganttbars-current"
                    iShowBaseline = 0
                    FixUpOptionalSymbology(ObjProject, ObjMilestones)
                    'note set summary bar display lives in putout routine
                    PutOutTasks(ObjProject, ObjMilestones)

                Case "ganttbars-currentandbaseline"
                    iShowBaseline = 1

                    FixUpOptionalSymbology(ObjProject, ObjMilestones)

                    PutOutTasks(ObjProject, ObjMilestones)


                Case "ganttbars-customsymbology2"
                    iShowBaseline = 1
                    FixUpOptionalSymbology(ObjProject, ObjMilestones)
                    PutOutTasks(ObjProject, ObjMilestones)
                    'don't add stoplights on ganttbars the first column
                Case "ganttbars-customsymbology"
                    iShowBaseline = 1
                    PutOutTasks(ObjProject, ObjMilestones)
                    'and add a legend
                    Buildlegendforcustomsymbology(ObjMilestones)

                ' Each milestone and compact case accepts both the prefixed and the short name, so
                ' either stored form selects the same output.
                Case "ganttbars-compactsequential", "compactsequential"
                    ' The connector fill color is set both before and after the tasks are written,
                    ' so it is in place during output and afterwards.
                    .settoolboxHorizontalConnectorProperty(1, "fillcolor", RGB(255, 255, 213))

                    PutOutTasksCompactSequential(ObjProject, ObjMilestones)
                    .settoolboxHorizontalConnectorProperty(1, "fillcolor", RGB(255, 255, 213))

                Case "ganttbars-spacesaver", "spacesaver"
                    PutOutTasksSpaceSaver(ObjProject, ObjMilestones)
                    .setconnectorfilltostatus("off") 'key to override the default screwy connector behavior
                    .setsymbolfilltostatus("off")
                Case "milestones-scatterchart", "scatterchart"
                    Standardopts2(ObjProject, ObjMilestones)
                    PutOutTasksScatter(ObjProject, ObjMilestones)

                    .setconnectorfilltostatus("off") 'key to override the default screwy connector behavior
                    .setsymbolfilltostatus("off")
                Case "milestones-condensedfinishdates", "condensedfinishdates"

                    ' For custom templates, toolbox symbol 2 is set to type 41 at 0.65 global size
                    ' before the dates are written. Its fill ends up blue because the later
                    ' FillColor call wins over the black one, and it is set to blue again after
                    ' output.
                    If WhichMain = "customtemplate" Then
                        .settoolboxsymbolproperty(2, "Type", 41)
                        .settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 0))
                        .settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))
                        .setglobalsymbolsize(0.65)
                        .settoolboxsymbolproperty(2, "Type", 41)
                        .settoolboxsymbolproperty(2, "OutlineColor", RGB(0, 0, 0))
                        .settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 255))
                    End If
                    CondensedFinishDates(ObjProject, ObjMilestones)
                    If WhichMain = "customtemplate" Then
                        .settoolboxsymbolproperty(2, "FillColor", RGB(0, 0, 255))
                    End If
                Case "milestones-finishdates", "finishdates"
                    .setconnectorfilltostatus("off")
                    .setsymbolfilltostatus("off")
                    Finishdates(ObjProject, ObjMilestones)
                ' Setting iAddProjectSummaryBars to 1 here also decides the summary bar mode
                ' further down: a custom template then gets SetSummaryBarDisplay(0) instead of 2.
                Case "milestones-finishdatesrolleduptosummarylevel", "finishdatesrolleduptosummarylevel"
                    If WhichMain <> "customtemplate" Then
                        .setsymbolfilltostatus("off")
                    End If
                    If WhichMain <> "customtemplate" Then
                        .setconnectorfilltostatus("off")
                    End If
                    iAddProjectSummaryBars = 1
                    If WhichMain = "customtemplate" Then
                        .settoolboxsymbolproperty(1, "DatePosition", 13)
                        .settoolboxsymbolproperty(2, "DatePosition", 13)
                        bSummary = True
                        .settoolboxsymbolproperty(4, "Type", 48) 'inverted task for start planned 1
                        .setautomationdependencymode("off")
                    End If
                    .setsummarybardisplay(2) 'swap sides first half only
                    Finishdates(ObjProject, ObjMilestones)
                    .setsummarybardisplay(2) 'swap sides first half only
                    If WhichMain = "customtemplate" Then
                        .setglobalsymbolsize(1.0)
                    End If

                Case "milestones-finishandbaseline", "finishandbaseline"
                    .setconnectorfilltostatus("off")
                    .setsymbolfilltostatus("off")
                    If WhichMain = "customtemplate" Then
                        SetToolBoxSymbolTextTransparent(ObjProject, ObjMilestones)
                    End If
                    TasksBaselinemilestones(ObjProject, ObjMilestones)
                Case "summary-presentationtimeline"
                    PutOutTasksPresentationTimeline(ObjProject, ObjMilestones)
                ' Any unrecognised symbology value is drawn like "ganttbars-currentandbaseline":
                ' baseline on, optional symbology fixed up, tasks written.
                Case Else
                    iShowBaseline = 1

                    FixUpOptionalSymbology(ObjProject, ObjMilestones)

                    PutOutTasks(ObjProject, ObjMilestones)



            End Select
            ' Runs after every branch, whichever output routine was used.
            Checkfornotasks(ObjProject, ObjMilestones)

            SetTheStartAndEndDatesAfterMakingSchedule(ObjProject, ObjMilestones)
            .setcurrentpage(1)
            Dim TagStr As String
            Dim cCode As Integer

            'we want to pick up the current outdent value before it get's buggered up
            cCode = 1
            ' Scans column slots 1 to 20 for the one tagged "name". If its Indentamount parses to
            ' 0 (for example "0"), Indent is set to 0.1. Only a name column in the first 20 slots
            ' is checked.
            While cCode <= 20
                TagStr = .getcolumnproperty(cCode, "columntag")
                If TagStr = "name" Then
                    dblIndentAmount = Smartstringtodouble(.getcolumnproperty(cCode, "Indentamount"))
                    'if it doesn't exist now set to 0.1
                    If dblIndentAmount = 0 Then
                        .setcolumnproperty(cCode, "Indent", 0.1)
                    End If


                End If
                cCode = cCode + 1
            End While
            '##########################################################################################

            If BUsingCustomConstructTemplate = False Then 'we're running a customer construct template, so none of the date stuff values apply.
                ' Date headings are written only when setdateheadings is exactly 1.
                If setdateheadings = 1 Then
                    SetDateHeadingsNew(ObjProject, ObjMilestones)
                End If
            End If

            ' For custom templates, summary bars use display mode 2 unless the symbology branch
            ' set iAddProjectSummaryBars to 1, in which case mode 0 is used.
            If WhichMain = "customtemplate" Then
                If iAddProjectSummaryBars = 0 Then
                    .SetSummaryBarDisplay(2)
                Else
                    .SetSummaryBarDisplay(0)
                End If

                ' Rollup runs only for outline levels 1 through 19; 0 or 20 and above leave the
                ' task lines as they are.
                If useroutlinelevel > 0 And useroutlinelevel < 20 Then
                    .RollUpTaskLines(useroutlinelevel)
                End If

            End If
            'this part puts out the data as symbols
            PutOutValueSets(ObjProject, ObjMilestones)

            'for custom templates
            If WhichMain = "customtemplate" Then
                ' Links are shown only when CustomTaskLinksShown is exactly 1; any other value
                ' turns them off.
                If CustomTaskLinksShown = 1 Then
                    .SetShowLinks("on")
                Else
                    .SetShowLinks("off")
                End If
            End If
            ' Row autosizing is touched only when best fit is on. iReduceRows = 1 sends 1 and any
            ' other value sends 0.
            If iSetBestFit = 1 Then
                If iReduceRows = 1 Then
                    .autosizerows(1) 'off = 1, on = 0
                Else
                    .autosizerows(0) 'off = 1, on = 0
                End If
            End If
            'save settings in one time tables for fast response
            SaveScheduleTags(ObjMilestones)
            Refreshmilestones(ObjProject, ObjMilestones)
            'close project
            closeproject()
            '###########################################################################################
            Refreshstatusform("Import Complete", ObjMilestones)
            .setstatusmessage("Import Complete")

            '################################################################################
            .KeepScheduleOpen()
            Dim skey As String
            Dim sPowerPoint As String
            skey = "PowerPoint"
            ' With the default of "no", results go to PowerPoint only when the stored value is
            ' "yes"; LCase means "YES" or "Yes" also match.
            sPowerPoint = Getregistrysetting(skey, "no")
            If LCase(sPowerPoint) = "yes" Then
                ' The task count appears in the message only when at least one task was imported;
                ' otherwise a plain completion line is logged.
                If NTotalTasksImported > 0 Then
                    Logthis2("Import Complete. " & NTotalTasksImported & " tasks imported.  Copying results to PowerPoint", ObjMilestones)
                Else
                    Logthis2("Import Complete.  Copying results to PowerPoint", ObjMilestones)
                End If
                Logthis2(" -------------------------------------------", ObjMilestones)
                Logthis2(" ", ObjMilestones)
                ' The flag is set before CleanupAndEnd runs, so that routine can see that
                ' PowerPoint output was requested.
                bProjectToPowerPoint = True
                CleanupAndEnd(ObjProject, ObjMilestones)
            Else
                If NTotalTasksImported > 0 Then
                    Logthis2("Import Complete. " & NTotalTasksImported & " tasks imported.", ObjMilestones)
                Else
                    Logthis2("Import Complete", ObjMilestones)
                End If
                Logthis2(" -------------------------------------------", ObjMilestones)
                Logthis2(" ", ObjMilestones)
                ' Without PowerPoint export, the chart window is maximized and DependencyMode is
                ' set to 0 as the last steps.
                .maximizewindow()
                .setmiscproperty("DependencyMode", 0)

            End If


        End With
    End Sub
#End Region
End Module
