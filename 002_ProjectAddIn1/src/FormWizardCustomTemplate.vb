''' <summary>
''' Wizard page that lets the user pick a saved custom template file and set the start and finish
''' symbol text, note fields, summary-bar choice, critical-task colouring and date-range reset used
''' with it. On load it reads the pipe-separated template list from the registry, keeps only paths
''' whose files exist, loads one into OBJMilestonesTemp and restores the saved field choices into
''' the combo boxes. SetCustomWizardOptions reads the template type from the loaded template's
''' schedule tag and enables only the controls that type uses. Getcustomoptions later reads back
''' only enabled controls, so disabled ones keep their earlier global values. bCustom1Initialized is
''' cleared at the start of loading so the template selection handler does nothing until the form is
''' filled; Finish saves the options to the registry before handing on, while Cancel and Back leave
''' without saving them.
''' </summary>
Public Class FormWizardCustomTemplate
    ''' <summary>
    ''' Holds the file-name part of a template path, cut from the text after the last backslash;
    ''' reused by the load code and by each pass of the template list loop.
    ''' </summary>
    Private tempstring As String

    ''' <summary>
    ''' Records the window position through updateposition before hiding, then runs the shared
    ''' cancel handling; nothing entered on this page is read or saved.
    ''' </summary>
    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        MPCWizFns.updateposition(Me)
        Me.Hide()
        HandleUserCancel()
    End Sub

    ''' <summary>
    ''' Getcustomoptions runs before Hide and HandleFinish so the chosen fields are copied into the
    ''' globals and written to the registry while the controls still hold the user's entries.
    ''' </summary>
    Private Sub WIZFINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click
        MPCWizFns.updateposition(Me)
        Getcustomoptions()
        Me.Hide()
        HandleFinish()
    End Sub

    ''' <summary>
    ''' Returns to the main window without saving this page, after recording the position and
    ''' flagging the preview as needing an update.
    ''' </summary>
    Private Sub WIZBACKBUTTON_Click(sender As Object, e As EventArgs)
        MPCWizFns.updateposition(Me)
        bNeedToUpdatePreview = True
        MPCWizFns.Shownewform(FormMainWindowx, Me)
    End Sub

    ''' <summary>
    ''' Fills the page in a fixed order: read the template list, load one template, derive which
    ''' controls its type allows, restore the date-range checkbox and template name, then fill and
    ''' restore the eight field combo boxes. A failure inside the template-loading block jumps to
    ''' actualend, which skips the combo box setup but still marks the page initialized.
    ''' </summary>
    Private Sub FormWizardCustomTemplate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim obj1, obj2 As Object
        MPCWizFns.MoveTheForm(Me)

        ' Cleared first so CBCustomTemplate_SelectedIndexChanged returns at once if it fires while
        ' the combo box is being filled.
        MPCWizMain.bCustom1Initialized = False
        customtemplatestring = GetSetting("milestones", "milespc", "customtemplates", "none")
        ' Makes sure the template object exists before loadfile is called on it below.
        If OBJMilestonesTemp Is Nothing Then Call GetMilestones()
        Try
            WhichMain = "customtemplate"
            ' The string is read again inside the Try so it can be logged; a failure here is
            ' recorded as E1 and loading carries on.
            customtemplatestring = GetSetting("milestones", "milespc", "customtemplates", "none")
            Call Logthis(customtemplatestring, "load custom")

        Catch ex As System.Exception
            Call Logerrormessage("E1", "frmCustom1_Load")
        End Try
        ' Set the combo box so that it holds the right template name.

        Call getlatestcustomtemplates()

        Try
            ' Attempt to set the list so that it contains the correct file name.
            If nCustomTemplates > -1 Then
                ' After getlatestcustomtemplates, nCustomTemplates is the index of the last
                ' existing template, or -1 when none exist. An entry longer than five characters
                ' is loaded, otherwise the first entry is used. For "C:\t\a.mpt|C:\t\b.mpt" with
                ' both files present, index 1 is loaded, giving C:\t\b.mpt.
                If Len(customtemplatex(nCustomTemplates)) > 5 Then
                    OBJMilestonesTemp.loadfile(customtemplatex(nCustomTemplates))
                Else
                    OBJMilestonesTemp.loadfile(customtemplatex(0))
                End If
            End If
            ' Now get the selected custom template.
            ' Get the template type for the passed custom option.  We use this to decide what, if any options, the template type supports and then set up those options.
            Call GetScheduleTags()
            SetCustomWizardOptions()  ' First set the ones for this one.  We use them later to limit the options.

            ' The stored value defaults to "1", so the reset-date-range box starts checked when no
            ' setting exists; any value other than 1 leaves it unchecked.
            iResetDateRangeCustomImport = Getregistrysettinginteger("iResetDateRangeCustomImport", "1")
            If iResetDateRangeCustomImport = 1 Then
                CHKResetDateRange.Checked = True
            Else
                CHKResetDateRange.Checked = False
            End If
            ' From this point the selection handler no longer returns early.
            bCustom1Initialized = True
            Call updatepic(Me)
            ' lastcustomtemplate becomes the last existing template path and is the fallback when
            ' no currentcustomtemplate setting is stored.
            If nCustomTemplates > -1 Then
                lastcustomtemplate = customtemplatex(nCustomTemplates)
            End If
            ' Falls back to lastcustomtemplate, so with no stored choice the combo box shows the
            ' last existing template.
            obj1 = Getregistrysetting("currentcustomtemplate", lastcustomtemplate)
            nLen = Len(obj1)
            ' Keeps only the text after the last backslash for display: for "C:\t\b.mpt", nLen is
            ' 10, npos is 5 and Right returns "b.mpt". With no backslash npos is 0 and the whole
            ' string is kept.
            npos = InStrRev(obj1, "\", -1, vbBinaryCompare)
            tempstring = Microsoft.VisualBasic.Right(obj1, nLen - npos)
            CBCustomTemplate.Text = tempstring
        Catch
            ' Any failure while loading or restoring the template skips the field combo boxes
            ' entirely and goes to actualend.
            GoTo actualend
        End Try

        ' Each of the eight field combo boxes gets its item list from FieldArrayList before its
        ' saved value is restored below.
        Call setupcombobox(CBStartSymbolTextLine1, FieldArrayList)
        Call setupcombobox(CBStartSymbolTextLine2, FieldArrayList)
        Call setupcombobox(CBStartSymbolTextLine3, FieldArrayList)
        Call setupcombobox(CBFinishSymbolTextLine1, FieldArrayList)
        Call setupcombobox(CBFinishSymbolTextLine2, FieldArrayList)
        Call setupcombobox(CBFinishSymbolTextLine3, FieldArrayList)
        Call setupcombobox(CBfinishsymbolnote, FieldArrayList)
        Call setupcombobox(CBStartSymbolNote, FieldArrayList)


        ' Every saved field falls back to "none" when no setting is stored; the start note value
        ' is kept in a local object and converted to text only when shown.
        obj2 = Getregistrysetting("StartSymbolNote", "none")

        StartSymbolTextLine1 = Getregistrysetting("StartSymbolTextLine1", "none")
        StartSymbolTextLine2 = Getregistrysetting("StartSymbolTextLine2", "none")
        StartSymbolTextLine3 = Getregistrysetting("StartSymbolTextLine3", "none")

        FinishSymbolTextLine1 = Getregistrysetting("FinishSymbolTextLine1", "none")
        FinishSymbolTextLine2 = Getregistrysetting("FinishSymbolTextLine2", "none")
        FinishSymbolTextLine3 = Getregistrysetting("FinishSymbolTextLine3", "none")


        ' Setup the form
        CBStartSymbolNote.Text = GetFullUpperCaseText(obj2, CStr(obj2))
        ' Unlike the start note, the finish note is held in the global FinishSymbolNoteField,
        ' which Getcustomoptions writes back on Finish.
        FinishSymbolNoteField = Getregistrysetting("FinishSymbolNote", "none")
        CBfinishsymbolnote.Text = GetFullUpperCaseText(FinishSymbolNoteField, FinishSymbolNoteField)
        CBStartSymbolTextLine1.Text = GetFullUpperCaseText(StartSymbolTextLine1, StartSymbolTextLine1)
        CBStartSymbolTextLine2.Text = GetFullUpperCaseText(StartSymbolTextLine2, StartSymbolTextLine2)
        CBStartSymbolTextLine3.Text = GetFullUpperCaseText(StartSymbolTextLine3, StartSymbolTextLine3)

        CBFinishSymbolTextLine1.Text = GetFullUpperCaseText(FinishSymbolTextLine1, FinishSymbolTextLine1)
        CBFinishSymbolTextLine2.Text = GetFullUpperCaseText(FinishSymbolTextLine2, FinishSymbolTextLine2)
        CBFinishSymbolTextLine3.Text = GetFullUpperCaseText(FinishSymbolTextLine3, FinishSymbolTextLine3)

        ' nCustomTemplates is an index here, so this runs only when three or more existing
        ' templates were found; customtemplatex is then split again from the raw registry string
        ' and holds every listed path in registry order, including those whose files were missing,
        ' instead of the packed list built by getlatestcustomtemplates.
        If nCustomTemplates > 1 Then
            customtemplatex = Split(customtemplatestring, "|", -1, vbBinaryCompare)
        End If
        Try

        Catch
            GoTo actualend
        End Try

        ' Marks the page ready and flags the preview stale before calling updatepic.
        bCustom1Initialized = True
        bNeedToUpdatePreview = True
        Call updatepic(Me)
        bCustom1Initialized = True
        Exit Sub
' Reached only from the catch blocks; the page is still marked initialized so later selections are
' handled.
actualend:
        bCustom1Initialized = True
        Exit Sub
    End Sub

    ''' <summary>
    ''' Keeps the global icriticaltasksRed in step with the checkbox; Getcustomoptions saves that
    ''' global under the same name on Finish.
    ''' </summary>
    Private Sub CHKColorCriticalTasksRed_CheckedChanged(sender As Object, e As EventArgs) Handles CHKColorCriticalTasksRed.CheckedChanged
        icriticaltasksRed = Getcheckboxvalue(CHKColorCriticalTasksRed, "icriticaltasksRed")
    End Sub

    ''' <summary>
    ''' Rebuilds the template list from the pipe-separated customtemplates setting: each path is
    ''' logged, paths whose files exist are added to CBCustomTemplate by file name and copied into
    ''' realcustomtemplatelist, and the existing ones are then packed to the front of
    ''' customtemplatex. On return nCustomTemplates holds the index of the last existing template
    ''' rather than a count, and customptemplatename holds that path.
    ''' </summary>
    Public Sub getlatestcustomtemplates()

        ' Load the custom template with the last one checked.

        nRealCustomTemplates = -1
        customtemplatestring = GetSetting("milestones", "milespc", "customtemplates", "none")
        Call Logthis("customtemplatestring from registry: " & customtemplatestring, " frmCustom1")
        customtemplatex = Split(customtemplatestring, "|", -1, vbBinaryCompare)
        ' A missing setting gives the single entry "none", so the count is 1 in that case and the
        ' loop still runs once.
        nCustomTemplates = customtemplatex.Count
        nRealCustomTemplates = -1
        If nCustomTemplates > 0 Then
            Try
                Call Logthis("customtemplatestring from registry: " & customtemplatestring, " frmCustom1")
                ' Convert the string back to an array
                customtemplatex = Split(customtemplatestring, "|", -1, vbBinaryCompare)
                ' Add the file names to the dialog combo box.

                CBCustomTemplate.Items.Clear()
                ' Combo item positions follow the order of existing files only, which is why
                ' customtemplatex is packed afterwards: the selection handler indexes
                ' customtemplatex with the combo box's SelectedIndex.
                For i As Integer = 0 To nCustomTemplates - 1
                    Call Logthis("customtemplate: " & i & " " & customtemplatex(i), " frmCustom1")
                    nLen = Len(customtemplatex(i))
                    npos = InStrRev(customtemplatex(i), "\", -1, vbBinaryCompare)
                    tempstring = Microsoft.VisualBasic.Right(customtemplatex(i), nLen - npos)

                    Try

                        ' Only paths whose files exist get a combo item and a slot in
                        ' realcustomtemplatelist; an exception from the check or the copy is
                        ' swallowed and the loop moves to the next entry.
                        If FileExistsCheck(customtemplatex(i)) Then


                            CBCustomTemplate.Items.Add(tempstring)
                            nRealCustomTemplates = nRealCustomTemplates + 1
                            realcustomtemplatelist(nRealCustomTemplates) = customtemplatex(i)
                        End If
                    Catch ex As Exception

                    End Try
                    Call Logthis("Adding string to dialog box", " frmCustom1")
                Next
                ' This is a hack.  Realcustomtemplates needs to contain a trimmed copy of customtemplatex omitting files that do not exist.
                For i As Integer = 0 To nRealCustomTemplates
                    ' Worked example: "a|b|c" with b missing gives realcustomtemplatelist a, c and
                    ' nRealCustomTemplates 1, so customtemplatex becomes a, c, c; entries past
                    ' nRealCustomTemplates keep their old values and the array length stays 3.
                    customtemplatex(i) = realcustomtemplatelist(i)
                Next
                ' From here nCustomTemplates is the last valid index (1 in the example), so
                ' callers test it against -1, not 0.
                nCustomTemplates = nRealCustomTemplates
                ' With no existing file the index here is -1. The exception is caught below and
                ' logged as E2.
                customptemplatename = customtemplatex(nCustomTemplates)   ' Remember the name of the last one in the list.
                ' Only logs a missing template object; nothing here creates it.
                If OBJMilestonesTemp Is Nothing Then Call Logthis("object is nothing 1", " frmCustom1_Load")

            Catch ex As Exception
                Call Logerrormessage("E2", "frmCustom1_Load")
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Decides which field controls the current template type may use. All controls are first
    ''' re-enabled so switching templates never keeps controls disabled by the previous type; each
    ''' Case then turns off the ones that type ignores. Types not listed, and Cases with empty
    ''' bodies, leave everything enabled.
    ''' </summary>
    Public Sub SetCustomWizardOptions()
        Dim p As String
        ' This module initiates whether or not the user is able to change various options of a selected custom template.

        ' Start by forcing everything to active.
        CBStartSymbolNote.Enabled = True
        CBfinishsymbolnote.Enabled = True
        CBStartSymbolTextLine1.Enabled = True
        CBStartSymbolTextLine2.Enabled = True
        CBStartSymbolTextLine3.Enabled = True
        CBFinishSymbolTextLine1.Enabled = True
        CBFinishSymbolTextLine2.Enabled = True
        CBFinishSymbolTextLine3.Enabled = True

        RBProjectSummaryBars.Enabled = True
        RBMilestonesSummaryBars.Enabled = True
        CHKColorCriticalTasksRed.Enabled = True
        Try
            ' Get the custom template type name from the loaded template's expanded schedule tag.
            p = OBJMilestonesTemp.GetExpandedScheduleTag
            ' The expanded schedule tag is comma-separated and its fifth field (index 4) names the
            ' template type; this local array hides the class field of the same name.
            Dim tempstring() As String = Split(p, ",", -1, vbBinaryCompare)
            CustomTemplateType = tempstring(4)
        Catch
            ' If the template object is missing, the tag has fewer than five fields, or the call
            ' fails, the type falls back to "basicgantt", which has no Case body, so all controls
            ' stay enabled.
            CustomTemplateType = "basicgantt"
        End Try
        ' Trim removes spaces around the tag field before it is matched against the Case names.
        Select Case Trim(CustomTemplateType)
            Case "aheadbehindschedule"
                ' Must have 1 or 2 or 4.  Ignores title block.
                CBStartSymbolTextLine1.Enabled = False
                CBStartSymbolTextLine2.Enabled = False
                CBStartSymbolTextLine3.Enabled = False

            Case "baselineplusactualswithstatus"
                ' Uses only the changle bars and lines.
            Case "basicgantt"

            ' These assignments repeat the enabled state set above, so these types keep every
            ' control available.
            Case "basicgantt2", "basicgantt3", "basicgantt4", "basicgantt5", "basicgantt6"
                CBStartSymbolTextLine1.Enabled = True
                CBStartSymbolTextLine2.Enabled = True
                CBStartSymbolTextLine3.Enabled = True
                CBStartSymbolNote.Enabled = True
                CBfinishsymbolnote.Enabled = True
                CBFinishSymbolTextLine2.Enabled = True
                CBFinishSymbolTextLine3.Enabled = True
                RBProjectSummaryBars.Enabled = True
                RBMilestonesSummaryBars.Enabled = True

            Case "budgetvsactual"
                ' Need the top section

            Case "workremainingvsmoneyremaining"
                ' Need the top section

            Case "workremaining"
                ' Need the top section

            Case "codedfinishdates", "codedganttchart", "codedpresentationtimeline", "birdsonthewire", "codedganttbars"
                ' This is the new way this should have been done in the first case.
                CBStartSymbolTextLine1.Enabled = False
                ' With the line above, these disable every control except CBFinishSymbolTextLine1,
                ' so only the first finish text line can be chosen for these types; codedsymbols
                ' below disables the same set.
                CBStartSymbolTextLine2.Enabled = False
                CBStartSymbolTextLine3.Enabled = False
                CBStartSymbolNote.Enabled = False
                CBfinishsymbolnote.Enabled = False
                CBFinishSymbolTextLine2.Enabled = False
                CBFinishSymbolTextLine3.Enabled = False
                RBProjectSummaryBars.Enabled = False
                RBMilestonesSummaryBars.Enabled = False
                CHKColorCriticalTasksRed.Enabled = False

            ' Disables all eleven option controls, as do codedoutlined and both
            ' ganttbars-customsymbology types; CHKResetDateRange and the template choice stay
            ' available.
            Case "codedsymbolsandbars"
                CBStartSymbolTextLine1.Enabled = False
                CBStartSymbolTextLine2.Enabled = False
                CBStartSymbolTextLine3.Enabled = False
                CBFinishSymbolTextLine1.Enabled = False
                CBFinishSymbolTextLine2.Enabled = False
                CBFinishSymbolTextLine3.Enabled = False
                CBStartSymbolNote.Enabled = False
                CBfinishsymbolnote.Enabled = False
                RBProjectSummaryBars.Enabled = False
                RBMilestonesSummaryBars.Enabled = False
                CHKColorCriticalTasksRed.Enabled = False
            Case "codedoutlined"
                CBStartSymbolTextLine1.Enabled = False
                CBStartSymbolTextLine2.Enabled = False
                CBStartSymbolTextLine3.Enabled = False
                CBFinishSymbolTextLine1.Enabled = False
                CBFinishSymbolTextLine2.Enabled = False
                CBFinishSymbolTextLine3.Enabled = False
                CBStartSymbolNote.Enabled = False
                CBfinishsymbolnote.Enabled = False
                RBProjectSummaryBars.Enabled = False
                RBMilestonesSummaryBars.Enabled = False
                CHKColorCriticalTasksRed.Enabled = False
            Case "codedsymbols"
                CBStartSymbolTextLine1.Enabled = False
                CBStartSymbolTextLine2.Enabled = False
                CBStartSymbolTextLine3.Enabled = False
                CBStartSymbolNote.Enabled = False
                CBfinishsymbolnote.Enabled = False
                CBFinishSymbolTextLine2.Enabled = False
                CBFinishSymbolTextLine3.Enabled = False
                RBProjectSummaryBars.Enabled = False
                RBMilestonesSummaryBars.Enabled = False
                CHKColorCriticalTasksRed.Enabled = False
            Case "codedtasks"
                CBFinishSymbolTextLine1.Enabled = False
                CBFinishSymbolTextLine2.Enabled = False
                CBFinishSymbolTextLine3.Enabled = False
            Case "compactgantt"
                ' Here we need only the bars and critical task color option.
                CBfinishsymbolnote.Enabled = False
                CBStartSymbolNote.Enabled = False
                CBStartSymbolTextLine1.Enabled = False
                CBStartSymbolTextLine2.Enabled = False
                CBStartSymbolTextLine3.Enabled = False
                CBFinishSymbolTextLine1.Enabled = False
                CBFinishSymbolTextLine2.Enabled = False
                CBFinishSymbolTextLine3.Enabled = False
            ' Only the three start text lines stay enabled here, the same set as spacesaver.
            Case "compactsequentialtasks"
                CBFinishSymbolTextLine1.Enabled = False
                CBFinishSymbolTextLine2.Enabled = False
                CBFinishSymbolTextLine3.Enabled = False
                RBProjectSummaryBars.Enabled = False
                RBMilestonesSummaryBars.Enabled = False
                CHKColorCriticalTasksRed.Enabled = False
                CBStartSymbolNote.Enabled = False
                CBfinishsymbolnote.Enabled = False
            Case "condensedearnedvalue"

            Case "condensedfinishdates"
                CBFinishSymbolTextLine1.Enabled = False
                CBFinishSymbolTextLine2.Enabled = False
                CBFinishSymbolTextLine3.Enabled = False
                RBProjectSummaryBars.Enabled = False
                RBMilestonesSummaryBars.Enabled = False
                CHKColorCriticalTasksRed.Enabled = False
            Case "costvariance2"

            Case "costandschedulestoplight"

            Case "costaccountplan"

                CBStartSymbolTextLine1.Enabled = False
                CBStartSymbolTextLine2.Enabled = False
                CBStartSymbolTextLine3.Enabled = False
            Case "costsummarywithgraph"

            Case "costvariance"

            Case "cpispievfields", "cpispievfields(timephased)", "evcpispievfields"

            Case "costvariance1"

            Case "criticaltasks"

            Case "currentvsexpectedcosts", "currentvsexpectedcosts(timephased)"

            Case "currentplan"

            Case "currentplanplusbaseline"

            Case "datecomparison"
                RBProjectSummaryBars.Enabled = False
                RBMilestonesSummaryBars.Enabled = False
                CHKColorCriticalTasksRed.Enabled = False
            Case "datecomparison1"
                RBProjectSummaryBars.Enabled = False
                RBMilestonesSummaryBars.Enabled = False
                CHKColorCriticalTasksRed.Enabled = False
            Case "detailedgantt", "projectstatusreport"
                ' Whether or not to show project summary bars cannot be scaled to split pages properly.
                ' Note also than this template will not include planning wizards.  Must be VBA.

            Case "dynamicrollup"

            Case "dashboardsummarychart"

            Case "dashboardchart4", "dashboardchart5"

            Case "dashboardchart6", "dashboardchart7", "dashboardchart8", "dashboardchart9", "projectdashboard0"

            Case "earnedvaluedashboard"

            Case "evspipercentagebar", "spipercentagebar"

            Case "evplusremainingfunds", "evplusremainingfunds(timephased)", "ev+remainingfunds"

            ' The finish text lines, the finish note and the critical-task checkbox stay enabled;
            ' the summary-bar choice, start text lines and start note are turned off.
            Case "finishdates", "finishdatesplusstatus", "finishdatesrolledup", "milestones-finishdatesrolleduptosummarylevel"
                RBProjectSummaryBars.Enabled = False
                RBMilestonesSummaryBars.Enabled = False
                CBStartSymbolTextLine1.Enabled = False
                CBStartSymbolTextLine2.Enabled = False
                CBStartSymbolTextLine3.Enabled = False
                CBStartSymbolNote.Enabled = False
            Case "finishdates+cost"

            Case "finishvariance"

            Case "finishvariance2"
                RBProjectSummaryBars.Enabled = False
                RBMilestonesSummaryBars.Enabled = False
                CHKColorCriticalTasksRed.Enabled = False
            Case "ganttbars-customsymbology"
                CBfinishsymbolnote.Enabled = False
                CBStartSymbolNote.Enabled = False
                CBStartSymbolTextLine1.Enabled = False
                CBStartSymbolTextLine2.Enabled = False
                CBStartSymbolTextLine3.Enabled = False
                CBFinishSymbolTextLine1.Enabled = False
                CBFinishSymbolTextLine2.Enabled = False
                CBFinishSymbolTextLine3.Enabled = False
                RBProjectSummaryBars.Enabled = False
                RBMilestonesSummaryBars.Enabled = False
                CHKColorCriticalTasksRed.Enabled = False
            Case "ganttbars-customsymbology2"
                CBfinishsymbolnote.Enabled = False
                CBStartSymbolNote.Enabled = False
                CBStartSymbolTextLine1.Enabled = False
                CBStartSymbolTextLine2.Enabled = False
                CBStartSymbolTextLine3.Enabled = False
                CBFinishSymbolTextLine1.Enabled = False
                CBFinishSymbolTextLine2.Enabled = False
                CBFinishSymbolTextLine3.Enabled = False
                RBProjectSummaryBars.Enabled = False
                RBMilestonesSummaryBars.Enabled = False
                CHKColorCriticalTasksRed.Enabled = False
            Case "graphbelowschedule", "graphbelowschedule(timephased)"
                ' There are no options for this one.
            Case "graphonschedule", "graphonschedule(timephased)"
                ' There are no options for this one.
            Case "multipleprojectstodolist"
            Case "nocolumns"
            Case "percentcompletebargraph"
                ' Doesn't need symbols.
                CBStartSymbolNote.Enabled = False
                CBfinishsymbolnote.Enabled = False
                RBProjectSummaryBars.Enabled = False
                RBMilestonesSummaryBars.Enabled = False
                CHKColorCriticalTasksRed.Enabled = False
            Case "projectreport"
                ' Doesn't need symbols.
                RBProjectSummaryBars.Enabled = False
                RBMilestonesSummaryBars.Enabled = False
                CHKColorCriticalTasksRed.Enabled = False
                CBStartSymbolTextLine1.Enabled = False
                CBStartSymbolTextLine2.Enabled = False
                CBStartSymbolTextLine3.Enabled = False
            Case "performancereview", "performancereview(timephased)"

            Case "performanceindicators", "performanceindicators(timephased)"

            Case "performancereview2(timephased)"

            ' Leaves the finish text lines and both note fields enabled.
            Case "presentationtimeline", "presentationtimeline-angledtext"
                CBStartSymbolTextLine1.Enabled = False
                CBStartSymbolTextLine2.Enabled = False
                CBStartSymbolTextLine3.Enabled = False
                RBProjectSummaryBars.Enabled = False
                RBMilestonesSummaryBars.Enabled = False
                CHKColorCriticalTasksRed.Enabled = False
            Case "projectdashboard", "projectfundingdashboard"

            Case "projectstatusreport1"

            Case "projectstatusreport2", "projectstatusreport6"

            Case "projectstatusreport8", "projectstatusreport9", "projectstatusreport10"

            Case "remainingduration"

            Case "roadmap"

            Case "resourcesummary"

            Case "overallocated"

            Case "roadmapwithindicators"

            Case "scatterchart"

            Case "spacesaver"
                CBFinishSymbolTextLine1.Enabled = False
                CBFinishSymbolTextLine2.Enabled = False
                CBFinishSymbolTextLine3.Enabled = False
                RBProjectSummaryBars.Enabled = False
                RBMilestonesSummaryBars.Enabled = False
                CHKColorCriticalTasksRed.Enabled = False
                CBStartSymbolNote.Enabled = False
                CBfinishsymbolnote.Enabled = False
            Case "singleresource"
                CBStartSymbolNote.Enabled = False
                CBfinishsymbolnote.Enabled = False
            Case "slippingtasks"

            Case "statusline"
            Case "stoplightvariety", "stoplightusinganumberfield"
            Case "stoplightindicators"
            Case "toplevelwithcostpluswork"

            Case "tasksbyresourcedetailed"
                CBStartSymbolNote.Enabled = False
                CBfinishsymbolnote.Enabled = False
            Case "tasksbyresource" ' Old version of spacesaver
                CBStartSymbolNote.Enabled = False
                CBfinishsymbolnote.Enabled = False
            Case "tasksbyresource2"
                CBStartSymbolNote.Enabled = False
                CBfinishsymbolnote.Enabled = False
            Case "topleveltasks"

            Case "unstartedtasksbyresource"
                CBStartSymbolNote.Enabled = False
                CBfinishsymbolnote.Enabled = False
            Case "unstartedtasks"
            Case "variancestoplights"
            Case "variancestoplights2"
            Case "wallsizedgantt"

            Case "weeklystatusreport"
            Case "workvariance"
                CBStartSymbolNote.Enabled = False
                CBfinishsymbolnote.Enabled = False
            Case "zerodurationtasks"
                RBProjectSummaryBars.Enabled = False
                RBMilestonesSummaryBars.Enabled = False
                CHKColorCriticalTasksRed.Enabled = False
                CBStartSymbolTextLine1.Enabled = False
                CBStartSymbolTextLine2.Enabled = False
                CBStartSymbolTextLine3.Enabled = False
        End Select

    End Sub


    Private Sub RBProjectSummaryBars_CheckedChanged(sender As Object, e As EventArgs) Handles RBProjectSummaryBars.CheckedChanged
        If RBProjectSummaryBars.Checked Then
            iAddProjectSummaryBars = 1
        Else
            iAddProjectSummaryBars = 0
        End If
    End Sub

    ''' <summary>
    ''' Inverse test of the project handler: when the two buttons toggle each other, milestones
    ''' unchecked means project bars (1) and checked means 0, so both handlers agree on the value.
    ''' </summary>
    Private Sub RBMilestonesSummaryBars_CheckedChanged(sender As Object, e As EventArgs) Handles RBMilestonesSummaryBars.CheckedChanged
        If RBMilestonesSummaryBars.Checked = False Then
            iAddProjectSummaryBars = 1
        Else
            iAddProjectSummaryBars = 0
        End If

    End Sub
    ''' <summary>
    ''' Copies enabled controls into the globals through FixedUpText, then writes every field
    ''' global, ResetDates, iAddProjectSummaryBars and icriticaltasksRed to the registry. Disabled
    ''' controls leave their globals untouched, so the values saved for them are whatever was loaded
    ''' or chosen earlier.
    ''' </summary>
    Private Sub Getcustomoptions()
        Dim ts As String
        ' ResetDates is 1 or 0 from the date-range checkbox and is saved under the key ResetDates.
        If CHKResetDateRange.Checked Then
            ResetDates = 1
        Else
            ResetDates = 0
        End If
        If CBStartSymbolTextLine1.Enabled Then StartSymbolTextLine1 = FixedUpText(CBStartSymbolTextLine1.Text) ' Handle codes too.
        If CBStartSymbolTextLine2.Enabled Then StartSymbolTextLine2 = FixedUpText(CBStartSymbolTextLine2.Text)
        If CBStartSymbolTextLine3.Enabled Then StartSymbolTextLine3 = FixedUpText(CBStartSymbolTextLine3.Text)
        If CBFinishSymbolTextLine1.Enabled Then FinishSymbolTextLine1 = FixedUpText(CBFinishSymbolTextLine1.Text) ' Handle codes too.
        If CBFinishSymbolTextLine2.Enabled Then FinishSymbolTextLine2 = FixedUpText(CBFinishSymbolTextLine2.Text)
        If CBFinishSymbolTextLine3.Enabled Then FinishSymbolTextLine3 = FixedUpText(CBFinishSymbolTextLine3.Text)
        If CBfinishsymbolnote.Enabled Then FinishSymbolNoteField = FixedUpText(CBfinishsymbolnote.Text)
        If CBStartSymbolNote.Enabled Then StartSymbolNoteField = FixedUpText(CBStartSymbolNote.Text)

        ts = "FinishSymbolNote"
        Saveregistrysetting(ts, FinishSymbolNoteField)
        ts = "StartSymbolNote"
        Saveregistrysetting(ts, StartSymbolNoteField)
        ts = "StartSymbolTextLine1"
        Saveregistrysetting(ts, StartSymbolTextLine1)
        ts = "StartSymbolTextLine2"
        Saveregistrysetting(ts, StartSymbolTextLine2)
        ts = "StartSymbolTextLine3"
        Saveregistrysetting(ts, StartSymbolTextLine3)

        ts = "ResetDates"
        Saveregistrysetting(ts, CStr(ResetDates))
        ' Now save the finish line options.
        ts = "FinishSymbolTextLine1"
        Saveregistrysetting(ts, FinishSymbolTextLine1)
        ts = "FinishSymbolTextLine2"
        Saveregistrysetting(ts, FinishSymbolTextLine2)
        ts = "FinishSymbolTextLine3"
        Saveregistrysetting(ts, FinishSymbolTextLine3)
        ts = "iAddProjectSummaryBars"
        Saveregistrysetting(ts, CStr(iAddProjectSummaryBars))
        ts = "icriticaltasksRed"
        Saveregistrysetting(ts, CStr(icriticaltasksRed))

    End Sub


    ''' <summary>
    ''' Reverse of Getcustomoptions: reloads the eight fields from the registry into the globals and
    ''' shows them only in enabled combo boxes. The critical-task box follows the current
    ''' icriticaltasksRed global rather than a stored value, while the summary-bar choice is read
    ''' from the registry with 0 as default, so a missing setting selects the milestones option.
    ''' </summary>
    Private Sub setcustomvalues()
        StartSymbolTextLine1 = Getregistrysetting("StartSymbolTextLine1", "none")
        StartSymbolTextLine2 = Getregistrysetting("StartSymbolTextLine2", "none")
        StartSymbolTextLine3 = Getregistrysetting("StartSymbolTextLine3", "none")
        FinishSymbolTextLine1 = Getregistrysetting("FinishSymbolTextLine1", "none")
        FinishSymbolTextLine2 = Getregistrysetting("FinishSymbolTextLine2", "none")
        FinishSymbolTextLine3 = Getregistrysetting("FinishSymbolTextLine3", "none")
        FinishSymbolNoteField = Getregistrysetting("FinishSymbolNote", "none")
        StartSymbolNoteField = Getregistrysetting("StartSymbolNote", "none")
        If CBStartSymbolTextLine1.Enabled Then CBStartSymbolTextLine1.Text = GetFullUpperCaseText(StartSymbolTextLine1, "none")
        If CBStartSymbolTextLine2.Enabled Then CBStartSymbolTextLine2.Text = GetFullUpperCaseText(StartSymbolTextLine2, "none")
        If CBStartSymbolTextLine3.Enabled Then CBStartSymbolTextLine3.Text = GetFullUpperCaseText(StartSymbolTextLine3, "none")
        If CBFinishSymbolTextLine1.Enabled Then CBFinishSymbolTextLine1.Text = GetFullUpperCaseText(FinishSymbolTextLine1, "none")
        If CBFinishSymbolTextLine2.Enabled Then CBFinishSymbolTextLine2.Text = GetFullUpperCaseText(FinishSymbolTextLine2, "none")
        If CBFinishSymbolTextLine3.Enabled Then CBFinishSymbolTextLine3.Text = GetFullUpperCaseText(FinishSymbolTextLine3, "none")

        If CBfinishsymbolnote.Enabled Then CBfinishsymbolnote.Text = GetFullUpperCaseText(FinishSymbolNoteField, "none")
        If CBStartSymbolNote.Enabled Then CBStartSymbolNote.Text = GetFullUpperCaseText(StartSymbolNoteField, "none")
        If CHKColorCriticalTasksRed.Enabled Then
            If icriticaltasksRed = 1 Then
                CHKColorCriticalTasksRed.Checked = True
            Else
                CHKColorCriticalTasksRed.Checked = False
            End If
        End If

        iAddProjectSummaryBars = Getregistrysettinginteger("iAddProjectSummaryBars", CStr(0))
        If iAddProjectSummaryBars = 1 Then
            RBProjectSummaryBars.Checked = True
        Else
            RBMilestonesSummaryBars.Checked = True
        End If
    End Sub

    Private Sub WIZCANCELBUTTON_GotFocus(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.GotFocus

    End Sub

    ''' <summary>
    ''' Loads the chosen template file and refreshes what depends on it: schedule tags, current
    ''' codes, date alignment, page size, current date, the allowed options and the preview, then
    ''' stores the path as currentcustomtemplate for the next load.
    ''' </summary>
    Private Sub CBCustomTemplate_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBCustomTemplate.SelectedIndexChanged

        Dim width1 As Double
        Dim yheight1 As Double
        Dim ix As Integer
        fnname = "frmcustom1_customtemplate_selectIndexchanged"


        bNeedtoShowPreview = True
        ' Ignored until Load has finished; bNeedtoShowPreview is still set above.
        If Not bCustom1Initialized Then Exit Sub
        ' The combo position indexes customtemplatex directly, relying on both being filled in the
        ' same order by getlatestcustomtemplates; -1 (no selection) makes the lookup throw and
        ' shows the not-found message.
        ix = CBCustomTemplate.SelectedIndex
        If OBJMilestonesTemp Is Nothing Then Call GetMilestones()
        If nCustomTemplates > -1 Then
            ' Display name first, replaced by the full path below; if refresh fails the message
            ' shows this display name, later failures show the path.
            customptemplatename = CBCustomTemplate.Text
            Try
                OBJMilestonesTemp.refresh()

                customptemplatename = customtemplatex(ix)

                OBJMilestonesTemp.loadfile(customptemplatename)

                GetScheduleTags()
                CurrentCodesGetSet(2)
                valuesetalignment = OBJMilestonesTemp.getvaluesetdatealignment() ' Used to save in the new Milestones summary table

                ' Set the scaling.
                yheight1 = Smartstringtodouble(OBJMilestonesTemp.getpageheight())
                width1 = Smartstringtodouble(OBJMilestonesTemp.getpagewidth())
                ' Page height and width read from the template become the global page size.
                pagesizey = yheight1
                pagesizex = width1
                ' Runs after the page size is set and before SetCustomWizardOptions re-evaluates
                ' the allowed controls for the new template's type.
                Call SetTheCurrentDate("reset", OBJMilestonesTemp)
                SetCustomWizardOptions()
                ' Setcriticalred on the symbology page is skipped when ptemplatename is either of
                ' these two coded types.
                If ptemplatename <> "codedsymbolsandbars" And ptemplatename <> "codedoutlined" Then
                    FormWizardSymbologyOptionsx.Setcriticalred()
                End If
                bNeedToUpdatePreview = True
                ' This path is what Load reads back as currentcustomtemplate to restore the combo
                ' box text.
                Call Saveregistrysetting("currentcustomtemplate", customptemplatename)
                Call updatepic(Me)

            Catch
                Call Logerrormessage("E1", "frmcustom1_customtemplate_selectIndexchanged")
                Call OBJMilestonesTemp.displaymessagebox("Template: " & customptemplatename & " not found.")

            End Try
        Else
            ' nCustomTemplates of -1 here means getlatestcustomtemplates found no existing file.
            Call OBJMilestonesTemp.displaymessagebox("No custom templates can be found.")
        End If

    End Sub

    ''' <summary>
    ''' Shows the main window like the back action, but without recording the position or flagging
    ''' the preview.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        MPCWizFns.Shownewform(FormMainWindowx, Me)
    End Sub

    ''' <summary>
    ''' Repositions the form through MoveTheForm on each focus, as Load does.
    ''' </summary>
    Private Sub FormWizardCustomTemplate_GotFocus(sender As Object, e As EventArgs) Handles MyBase.GotFocus
        MPCWizFns.MoveTheForm(Me)
    End Sub

    ''' <summary>
    ''' Each move of the form is reported to formmoved.
    ''' </summary>
    Private Sub FormWizardCustomTemplate_Move(sender As Object, e As EventArgs) Handles MyBase.Move
        MPCWizFns.formmoved(Me)
    End Sub

    ''' <summary>
    ''' Runs getlatestcustomtemplates on every layout pass, so the combo items and customtemplatex
    ''' are rebuilt from the registry each time; the combo list is cleared before it is refilled, so
    ''' items are not duplicated.
    ''' </summary>
    Private Sub FormWizardCustomTemplate_Layout(sender As Object, e As LayoutEventArgs) Handles MyBase.Layout
        getlatestcustomtemplates()
    End Sub
End Class
