Option Explicit On

''' <summary>
''' Sets which text, note, column, summary-bar and colour options the chart wizard offers for the
''' chosen template. It also reads column tags into the wizard and maps category keys to display
''' names.
''' </summary>
Module MPCSetControls
    ''' <summary>
    ''' A switch of 1 enables all ten column boxes and leaves their text and the column arrays
    ''' untouched. Any other value resets the text and arrays and then disables the boxes.
    ''' </summary>
    Public Sub DisableOrEnableColumnFields(ByVal switch As Integer)
        ' Only a switch of exactly 1 enables the boxes. A value of 0, 2, -1 or anything else takes
        ' the reset-and-disable branch, so a caller cannot disable the boxes without also losing
        ' the current column choices.
        If switch = 1 Then
            ' Enabling only sets Enabled on the five left and five right boxes. Whatever text they
            ' hold is kept and offered for editing, for example tags just loaded by
            ' Getcolumntypesfromschedule.
            FormWizardChooseColumnsx.CBcolumnleft1.Enabled = True
            FormWizardChooseColumnsx.CBcolumnleft2.Enabled = True
            FormWizardChooseColumnsx.CBcolumnleft3.Enabled = True
            FormWizardChooseColumnsx.CBcolumnleft4.Enabled = True
            FormWizardChooseColumnsx.CBcolumnleft5.Enabled = True
            FormWizardChooseColumnsx.CBcolumnright1.Enabled = True
            FormWizardChooseColumnsx.CBcolumnright2.Enabled = True
            FormWizardChooseColumnsx.CBcolumnright3.Enabled = True
            FormWizardChooseColumnsx.CBcolumnright4.Enabled = True
            FormWizardChooseColumnsx.CBcolumnright5.Enabled = True
        Else 'disable the column fields
            'set column fields to none and disable 
            Dim i As Integer
            ' The first left box is reset to "Name" and the other nine boxes to "none".
            FormWizardChooseColumnsx.CBcolumnleft1.Text = "Name"
            FormWizardChooseColumnsx.CBcolumnleft2.Text = "none"
            FormWizardChooseColumnsx.CBcolumnleft3.Text = "none"
            FormWizardChooseColumnsx.CBcolumnleft4.Text = "none"
            FormWizardChooseColumnsx.CBcolumnleft5.Text = "none"
            FormWizardChooseColumnsx.CBcolumnright1.Text = "none"
            FormWizardChooseColumnsx.CBcolumnright2.Text = "none"
            FormWizardChooseColumnsx.CBcolumnright3.Text = "none"
            FormWizardChooseColumnsx.CBcolumnright4.Text = "none"
            FormWizardChooseColumnsx.CBcolumnright5.Text = "none"
            ' Both column arrays, slots 1 to 5, are reset to "none" as well, so no earlier column
            ' choice survives.
            For i = 1 To 5
                columnleft(i) = "none"
                columnright(i) = "none"
            Next i
            ' Disabling comes after the text and arrays are reset. A later call with a switch of 1
            ' therefore re-enables boxes that show the reset values, until the user or
            ' Getcolumntypesfromschedule writes new ones.
            FormWizardChooseColumnsx.CBcolumnleft1.Enabled = False
            FormWizardChooseColumnsx.CBcolumnleft2.Enabled = False
            FormWizardChooseColumnsx.CBcolumnleft3.Enabled = False
            FormWizardChooseColumnsx.CBcolumnleft4.Enabled = False
            FormWizardChooseColumnsx.CBcolumnleft5.Enabled = False
            FormWizardChooseColumnsx.CBcolumnright1.Enabled = False
            FormWizardChooseColumnsx.CBcolumnright2.Enabled = False
            FormWizardChooseColumnsx.CBcolumnright3.Enabled = False
            FormWizardChooseColumnsx.CBcolumnright4.Enabled = False
            FormWizardChooseColumnsx.CBcolumnright5.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sets the show flags and the text and note box states for the built-in template named by
    ''' ptemplatename.
    ''' </summary>
    Public Sub SetControlsForBuiltIn()
        Dim includecapture As String
        Dim includeearnedvalue, includestoplight, symboltextstring As String
        Dim trimmedmajortypeuppertext As String
        Dim majorstring As String
        includecapture = vbCrLf
        includestoplight = ""
        includeearnedvalue = ""
        ' The major type is compared in its FixedUpText form, the same normalised key that
        ' Getmajoruppertext matches on. The earned-value test below therefore does not depend on
        ' how majortypestring was cased or padded.
        trimmedmajortypeuppertext = FixedUpText(majortypestring)
        symboltextstring = ""
        majorstring = ""
        ' fnname is shared by every method in this module. Hidecertaincontrols, called just below,
        ' sets it to its own name, so for the rest of this method fnname holds
        ' "hidecertaincontrols" rather than this value.
        fnname = "SetControlsForBuiltIn"
        ' Set to True on every built-in call, and no Case clears it. SetControlsForCoded never
        ' assigns it, so after a built-in call it stays True through later coded calls.
        bShowPercentControls = True
        ' Runs on every call, so the scatter-chart symbol-count box is hidden before the template
        ' is examined.
        Hidecertaincontrols()
        ' The normalised template name goes into the shared minorstring, but the Select below
        ' matches ptemplatename as given. Under the default binary comparison the name must
        ' already equal a Case label exactly, in lower case and with no extra spaces.
        minorstring = FixedUpText(ptemplatename)
        ' The earned-value checkbox is made visible and enabled only for earned-value chart types
        ' other than evspipercentagebar.
        If trimmedmajortypeuppertext = "earnedvalue" Then
            ' Nothing in this module hides or disables CBEV again. Once an earned-value template
            ' has shown it, a later call for another template leaves the checkbox as it was.
            If ptemplatename <> "evspipercentagebar" Then
                FormWizardChartTypesoptionsx.CBEV.Visible = True
                FormWizardChartTypesoptionsx.CBEV.Enabled = True
            End If
        End If
        'get the display fields entered but not yet processed   
        FormWizardAddTextx.CBStartSymbolTextLine1.Text = GetFullUpperCaseText(StartSymbolTextLine1, (StartSymbolTextLine1))
        ' As on the line above, the parenthesised argument is passed as a value, so the stored
        ' text variable cannot be changed through it.
        FormWizardAddTextx.CBStartSymbolTextLine2.Text = GetFullUpperCaseText(StartSymbolTextLine2, (StartSymbolTextLine2))
        ' Each box is filled from its stored text variable on every call. This happens before the
        ' Select runs and whether or not the box ends up enabled, so a box that is disabled later
        ' still shows the stored value.
        FormWizardAddTextx.CBStartSymbolTextLine3.Text = GetFullUpperCaseText(StartSymbolTextLine3, (StartSymbolTextLine3))
        ' The three finish boxes are filled the same way from the finish text variables. A Case
        ' that later assigns a new value to one of these variables changes what the next call
        ' shows, not this one.
        FormWizardAddTextx.CBFinishSymbolTextLine1.Text = GetFullUpperCaseText(FinishSymbolTextLine1, (FinishSymbolTextLine1))
        FormWizardAddTextx.CBFinishSymbolTextLine2.Text = GetFullUpperCaseText(FinishSymbolTextLine2, (FinishSymbolTextLine2))
        FormWizardAddTextx.CBFinishSymbolTextLine3.Text = GetFullUpperCaseText(FinishSymbolTextLine3, (FinishSymbolTextLine3))
        ' Defaults that apply to every built-in template; the Select below changes only those that
        ' differ.
        bShowSymbologyOptionsDialog = True
        bShowFinishTextControl1 = True
        bShowFinishTextControl2 = True
        bShowFinishTextControl3 = True
        bShowStartTextControl1 = True
        bShowStartTextControl2 = True
        bShowStartTextControl3 = True
        ' This is the one flag here that defaults to hidden, so Cases switch it on. The Cases that
        ' assign False to it only restate this default.
        bShowFinalOptionsOptionalControls = False
        ' The legend defaults to shown. The compactsequentialtasks, roadmap, roadmapwithindicators
        ' and scatterchart Cases are the ones that turn it off.
        bformatshowlegend = True
        bShowStartNoteControl = True
        bShowFinishNoteControl = True
        bShowColorCriticalRedControl = True
        bShowDependenciesControl = True
        bShowShadeSymbolsAndBarsControl = True
        bShowShadeTaskLinesControl = True
        bShowDateLineControl = True
        bShowStatusLineControl = True
        ' Summary-bar controls start shown. SetControlsForCoded does not reset this flag. Every
        ' named coded Case sets it False, while a name that falls to that method's Case Else keeps
        ' the value left from here.
        bShowSummaryBarControls = True
        ' Hidden for every template and shown again only for evspipercentagebar below.
        FormWizardChartTypesx.BTNOptions.Visible = False
        ' Every flag above starts at its default, and each Case only overrides the ones that
        ' differ. Visual Basic Case blocks do not fall through, so an empty Case keeps all
        ' defaults rather than taking the next Case's settings.
        Select Case ptemplatename
            ' Hides every start text line and the start note, keeps all finish text and the finish
            ' note, and switches on the optional final-options controls.
            Case "aheadbehindschedule"
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowStartNoteControl = False
                bShowFinalOptionsOptionalControls = True
            ' Differs from the defaults only in removing the critical-red colouring option.
            Case "baselineplusactualswithstatus"
                bShowColorCriticalRedControl = False
            ' Six basicgantt variants share this Case and keep every default, because setting the
            ' final-options flag to False only restates it. basicgantt6 has its own Case below.
            Case "basicgantt", "basicgantt2", "basicgantt3", "basicgantt4", "basicgantt5", "basicgantt7"
                bShowFinalOptionsOptionalControls = False 'new 11.11 for expanded
            ' Summary bars, dependencies and critical-red colouring are switched off. The
            ' symbology dialog assignment repeats its default of True.
            Case "basicgantt6"
                bShowSummaryBarControls = False
                bShowDependenciesControl = False
                bShowSymbologyOptionsDialog = True
                bShowColorCriticalRedControl = False

            ' Only the optional final-options controls change; every text line and both notes stay
            ' on.
            Case "budgetvsactual"
                bShowFinalOptionsOptionalControls = True
            Case "costandschedulestoplight"
            Case "costaccountplan"
                bShowFinalOptionsOptionalControls = True
            Case "cpispievfields(timephased)"
            Case "currentvsexpectedcosts" 'new 8.3 
                bShowFinalOptionsOptionalControls = True
            Case "currentvsexpectedcosts(timephased)" 'new 8.3
                bShowFinalOptionsOptionalControls = True

            ' Turns on the final-options controls and hides the symbology dialog, keeping all text
            ' and note controls.
            Case "compactgantt"
                bShowFinalOptionsOptionalControls = True
                bShowSymbologyOptionsDialog = False
            ' Besides hiding the start text lines and start note, this Case writes "none" into
            ' StartSymbolTextLine1 itself. The start box was filled from the old value above the
            ' Select, so the new value appears there only on a later call.
            Case "combination"
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowStartNoteControl = False
                StartSymbolTextLine1 = "none"
            Case "compactsequentialtasks"
                bShowSymbologyOptionsDialog = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowStartNoteControl = True
                bShowFinishTextControl1 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                bShowFinishNoteControl = False
                bformatshowlegend = False
            Case "condensedfinishdates"
                bShowStartNoteControl = False
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                bShowFinalOptionsOptionalControls = True
            ' Assigning True to the legend restates the default, so this template ends with every
            ' default.
            Case "costsummarywithgraph"
                bformatshowlegend = True
            Case "costvariance2"
            Case "costvariance1"
            ' Only the exact name costvariance gets these settings, which hide all six text lines
            ' and both notes. costvariance2 and costvariance1 above keep every default.
            Case "costvariance"
                bShowStartNoteControl = False
                bShowFinishNoteControl = False
                bShowStartTextControl1 = False '8.3
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowFinishTextControl1 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                bShowFinalOptionsOptionalControls = True
            ' Only critical-red colouring is removed, the same single change as
            ' baselineplusactualswithstatus.
            Case "criticaltasks"
                bShowColorCriticalRedControl = False
            Case "datecomparison"
                bShowSymbologyOptionsDialog = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
            Case "detailedgantt"
            Case "dashboardchart5"
            ' Only dynamicrollup gets these settings; detailedgantt and dashboardchart5 above keep
            ' all defaults. As in combination, StartSymbolTextLine1 is overwritten with "none",
            ' which reaches the start box only on a later call.
            Case "dynamicrollup"
                bShowSymbologyOptionsDialog = False
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowStartNoteControl = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                bShowStartNoteControl = False
                StartSymbolTextLine1 = "none"
            Case "earnedvaluedashboard"
            ' The plain and timephased names share this Case, which only switches on the
            ' final-options controls.
            Case "evplusremainingfunds", "evplusremainingfunds(timephased)"
                bShowFinalOptionsOptionalControls = True
            ' The earned-value check near the top skips this name. This template therefore gets
            ' the Options button, but this method never shows CBEV for it.
            Case "evspipercentagebar" 'new 8.4
                FormWizardChartTypesx.BTNOptions.Visible = True
            ' Same settings as finishdatesrolledup. Start text, the start note, summary bars and
            ' the symbology dialog are hidden, while all three finish lines and the finish note
            ' stay on.
            Case "finishdates"
                bShowSymbologyOptionsDialog = False
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowSummaryBarControls = False
                bShowStartNoteControl = False
            Case "finishdatesrolledup"
                bShowSymbologyOptionsDialog = False
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowSummaryBarControls = False
                bShowStartNoteControl = False
            ' Hides the same controls as finishdates. The final-options assignment only restates
            ' its False default.
            Case "finishdatesplusstatus"
                bShowSymbologyOptionsDialog = False
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowStartNoteControl = False
                bShowFinalOptionsOptionalControls = False
                bShowSummaryBarControls = False
            ' Hides only the symbology dialog and turns on the final-options controls.
            Case "finishvariance"
                bShowSymbologyOptionsDialog = False
                bShowFinalOptionsOptionalControls = True
            ' Ends with exactly the same flags as finishdates: start text, the start note, summary
            ' bars and the symbology dialog are hidden.
            Case "finishvariance2"
                bShowSymbologyOptionsDialog = False
                bShowSummaryBarControls = False
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowStartNoteControl = False
            ' The graph and performance templates in these four Cases change only the
            ' final-options flag.
            Case "graphonschedule"
                bShowFinalOptionsOptionalControls = True
            Case "graphbelowschedule"
                bShowFinalOptionsOptionalControls = True
            Case "performancereview", "performancereview(timephased)"
                bShowFinalOptionsOptionalControls = True
            Case "performancereview2", "performancereview2(timephased)"
                bShowFinalOptionsOptionalControls = True
            ' Hides only the symbology dialog; the final-options assignment restates the default.
            Case "multipleprojectstodolist"
                bShowSymbologyOptionsDialog = False
                bShowFinalOptionsOptionalControls = False
            Case "nocolumns"
            Case "performanceindicators"
                bShowFinalOptionsOptionalControls = True
            ' Both notes and the symbology dialog are hidden, but all six text lines stay
            ' available.
            Case "percentcompletebargraph"
                bShowSymbologyOptionsDialog = False
                bShowFinishNoteControl = False
                bShowStartNoteControl = False
            Case "presentationtimeline", "presentationtimeline-angledtext"
                bShowSymbologyOptionsDialog = False
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                StartSymbolTextLine1 = "none"
                bShowFinalOptionsOptionalControls = True
                bShowSummaryBarControls = False
                bShowStartNoteControl = False
                bShowFinishNoteControl = True
            ' Hides start text, the start note and summary bars, keeping all finish text and the
            ' finish note.
            Case "projectreport"
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowSummaryBarControls = False
                bShowStartNoteControl = False
            Case "overallocated"
                bShowSymbologyOptionsDialog = False
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                bShowFinalOptionsOptionalControls = False
            Case "projectstatusreport "
            Case "projectstatusreport8"
            Case "projectstatusreport9"
            Case "projectstatusreport10"
            Case "projectdashboard" 'new 11.5.11
            Case "projectfundingdashboard" 'new 8.4
            Case "projectstatusreport1"
            Case "projectstatusreport2"
            Case "projectdashboard0"
            ' Seven resource and work templates share this Case. All six text lines and the
            ' symbology dialog are hidden, but both notes remain, so only note text can be added.
            Case "resourcesummary", "tasksbyresource", "unstartedtasksbyresource", "tasksbyresource2", "singleresource", "workvariance", "tasksbyresourcedetailed"
                bShowSymbologyOptionsDialog = False
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowFinishTextControl1 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                bShowFinalOptionsOptionalControls = False
            ' Hides only the symbology dialog.
            Case "remainingduration"
                bShowSymbologyOptionsDialog = False
            ' roadmap and roadmapwithindicators end with identical flags: no text lines, no
            ' legend, no summary bars and no critical-red option, while both notes stay on.
            Case "roadmap"
                bShowSymbologyOptionsDialog = False
                bShowFinishTextControl1 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bformatshowlegend = False
                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False
            Case "roadmapwithindicators"
                bShowSymbologyOptionsDialog = False
                bShowFinishTextControl1 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bformatshowlegend = False
                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False
            Case "scatterchart"
                bShowSymbologyOptionsDialog = False
                bformatshowlegend = False
                ' Setscatterchartfields runs before the text and note Enabled states are applied
                ' at the end of this method.
                Setscatterchartfields()
                ' These two flags are set after Setscatterchartfields returns, so they end False
                ' whatever that call did with them.
                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False
            Case "slippingtasks"
            Case "stoplightvariety"
            Case "statusline"
            Case "stoplightindicators"
                ' The False here restates the default. stoplightindicators therefore keeps every
                ' default, like the empty stoplight Cases around it.
                bShowFinalOptionsOptionalControls = False
            Case "stoplightusinganumberfield"
            Case "spacesaver"
                bShowSymbologyOptionsDialog = False
                bShowStartTextControl1 = True
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowFinishTextControl1 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                FinishSymbolTextLine1 = "none"
                bShowFinishNoteControl = False
                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False
            ' Only the final-options controls are switched on.
            Case "toplevelwithcostpluswork"
                bShowFinalOptionsOptionalControls = True
            Case "topleveltasks"
            Case "unstartedtasks"
            Case "variancestoplights"
            Case "variancestoplights2"
            Case "weeklystatusreport"
            ' Both note assignments restate their defaults, so this template also ends with every
            ' default.
            Case "workremainingvsmoneyremaining"
                bShowFinishNoteControl = True
                bShowStartNoteControl = True
            Case "wallsizedgantt"
            Case "zerodurationtasks"
                bShowSymbologyOptionsDialog = False
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowFinishTextControl1 = True
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                bShowStartNoteControl = False
                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False
        End Select
        ' Next is enabled for every built-in template, including one that no Case names.
        FormWizardChartTypesx.WIZNEXTBUTTON.Enabled = True
        ' extra checking windows.6.19
        If LCase(WhichMain) = "custom" Then
            ' LCase makes the WhichMain test case-insensitive, so "Custom" or "CUSTOM" also
            ' qualifies; otherwise CustomTemplateType is left exactly as it was.
            ' SetCustomWizardOptions reassigns CustomTemplateType from the schedule tag, so
            ' whichever of the two runs last decides its value.
            CustomTemplateType = FixedUpText(CustomTemplateType)
        End If
        ' Until the text form is initialised, only the flags are set and its boxes keep their
        ' current Enabled state.
        If bFormWizardChartTextInitialized = True Then
            'set the enabled status for text 
            FormWizardAddTextx.CBStartSymbolTextLine1.Enabled = bShowStartTextControl1
            ' Each box takes its Enabled state straight from its flag. A template whose Case
            ' changed nothing leaves all six text boxes and both note boxes enabled.
            FormWizardAddTextx.CBStartSymbolTextLine2.Enabled = bShowStartTextControl2
            FormWizardAddTextx.CBStartSymbolTextLine3.Enabled = bShowStartTextControl3

            FormWizardAddTextx.CBFinishSymbolTextLine1.Enabled = bShowFinishTextControl1
            FormWizardAddTextx.CBFinishSymbolTextLine2.Enabled = bShowFinishTextControl2
            FormWizardAddTextx.CBFinishSymbolTextLine3.Enabled = bShowFinishTextControl3

            'set the enabled status for notes 
            FormWizardAddTextx.CBStartSymbolNote.Enabled = bShowStartNoteControl
            ' Only Enabled is set here, never Visible, so an option a template does not use stays
            ' on the form, greyed out.
            FormWizardAddTextx.CBSymbolNoteFinish.Enabled = bShowFinishNoteControl
        End If


    End Sub

    ''' <summary>
    ''' Sets the show flags and the text and note box states for the coded template named by
    ''' ptemplatename.
    ''' </summary>
    Public Sub SetControlsForCoded()
        Dim trimmedmajortypeuppertext As String
        trimmedmajortypeuppertext = FixedUpText(majortypestring)
        ' As in the built-in method, Hidecertaincontrols on the next line replaces this value in
        ' the shared fnname.
        fnname = "SetControlsForcoded"
        Hidecertaincontrols()
        ' minorstring gets the normalised name, but the Select below matches ptemplatename as
        ' given, so an exact lower-case name is needed to hit a Case.
        minorstring = FixedUpText(ptemplatename)
        'text box data redundant but was getting cleared by majortypestuff?
        FormWizardAddTextx.CBStartSymbolTextLine1.Text = GetFullUpperCaseText(StartSymbolTextLine1, (StartSymbolTextLine1))
        FormWizardAddTextx.CBStartSymbolTextLine2.Text = GetFullUpperCaseText(StartSymbolTextLine2, (StartSymbolTextLine2))
        FormWizardAddTextx.CBStartSymbolTextLine3.Text = GetFullUpperCaseText(StartSymbolTextLine3, (StartSymbolTextLine3))

        ' Text is refreshed before the Select runs. The "none" that codedfinishdates writes into
        ' StartSymbolTextLine1 therefore shows in the box only on the next call.
        FormWizardAddTextx.CBFinishSymbolTextLine1.Text = GetFullUpperCaseText(FinishSymbolTextLine1, (FinishSymbolTextLine1))
        FormWizardAddTextx.CBFinishSymbolTextLine2.Text = GetFullUpperCaseText(FinishSymbolTextLine2, (FinishSymbolTextLine2))
        FormWizardAddTextx.CBFinishSymbolTextLine3.Text = GetFullUpperCaseText(FinishSymbolTextLine3, (FinishSymbolTextLine3))
        ' Defaults to shown. The Case Else turns it off for any template name not listed.
        bShowCodedNextControl = True
        ' As in SetControlsForBuiltIn, the text and note flags are reset to shown first. The
        ' summary-bar and dependency flags are not reset; flags that no Case names keep whatever
        ' values they held before this call.
        bShowStartTextControl1 = True
        bShowStartTextControl2 = True
        bShowStartTextControl3 = True
        bShowFinishTextControl1 = True
        bShowFinishTextControl2 = True
        bShowFinishTextControl3 = True
        bShowStartNoteControl = True
        bShowFinishNoteControl = True
        ' Every named Case assigns bShowSymbologyOptionsDialog, but Case Else does not. An
        ' unlisted name therefore keeps the symbology setting left by the previous call.
        Select Case ptemplatename
            Case "codedfinishdates"
                bShowSymbologyOptionsDialog = False
                bShowStartTextControl1 = False
                StartSymbolTextLine1 = "none"
                bShowSummaryBarControls = False
                bShowDependenciesControl = False
            ' Keeps every text and note control; summary bars, dependencies and the symbology
            ' dialog are switched off.
            Case "codedsymbolsespluslf"
                bShowSymbologyOptionsDialog = False
                bShowSummaryBarControls = False
                bShowDependenciesControl = False
            ' Apart from Case Else, these two names are the only ones that hide the coded Next
            ' control, and this is the only coded Case that hides the start note.
            Case "codedpresentationtimeline", "birdsonthewire"
                bShowSymbologyOptionsDialog = False
                bShowSummaryBarControls = False
                bShowDependenciesControl = False
                bShowStartNoteControl = False
                bShowCodedNextControl = False
            ' Assigning True to the Next flag restates the default set above the Select. This Case
            ' also switches on the final-options controls.
            Case "codedsymbols"
                ' No reset precedes the Select, so after this Case or codedtasks the final-options
                ' flag stays True for a later coded template that does not assign it. That lasts
                ' until SetControlsForBuiltIn runs and puts it back to False.
                bShowFinalOptionsOptionalControls = True
                bShowSummaryBarControls = False
                bShowDependenciesControl = False
                bShowSymbologyOptionsDialog = True
                bShowCodedNextControl = True
            ' Same flags as codedsymbols, except that the Next flag is left at its default of True
            ' rather than assigned.
            Case "codedtasks"
                bShowFinalOptionsOptionalControls = True
                bShowSummaryBarControls = False
                bShowDependenciesControl = False
                bShowSymbologyOptionsDialog = True
            ' Hides the symbology dialog, summary bars and dependencies, and switches on the
            ' final-options controls.
            Case "codedsymbolswithslips"
                bShowSymbologyOptionsDialog = False
                bShowFinalOptionsOptionalControls = True
                bShowSummaryBarControls = False
                bShowDependenciesControl = False
            ' Ends with the same flags as codedsymbolsespluslf.
            Case "codedganttchart"
                bShowSymbologyOptionsDialog = False
                bShowSummaryBarControls = False
                bShowDependenciesControl = False
            Case Else
                ' A name that reaches here still had its text and note flags reset above. All six
                ' text boxes and both notes therefore end enabled while the Next control is
                ' hidden.
                bShowCodedNextControl = False
        End Select
        ' These Enabled states are applied on every call, without the initialisation check used in
        ' SetControlsForBuiltIn.
        FormWizardAddTextx.CBStartSymbolTextLine1.Enabled = bShowStartTextControl1
        FormWizardAddTextx.CBStartSymbolTextLine2.Enabled = bShowStartTextControl2
        FormWizardAddTextx.CBStartSymbolTextLine3.Enabled = bShowStartTextControl3
        FormWizardAddTextx.CBFinishSymbolTextLine1.Enabled = bShowFinishTextControl1
        FormWizardAddTextx.CBFinishSymbolTextLine2.Enabled = bShowFinishTextControl2
        FormWizardAddTextx.CBFinishSymbolTextLine3.Enabled = bShowFinishTextControl3

        ' The note boxes follow the same rule. Only the codedpresentationtimeline and
        ' birdsonthewire Case disables the start note, and no coded Case disables the finish note.
        FormWizardAddTextx.CBStartSymbolNote.Enabled = bShowStartNoteControl
        FormWizardAddTextx.CBSymbolNoteFinish.Enabled = bShowFinishNoteControl
    End Sub
    ''' <summary>
    ''' Reads the tags of left columns 1 to 5 and right columns 11 to 15 from OBJMilestonesTemp.
    ''' </summary>
    Public Sub Getcolumntypesandfreezecolumns()
        'loops thru columns to find tags
        Dim columnnumber As Integer
        Dim columnvalue As String
        Dim objTemp As Object
        ' Calls through an Object variable are late-bound, so getcolumnproperty is looked up at
        ' run time. If OBJMilestonesTemp is Nothing, the first call throws.
        objTemp = OBJMilestonesTemp
        ' Left columns are numbered 1 to 5 in the schedule.
        For columnnumber = 1 To 5
            columnvalue = objTemp.getcolumnproperty(columnnumber, "columntag")
            ' A tag counts as empty when it is "none" in any letter case or shorter than two
            ' characters.
            If LCase(columnvalue) = "none" Or Len(columnvalue) < 2 Then
            Else
            End If
        Next columnnumber
        ' Right columns are numbered 11 to 15, so schedule columns 6 to 10 are never read here.
        For columnnumber = 11 To 15
            columnvalue = objTemp.getcolumnproperty(columnnumber, "columntag")
            If LCase(columnvalue) = "none" Or Len(columnvalue) < 2 Then
            Else
            End If
        Next columnnumber
        ' Releases only this local reference; OBJMilestonesTemp still holds the object.
        objTemp = Nothing

    End Sub
    ''' <summary>
    ''' Loads the chart's column tags into columnleft and columnright, then writes them into the ten
    ''' column boxes.
    ''' </summary>
    Public Sub Getcolumntypesfromschedule()
        Dim index As Integer
        Dim columntag As String
        Dim objTemp As Object
        ' Same late-bound access as in Getcolumntypesandfreezecolumns: an OBJMilestonesTemp of
        ' Nothing throws on the first getcolumnproperty call.
        objTemp = OBJMilestonesTemp
        For index = 1 To 5
            ' An empty tag is stored as "none". After both loops every slot of columnleft and
            ' columnright holds either a tag or "none", so each box below is written.
            columntag = objTemp.getcolumnproperty(index, "columntag")
            ' Len gives 0 for both an empty string and Nothing, so either becomes "none". Unlike
            ' the test in Getcolumntypesandfreezecolumns, a one-character tag or "NONE" is stored
            ' as it stands.
            If Len(columntag) > 0 Then
                columnleft(index) = columntag
            Else
                columnleft(index) = "none"
            End If
        Next index
        For index = 1 To 5
            ' Right-hand columns are read from schedule column numbers 11 to 15. For example,
            ' right column 3 reads column 13.
            columntag = objTemp.getcolumnproperty(index + 10, "columntag")
            ' The right side follows the same rule. A tag read from column 12, for instance, lands
            ' in columnright(2), or "none" when it is empty.
            If Len(columntag) > 0 Then
                columnright(index) = columntag
            Else
                columnright(index) = "none"
            End If
        Next index
        ' Releases only this local reference; OBJMilestonesTemp still holds the object.
        objTemp = Nothing
        ' The parenthesised second argument is passed as an expression. Even a ByRef parameter
        ' therefore cannot change columnleft(1) through it.
        If columnleft(1) IsNot Nothing And columnleft(1) <> "" Then FormWizardChooseColumnsx.CBcolumnleft1.Text = GetFullUpperCaseText(columnleft(1), (columnleft(1)))
        ' And evaluates both sides, but comparing Nothing with "" treats Nothing as empty, so this
        ' test cannot throw on an unset slot.
        If columnleft(2) IsNot Nothing And columnleft(2) <> "" Then FormWizardChooseColumnsx.CBcolumnleft2.Text = GetFullUpperCaseText(columnleft(2), (columnleft(2)))
        If columnleft(3) IsNot Nothing And columnleft(3) <> "" Then FormWizardChooseColumnsx.CBcolumnleft3.Text = GetFullUpperCaseText(columnleft(3), (columnleft(3)))
        If columnleft(4) IsNot Nothing And columnleft(4) <> "" Then FormWizardChooseColumnsx.CBcolumnleft4.Text = GetFullUpperCaseText(columnleft(4), (columnleft(4)))
        If columnleft(5) IsNot Nothing And columnleft(5) <> "" Then FormWizardChooseColumnsx.CBcolumnleft5.Text = GetFullUpperCaseText(columnleft(5), (columnleft(5)))


        ' The right boxes are filled the same way. Right box 1 shows the display text derived from
        ' the tag in schedule column 11, and an empty column gives "none".
        If columnright(1) IsNot Nothing And columnright(1) <> "" Then FormWizardChooseColumnsx.CBcolumnright1.Text = GetFullUpperCaseText(columnright(1), (columnright(1)))
        If columnright(2) IsNot Nothing And columnright(2) <> "" Then FormWizardChooseColumnsx.CBcolumnright2.Text = GetFullUpperCaseText(columnright(2), (columnright(2)))
        If columnright(3) IsNot Nothing And columnright(3) <> "" Then FormWizardChooseColumnsx.CBcolumnright3.Text = GetFullUpperCaseText(columnright(3), (columnright(3)))
        If columnright(4) IsNot Nothing And columnright(4) <> "" Then FormWizardChooseColumnsx.CBcolumnright4.Text = GetFullUpperCaseText(columnright(4), (columnright(4)))
        If columnright(5) IsNot Nothing And columnright(5) <> "" Then FormWizardChooseColumnsx.CBcolumnright5.Text = GetFullUpperCaseText(columnright(5), (columnright(5)))

    End Sub
    ''' <summary>
    ''' Sets which options the custom template form offers, based on the template type stored in the
    ''' schedule's expanded tag.
    ''' </summary>
    Public Sub SetCustomWizardOptions()
        ' Every option is enabled first because the cases below only turn options off or repeat
        ' the enabled state. Without this reset, a form reused after a template that disabled
        ' boxes would keep them disabled.
        FormWizardCustomTemplatex.CBStartSymbolNote.Enabled = True
        FormWizardCustomTemplatex.CBfinishsymbolnote.Enabled = True
        FormWizardCustomTemplatex.CBStartSymbolTextLine1.Enabled = True
        FormWizardCustomTemplatex.CBStartSymbolTextLine2.Enabled = True
        FormWizardCustomTemplatex.CBStartSymbolTextLine3.Enabled = True
        FormWizardCustomTemplatex.CBFinishSymbolTextLine1.Enabled = True
        FormWizardCustomTemplatex.CBFinishSymbolTextLine2.Enabled = True
        FormWizardCustomTemplatex.CBFinishSymbolTextLine3.Enabled = True
        FormWizardCustomTemplatex.RBProjectSummaryBars.Enabled = True
        FormWizardCustomTemplatex.RBMilestonesSummaryBars.Enabled = True
        FormWizardCustomTemplatex.CHKColorCriticalTasksRed.Enabled = True
        Dim templocal() As String
        ' The tag is read before the Try, so the basicgantt fallback does not catch an exception
        ' from GetExpandedScheduleTag. tempstring is not declared in this method, so the tag stays
        ' in that outside variable after the call.
        tempstring = OBJMilestonesTemp.GetExpandedScheduleTag
        Try
            ' Fields after the fifth are ignored. Spaces around a comma stay in the field until
            ' the Trim below, so " codedtasks " still matches.
            templocal = Split(tempstring, ",")
            ' Takes the fifth comma-separated field of the expanded schedule tag, so
            ' "a,b,c,d,codedtasks" yields "codedtasks". A tag with fewer than five fields throws
            ' at this index, and the Catch falls back to "basicgantt".
            CustomTemplateType = templocal(4)
        Catch e As Exception
            ' The fallback lands on the empty basicgantt Case, so a tag with too few fields leaves
            ' all eleven options enabled.
            CustomTemplateType = "basicgantt"
        End Try
        Dim expandedstring As String
        ' Only surrounding spaces are removed before matching, and the match is case-sensitive. A
        ' value that hits no Case, including a differently cased name, leaves every option
        ' enabled. CustomTemplateType itself keeps any spaces.
        expandedstring = Trim(CustomTemplateType)
        ' This Select changes only Enabled. It hides no control and touches none of the shared
        ' bShow flags used by the SetControlsFor methods.
        Select Case expandedstring
            ' Only the three start text lines are disabled. Both notes, all finish text, the
            ' summary-bar buttons and critical-red colouring stay available.
            Case "aheadbehindschedule" 'new 11.7.11
                FormWizardCustomTemplatex.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine3.Enabled = False

            ' baselineplusactualswithstatus and basicgantt change nothing, so they keep the eleven
            ' options enabled at the top.
            Case "baselineplusactualswithstatus"
            Case "basicgantt"
            ' These types re-enable the options already enabled at the top, so they end with every
            ' option available.
            Case "basicgantt2", "basicgantt3", "basicgantt4", "basicgantt5", "basicgantt6"
                FormWizardCustomTemplatex.CBStartSymbolTextLine1.Enabled = True
                FormWizardCustomTemplatex.CBStartSymbolTextLine2.Enabled = True
                FormWizardCustomTemplatex.CBStartSymbolTextLine3.Enabled = True
                FormWizardCustomTemplatex.CBStartSymbolNote.Enabled = True
                FormWizardCustomTemplatex.CBfinishsymbolnote.Enabled = True
                FormWizardCustomTemplatex.CBFinishSymbolTextLine2.Enabled = True
                FormWizardCustomTemplatex.CBFinishSymbolTextLine3.Enabled = True
                FormWizardCustomTemplatex.RBProjectSummaryBars.Enabled = True
                FormWizardCustomTemplatex.RBMilestonesSummaryBars.Enabled = True
            ' These three names share an empty Case and keep every option.
            Case "budgetvsactual", "workremainingvsmoneyremaining", "workremaining" 'new 8.4
            Case "codedfinishdates", "codedganttchart", "codedpresentationtimeline", "birdsonthewire", "codedganttbars"
                FormWizardCustomTemplatex.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine3.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplatex.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplatex.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplatex.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplatex.CHKColorCriticalTasksRed.Enabled = False
            ' Disables all eleven options, so none of them can be chosen for these two template
            ' types.
            Case "codedsymbolsandbars", "codedoutlined"
                FormWizardCustomTemplatex.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine3.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplatex.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplatex.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplatex.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplatex.CHKColorCriticalTasksRed.Enabled = False
            Case "codedsymbols"
                FormWizardCustomTemplatex.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine3.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplatex.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplatex.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplatex.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplatex.CHKColorCriticalTasksRed.Enabled = False
            ' Only the three finish text lines are disabled; the start text and both notes stay
            ' available.
            Case "codedtasks"
                FormWizardCustomTemplatex.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine3.Enabled = False
            Case "costandschedulestoplight" 'added 4/22/07
            ' As with aheadbehindschedule, only the start text lines are disabled.
            Case "costaccountplan"
                FormWizardCustomTemplatex.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine3.Enabled = False

            ' All six text lines and both notes are disabled, but the two summary-bar buttons and
            ' critical-red colouring stay available.
            Case "compactgantt"
                FormWizardCustomTemplatex.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine3.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine3.Enabled = False
            ' Only the three start text lines stay available. Finish text, both notes, the
            ' summary-bar buttons and critical-red colouring are disabled.
            Case "compactsequentialtasks"
                FormWizardCustomTemplatex.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplatex.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplatex.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplatex.CHKColorCriticalTasksRed.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplatex.CBfinishsymbolnote.Enabled = False
            Case "condensedearnedvalue"
            ' Disables finish text, the summary-bar buttons and critical-red colouring. The start
            ' text lines and both notes stay available.
            Case "condensedfinishdates"
                FormWizardCustomTemplatex.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplatex.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplatex.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplatex.CHKColorCriticalTasksRed.Enabled = False
            Case "costvariance2"
            Case "costsummarywithgraph"
            Case "costvariance"
            Case "cpispievfields", "cpispievfields(timephased)", "evcpispievfields"
            Case "costvariance1"
            Case "criticaltasks"
            Case "currentvsexpectedcosts", "currentvsexpectedcosts(timephased)" 'new 8.3
            Case "currentplan"
            Case "currentplanplusbaseline"
            ' Both names lose only the summary-bar buttons and critical-red colouring.
            Case "datecomparison", "datecomparison1"
                FormWizardCustomTemplatex.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplatex.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplatex.CHKColorCriticalTasksRed.Enabled = False
            Case "detailedgantt", "projectstatusreport" 'will enabled option buttons in code to hide if nec.
            Case "dynamicrollup"
            Case "dashboardsummarychart"
            Case "dashboardchart4", "dashboardchart5"
            Case "dashboardchart6", "dashboardchart7", "dashboardchart8", "dashboardchart9", "projectdashboard0"
            Case "earnedvaluedashboard"
            Case "evspipercentagebar", "spipercentagebar" 'mthowever cust wiz dialog doesn't have the availavble options,new sppi 11.6.11
            Case "evplusremainingfunds", "evplusremainingfunds(timephased)", "ev+remainingfunds"
            ' Four finish-date names share this Case. Start text, the start note and the
            ' summary-bar buttons are disabled, while finish text, the finish note and
            ' critical-red colouring stay available.
            Case "finishdates", "finishdatesplusstatus", "finishdatesrolledup", "milestones-finishdatesrolleduptosummarylevel"
                FormWizardCustomTemplatex.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplatex.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine3.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolNote.Enabled = False
            Case "finishdates+cost"
            Case "finishvariance"
            ' Only the exact name finishvariance2 loses the summary-bar buttons and critical-red
            ' colouring; finishvariance above keeps everything.
            Case "finishvariance2"
                FormWizardCustomTemplatex.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplatex.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplatex.CHKColorCriticalTasksRed.Enabled = False
            ' Both custom-symbology names disable all eleven options, the same outcome as
            ' codedsymbolsandbars.
            Case "ganttbars-customsymbology", "ganttbars-customsymbology2"
                FormWizardCustomTemplatex.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine3.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplatex.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplatex.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplatex.CHKColorCriticalTasksRed.Enabled = False
            Case "graphbelowschedule", "graphbelowschedule(timephased)"
            Case "graphonschedule", "graphonschedule(timephased)"
            Case "multipleprojectstodolist"
            Case "nocolumns"
            ' Both notes, the summary-bar buttons and critical-red colouring are disabled; all six
            ' text lines stay available.
            Case "percentcompletebargraph"
                FormWizardCustomTemplatex.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplatex.CBfinishsymbolnote.Enabled = False
                FormWizardCustomTemplatex.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplatex.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplatex.CHKColorCriticalTasksRed.Enabled = False
            ' Disables the summary-bar buttons, critical-red colouring and the start text lines.
            ' Finish text and both notes stay available.
            Case "projectreport"
                FormWizardCustomTemplatex.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplatex.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplatex.CHKColorCriticalTasksRed.Enabled = False

                FormWizardCustomTemplatex.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine3.Enabled = False
            Case "performancereview", "performancereview(timephased)"
            Case "performanceindicators", "performanceindicators(timephased)"
            Case "performancereview2(timephased)"
            'no change
            Case "presentationtimeline", "presentationtimeline-angledtext"
                FormWizardCustomTemplatex.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine3.Enabled = False
                FormWizardCustomTemplatex.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplatex.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplatex.CHKColorCriticalTasksRed.Enabled = False
            Case "projectdashboard", "projectfundingdashboard"
            Case "projectstatusreport1", "projectstatusreport2", "projectstatusreport6"
            Case "projectstatusreport8", "projectstatusreport9", "projectstatusreport10"
            Case "remainingduration"
            Case "roadmap", "roadmapwithindicators"
            Case "resourcesummary"
            Case "overallocated"
            Case "scatterchart"
            ' Disables everything except the three start text lines, the same outcome as
            ' compactsequentialtasks.
            Case "spacesaver" 'improved and reorganized 11.6.11
                FormWizardCustomTemplatex.CBFinishSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBFinishSymbolTextLine3.Enabled = False
                FormWizardCustomTemplatex.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplatex.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplatex.CHKColorCriticalTasksRed.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplatex.CBfinishsymbolnote.Enabled = False
            ' This Case, the tasksbyresource Cases, unstartedtasksbyresource and workvariance
            ' disable only the two notes and keep every text line. resourcesummary above keeps
            ' everything.
            Case "singleresource"
                FormWizardCustomTemplatex.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplatex.CBfinishsymbolnote.Enabled = False
            Case "slippingtasks"
            Case "statusline"
            Case "stoplightvariety", "stoplightusinganumberfield"
            Case "stoplightindicators"
            Case "toplevelwithcostpluswork"
            Case "tasksbyresourcedetailed"
                FormWizardCustomTemplatex.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplatex.CBfinishsymbolnote.Enabled = False
            Case "tasksbyresource"
                FormWizardCustomTemplatex.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplatex.CBfinishsymbolnote.Enabled = False
            Case "tasksbyresource2"
                FormWizardCustomTemplatex.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplatex.CBfinishsymbolnote.Enabled = False
            Case "topleveltasks"
            Case "unstartedtasksbyresource"
                FormWizardCustomTemplatex.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplatex.CBfinishsymbolnote.Enabled = False

            Case "unstartedtasks"
            Case "variancestoplights"
            Case "variancestoplights2"
            Case "wallsizedgantt"
            Case "weeklystatusreport"
            Case "workvariance"
                FormWizardCustomTemplatex.CBStartSymbolNote.Enabled = False
                FormWizardCustomTemplatex.CBfinishsymbolnote.Enabled = False
            ' Same outcome as projectreport: the summary-bar buttons, critical-red colouring and
            ' the start text lines are disabled.
            Case "zerodurationtasks"
                FormWizardCustomTemplatex.RBProjectSummaryBars.Enabled = False
                FormWizardCustomTemplatex.RBMilestonesSummaryBars.Enabled = False
                FormWizardCustomTemplatex.CHKColorCriticalTasksRed.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine1.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine2.Enabled = False
                FormWizardCustomTemplatex.CBStartSymbolTextLine3.Enabled = False
        End Select
    End Sub
    ''' <summary>
    ''' Maps a major chart-type key to the name shown in the wizard.
    ''' </summary>
    Public Function Getmajoruppertext(ByRef instring As String) As String
        ' fnname is set on every call, so after this function returns it names this function
        ' rather than the caller.
        fnname = "getmajoruppertext"
        Dim uppertext As String
        ' "Gantt" is the default, so any unrecognised major type is displayed as Gantt.
        uppertext = "Gantt"
        ' Matching uses the FixedUpText form of instring; instring itself is only read.
        Select Case FixedUpText(instring)
            ' Each recognised key maps to a fixed display name. For example, a major type that
            ' FixedUpText turns into "codedsummary" comes back as "Coded Summary".
            Case "toptemplates"
                uppertext = "Top Templates"
            Case "milestone"
                uppertext = "Milestone"
            ' Listed even though it matches the default, so "gantt" and an unrecognised key give
            ' the same result.
            Case "gantt"
                uppertext = "Gantt"
            Case "dashboardchart"
                uppertext = "Dashboard Chart"
            Case "summary"
                uppertext = "Summary"
            Case "codedsummary"
                uppertext = "Coded Summary"
            Case "earnedvalue"
                uppertext = "Earned Value"
            Case "stoplight"
                uppertext = "Stoplight"
            Case "performance"
                uppertext = "Performance"
            Case "resource"
                uppertext = "Resource"

        End Select
        ' The result is always one of the ten display names above and never echoes instring.
        Return uppertext
    End Function
    ''' <summary>
    ''' Hides the scatter-chart symbol-count box; it is called at the start of both SetControlsFor
    ''' methods.
    ''' </summary>
    Public Sub Hidecertaincontrols()
        ' Because fnname is shared, this replaces the name that SetControlsForBuiltIn or
        ' SetControlsForCoded set just before calling here.
        fnname = "hidecertaincontrols"
        ' Only Visible is cleared, and nothing in this module makes the box visible again. In
        ' SetControlsForBuiltIn, Setscatterchartfields runs after this call.
        FormWizardChartTypessummaryoptionsx.CBScatterChartNumSyms.Visible = False
    End Sub
    ''' <summary>
    ''' Maps a column tag to the matching entry of FieldArrayList, or to "none" when there is no
    ''' match.
    ''' </summary>
    Public Function Getprojectfield(ByRef columntag As String) As String
        ' As in the other methods here, the name is recorded in the shared fnname on every call.
        fnname = "getprojectfield"
        Dim i As Integer
        ' An empty tag returns "none" without scanning the list.
        If columntag = "" Then
            ' Nothing compares equal to "" in Visual Basic, so a tag of Nothing also returns
            ' "none" here.
            Getprojectfield = "none"
            Exit Function
        End If
        ' Scans slots 1 to 652 of FieldArrayList only. A hit requires the stored entry to equal
        ' the normalised tag, and the stored entry is returned rather than the caller's spelling.
        ' No hit gives "none".
        For i = 1 To 652
            ' FixedUpText is called again on each pass, up to 652 times for a tag that matches
            ' nothing. The first matching slot wins. FieldArrayList must reach index 652, or the
            ' scan throws when no earlier slot matches.
            If FieldArrayList(i) = FixedUpText(columntag) Then
                Getprojectfield = FieldArrayList(i)
                Exit Function
            End If
        Next i
        ' Reached only after every slot from 1 to 652 misses, so an unknown tag and an empty one
        ' both give "none".
        Getprojectfield = "none"
    End Function
End Module
