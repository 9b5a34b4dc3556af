' Runs the wizard page where a chart category and then a built-in template are chosen, and keeps
' the choice in shared variables (majortypestring, ptemplatename) and in saved settings. Load
' fills the category list. FirstClicktoChartTypes then restores the saved choice, and
' AddStringsToSubTypesList builds the template list for that category. bChartTypesInitialized must
' be True first, because template list filling and template loading do nothing while it is False.
' Picking a template loads it, reads its page size and lines per page, shows its description and
' refreshes the preview. Next, Finish, Back and Cancel either save or skip the choice and hand
' control to other wizard forms.
Imports System.Runtime.InteropServices

''' <summary>
''' Each b...Initialized flag tested in this class guards access to another wizard form's controls,
''' so this page only writes into pages that report themselves initialized.
''' </summary>
Public Class FormWizardChartTypes


#Region "Initialization"
    ''' <summary>
    ''' Win32 Sleep from kernel32 blocks the calling thread for the given number of milliseconds; a
    ''' call made on the UI thread freezes this form for that long.
    ''' </summary>
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As UInteger)
#End Region

    ''' <summary>
    ''' Command codes for the uCommand argument of HtmlHelp; their names follow the HTML Help API
    ''' commands for showing a topic and for showing a help context.
    ''' </summary>
    Private Const HH_DISPLAY_TOPIC As Integer = &H0
    Private Const HH_HELP_CONTEXT As Integer = &HF

    ''' <summary>
    ''' Binds the ANSI HtmlHelp entry of HHCtrl.ocx. VBByRefStr marshals pszFile as an ANSI buffer
    ''' passed by reference, so changes made by the callee come back into the VB string. dwData is
    ''' ByRef, so the call receives its address rather than its value.
    ''' </summary>
    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" ( _
    ByVal hWndCaller As Integer, _
    <MarshalAs(UnmanagedType.VBByRefStr)> ByRef pszFile As String, _
    ByVal uCommand As Integer, _
    ByRef dwData As Double) As Integer

    ''' <summary>
    ''' Hides the page first. getcharttypeitems then writes the chosen category, template and any
    ''' template-specific settings, and updateposition records where this form sits. HandleFinish
    ''' runs last, so anything it reads from saved settings already reflects this page.
    ''' </summary>
    Private Sub WIZFINISHBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZFINISHBUTTON.Click
        Me.Hide()
        getcharttypeitems()
        updateposition(Me)
        HandleFinish()
    End Sub
    ''' <summary>
    ''' Saves the current choices with getcharttypeitems, then refreshes the picture for
    ''' FormMainWindowx and shows it before hiding this page, so the main window is up before this
    ''' one goes away.
    ''' </summary>
    Private Sub WIZBACKBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        getcharttypeitems()

        updatepic(FormMainWindowx)
        FormMainWindowx.Show()
        Me.Hide()
    End Sub
  
    ''' <summary>
    ''' Turns the two combo box texts into stored settings. The category is saved under
    ''' majortypestring and the template under ptemplatename, and both are passed through
    ''' FixedUpText. The template is therefore compared in its FixedUpText form against keys such as
    ''' scatterchart below.
    ''' </summary>
    Private Sub getcharttypeitems()
        showmessage("getcharttypeitems 1")
        Saveregistrysetting("majortypestring", FixedUpText(CBMajorType.Text))

        ' ptemplatename is the shared template key that the checks below and the rest of this form
        ' test, so it is set before those checks.
        ptemplatename = FixedUpText(CBMinorType.Text)

        Saveregistrysetting("ptemplatename", ptemplatename)
        ' For the scatter chart, the first start symbol text line is set to name and the first
        ' finish symbol line to none, both in the shared variables and in saved settings.
        If ptemplatename = "scatterchart" Then
            StartSymbolTextLine1 = "name"
            FinishSymbolTextLine1 = "none"
            Saveregistrysetting("StartSymbolTextLine1", StartSymbolTextLine1)
            Saveregistrysetting("FinishSymbolTextLine1", FinishSymbolTextLine1)

            
        End If
        ' Only the single resource template uses CBExtraList. Its text is the chosen resource name
        ' and is saved under its own key; for other templates the list is hidden and its text is
        ' not stored.
        If ptemplatename = "singleresource" Then
            Saveregistrysetting("singleresource", FixedUpText(CBExtraList.Text))
        End If
        showmessage("getcharttypeitems 1")

        ' Every pass through this routine turns the legend flag on, whatever template was chosen.
        iShowLegend = 1

    End Sub
    ''' <summary>
    ''' Builds the page for this form instance. The category names added below are display texts,
    ''' and AddStringsToSubTypesList later matches their FixedUpText forms against its Case labels.
    ''' A new category therefore needs both an item here and a Case there.
    ''' </summary>
    Private Sub FormWizardChartTypes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' Keeps AddStringsToSubTypesList and CBMinorType_SelectedIndexChanged inert while the
        ' controls are being filled, so no template is loaded for half-built lists.
        bChartTypesInitialized = False
        ' Marks the built-in path as the active one in the shared WhichMain value.
        WhichMain = "builtin"
        bChartTypesInitialized = False
        MoveTheForm(Me)
        
        CBMajorType.Items.Add("Top Templates")
        CBMajorType.Items.Add("Gantt")
        CBMajorType.Items.Add("Stoplight")
        CBMajorType.Items.Add("Milestone")
        CBMajorType.Items.Add("Summary")
        CBMajorType.Items.Add("Earned Value")
        CBMajorType.Items.Add("Resource")
        CBMajorType.Items.Add("Status")
        CBMajorType.Items.Add("Dashboard")
        CBMajorType.Items.Add("Special")
        ' Hides the resource label and list until a template that needs them is picked, and shows
        ' the basicgantt2 description. Setcomboboxcaptiontextandhelptopics also writes
        ' CBMinorType.Text, which is harmless here because the list is still empty and the flag is
        ' False. An error is only logged, and loading goes on.
        Try
           
            LabelText.Visible = False
            bShowPercentControls = True

            CBExtraList.Visible = False
            Call Setcomboboxcaptiontextandhelptopics("basicgantt2")
        Catch ex As Exception
            Logerrormessage("E1", "frmChartTypes_Load")
        End Try
        Call SetControlsForBuiltIn()
        ' The flag turns True only now, after the built-in controls are set and before
        ' FirstClicktoChartTypes. While the flag is False, AddStringsToSubTypesList only clears
        ' CBMinorType and fills nothing.
        bChartTypesInitialized = True
        Call FirstClicktoChartTypes()
        ' The preview and template flags are raised before updatepic runs for this page's picture,
        ' so that refresh starts with both set.
        bNeedToUpdatePreview = True
        bNeedToGetTemplate = True
        updatepic(FormWizardChartTypesx)

    End Sub

    ''' <summary>
    ''' Restores the last chart choice when the page opens. Starting from saved settings, it checks
    ''' the saved template against the list built for the saved category. It falls back to gantt and
    ''' basicgantt when the template is too short or not found, and turns any custom or coded choice
    ''' into Basic Gantt. AddStringsToSubTypesList then runs once more so the list and both combo
    ''' boxes match the final category and template.
    ''' </summary>
    Sub FirstClicktoChartTypes()

        Logthis("1", "FirstClicktoChartTypes")

        Try
            ' This first value is overwritten by the saved lastmajortypestring two lines below;
            ' only the default of that read, gantt, matters.
            majortypestring = "gantt"

            ptemplatename = Getregistrysetting("ptemplatename", "basicgantt2")
            majortypestring = Getregistrysetting("lastmajortypestring", "gantt")
            ' Any saved template key shorter than five characters is treated as unusable. Example:
            ' a saved value of abc gives majortypestring gantt and ptemplatename basicgantt.
            If Len(ptemplatename) < 5 Then
                majortypestring = "gantt"
                ptemplatename = "basicgantt"
            End If
            ' CBMinorType is only filled by AddStringsToSubTypesList, so the list for the saved
            ' category is built before this check. When the saved template is not in that list,
            ' the saved template and category are replaced by gantt and basicgantt, and the Else
            ' branch that would persist them is skipped.
            AddStringsToSubTypesList()
            ' ptemplatename is passed without parentheses to a ByRef parameter, so it comes back
            ' in its FixedUpText form when the list is not empty. On a miss only the shared
            ' variables change; the combo texts are set later by the second
            ' AddStringsToSubTypesList call. Example: basicgantt with category gantt shows Gantt
            ' and Basic Gantt there.
            If Iscurrenttemplateinthiscategory(ptemplatename) = False Then
                majortypestring = "gantt"
                ptemplatename = "basicgantt"
            Else

                ' Only a template found in its category is written back, under both
                ' majortypestring and lastmajortypestring. It is shown through
                ' GetFullUpperCaseText, with Gantt and Basic Gantt as the fallbacks.
                Saveregistrysetting("ptemplatename", ptemplatename)
                Saveregistrysetting("majortypestring", majortypestring)
                Saveregistrysetting("lastmajortypestring", majortypestring)
                CBMajorType.Text = GetFullUpperCaseText(majortypestring, "Gantt")
                CBMinorType.Text = GetFullUpperCaseText(ptemplatename, "Basic Gantt")
                ' A saved custom category is not shown on this page. The combos switch to Gantt
                ' and Basic Gantt and ptemplatename to basicgantt, while majortypestring and the
                ' settings written just above keep custom.
                If majortypestring = "custom" Then
                    CBMajorType.Text = "Gantt"
                    CBMinorType.Text = "Basic Gantt"
                    ptemplatename = "basicgantt"

                End If
                ' A template whose key contains coded, matched case-sensitively, is replaced by
                ' basicgantt in the gantt category, and that replacement is saved. Example:
                ' codedganttbars becomes basicgantt.
                If (InStr((ptemplatename), "coded", CompareMethod.Binary) <> 0) Then
                    CBMajorType.Text = "Gantt"
                    CBMinorType.Text = "Basic Gantt"
                    majortypestring = "gantt"
                    ptemplatename = "basicgantt"
                    Saveregistrysetting("ptemplatename", ptemplatename)
                    Saveregistrysetting("majortypestring", majortypestring)
                End If
            End If

            ' Rebuilds the list for the category that is now final. After a fallback or
            ' replacement, the visible list, CBMajorType.Text and the selected template all follow
            ' gantt rather than the saved category.
            AddStringsToSubTypesList()
        Catch ex As Exception
            Logerrormessage("E1", "FirstClicktoChartTypes")
        End Try

    End Sub
    ''' <summary>
    ''' Fills CBMinorType with the templates of the category in majortypestring and selects one. The
    ''' Case labels are matched against FixedUpText(majortypestring), so a display text from Load
    ''' reaches its branch only through that form. Each branch sets the category text and adds its
    ''' templates. It then selects ptemplatename when Iscurrenttemplateinthiscategory finds it in
    ''' the new list, and otherwise the branch's default.
    ''' </summary>
    Sub AddStringsToSubTypesList()
        Dim tempstring1 As String
        tempstring1 = FixedUpText(majortypestring)
        Logthis("1", "AddStringsToSubTypesList")
        ' The list is cleared even while the flag is False, so before initialization the template
        ' list is always empty.
        CBMinorType.Items.Clear()
        If bChartTypesInitialized = True Then
            CBMinorType.Items.Clear()
            Try
                ' Writing CBMajorType.Text in a branch can select a different item and so raise
                ' CBMajorType_SelectedIndexChanged. That handler re-enters this routine with the
                ' display text, so the list may already have been rebuilt once the write returns.
                Select Case tempstring1

                    ' Top Templates gathers templates that also appear in other categories, so a
                    ' key such as basicgantt is found here as well as under gantt.
                    Case "toptemplates"
                        CBMajorType.Text = "Top Templates"

                        Dim tempcount As Integer
                        tempcount = 5

                        CBMinorType.Items.Add("Finish Dates")
                        CBMinorType.Items.Add("Finish Dates Rolled Up")
                        CBMinorType.Items.Add("Basic Gantt")
                        CBMinorType.Items.Add("Basic Gantt2")
                        CBMinorType.Items.Add("Basic Gantt3")
                        CBMinorType.Items.Add("Basic Gantt4")
                        
                        CBMinorType.Items.Add("Presentation Timeline")
                        ' Selects the saved template when it is in this list. GetFullUpperCaseText
                        ' is given the key itself as its fallback, so a key it cannot map is shown
                        ' as the raw key.
                        If Iscurrenttemplateinthiscategory((ptemplatename)) = True Then
                            CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                        Else
                            CBMinorType.Text = "Finish Dates"
                        End If

                    Case "milestone"
                        CBMajorType.Text = "Milestone"
                        ' Next is enabled in each named branch; the Case Else fallback leaves the
                        ' button's state as it was.
                        WIZNEXTBUTTON.Enabled = True

                        Dim tempcount As Integer
                        tempcount = 9

                        CBMinorType.Items.Add("Finish Dates")
                        CBMinorType.Items.Add("Date Comparison")
                        CBMinorType.Items.Add("Zero Duration Tasks")
                        CBMinorType.Items.Add("Project Report")
                        CBMinorType.Items.Add("Finish Dates Rolled Up")
                        CBMinorType.Items.Add("Finish Dates Plus Status")
                        CBMinorType.Items.Add("Finish Variance")
                        CBMinorType.Items.Add("Finish Variance 2")
                        ' Scatter Chart is listed under milestone and also under summary, so the
                        ' same key is accepted in either category.
                        CBMinorType.Items.Add("Scatter Chart")
                        If Iscurrenttemplateinthiscategory((ptemplatename)) = True Then
                            CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                        Else
                            CBMinorType.Text = "Finish Dates"
                        End If

                    Case "gantt"
                        CBMajorType.Text = "Gantt"
                        WIZNEXTBUTTON.Enabled = True
                        
                        ' The count guard matters because the CBMajorType.Text write above can
                        ' re-enter this routine through CBMajorType_SelectedIndexChanged and add
                        ' the Gantt items already. The count is then 14, which is not below 9, so
                        ' the items are not added twice. On the plain path the list was cleared at
                        ' the top, the count is 0, and the items are added.
                        Dim tempcount1 As Integer
                        tempcount1 = CBMinorType.Items.Count
                        If tempcount1 < 9 Then
                            Dim tempcount As Integer
                            tempcount = 9

                            CBMinorType.Items.Add("Basic Gantt")
                            CBMinorType.Items.Add("Basic Gantt2")

                            CBMinorType.Items.Add("Basic Gantt3")
                            CBMinorType.Items.Add("Basic Gantt4")

                            CBMinorType.Items.Add("Basic Gantt5")
                            CBMinorType.Items.Add("Basic Gantt6")
                            CBMinorType.Items.Add("Basic Gantt7")
                            CBMinorType.Items.Add("Detailed Gantt")
                           
                            CBMinorType.Items.Add("Critical Tasks")
                            CBMinorType.Items.Add("No Columns")
                            CBMinorType.Items.Add("Roadmap")

                            CBMinorType.Items.Add("Baseline Plus Actuals With Status")
                            CBMinorType.Items.Add("Wall Sized Gantt")

                            CBMinorType.Items.Add("Multiple Baselines")
                        End If
                        ' Basic Gantt is the fallback here, and it is also the entry
                        ' FirstClicktoChartTypes forces for custom and coded choices.
                        If Iscurrenttemplateinthiscategory((ptemplatename)) = True Then
                            CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                        Else
                            CBMinorType.Text = "Basic Gantt"
                        End If


                    Case "summary"
                        CBMajorType.Text = "Summary"
                        WIZNEXTBUTTON.Enabled = True


                        Dim tempcount As Integer
                        tempcount = 8

                        CBMinorType.Items.Add("Presentation Timeline")
                        CBMinorType.Items.Add("Presentation Timeline-Angled Text")
                        CBMinorType.Items.Add("Compact Gantt")
                        CBMinorType.Items.Add("Top Level With Cost Plus Work")
                        CBMinorType.Items.Add("Cost Summary With Graph")
                        CBMinorType.Items.Add("Compact Sequential Tasks")

                        CBMinorType.Items.Add("Space Saver")

                        CBMinorType.Items.Add("Condensed Finish Dates")
                        CBMinorType.Items.Add("Scatter Chart")
                        If Iscurrenttemplateinthiscategory((ptemplatename)) = True Then
                            CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                        Else
                            CBMinorType.Text = "Presentation Timeline"
                        End If
                    ' Except for EV SPI Percentage Bar, which gets the Options button, these
                    ' entries correspond to the keys for which CBMinorType_SelectedIndexChanged
                    ' shows CBEV and its label.
                    Case "earnedvalue"
                        CBMajorType.Text = "Earned Value"
                        WIZNEXTBUTTON.Enabled = True
                        Dim tempcount As Integer
                        tempcount = 12


                        CBMinorType.Items.Add("Graph On Schedule (timephased)")
                        CBMinorType.Items.Add("Graph Below Schedule (timephased)")
                        CBMinorType.Items.Add("Performance Indicators (timephased)")
                        CBMinorType.Items.Add("Current Vs Expected Costs (timephased)")
                        CBMinorType.Items.Add("EV Plus Remaining Funds (timephased)")
                        CBMinorType.Items.Add("Earned Value Dashboard")
                        CBMinorType.Items.Add("Condensed Earned Value")
                        CBMinorType.Items.Add("EV SPI Percentage Bar")
                        If Iscurrenttemplateinthiscategory((ptemplatename)) = True Then
                            CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                        Else
                            CBMinorType.Text = "Graph On Schedule (timephased)"
                        End If

                    ' Picking Single Resource in this category makes
                    ' CBMinorType_SelectedIndexChanged show CBExtraList for a resource name.
                    ' getcharttypeitems and the Next handler then save that name.
                    Case "resource"
                        CBMajorType.Text = "Resource"
                        WIZNEXTBUTTON.Enabled = True

                        Dim tempcount As Integer
                        tempcount = 8


                        CBMinorType.Items.Add("Resource Summary")
                        CBMinorType.Items.Add("Tasks By Resource")
                        CBMinorType.Items.Add("Unstarted Tasks By Resource")
                        CBMinorType.Items.Add("Tasks By Resource 2")


                        CBMinorType.Items.Add("Single Resource")
                        CBMinorType.Items.Add("Work Variance")
                        CBMinorType.Items.Add("Tasks By Resource Detailed")
                        CBMinorType.Items.Add("Overallocated")
                        If Iscurrenttemplateinthiscategory((ptemplatename)) = True Then
                            CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                        Else
                            CBMinorType.Text = "Resource Summary"
                        End If
                    Case "status"
                        CBMajorType.Text = "Status"
                        WIZNEXTBUTTON.Enabled = True

                        Dim tempcount As Integer
                        tempcount = 6

                        CBMinorType.Items.Add("Status Stoplight")
                        CBMinorType.Items.Add("Status Line")
                        CBMinorType.Items.Add("Slipping Tasks")
                        CBMinorType.Items.Add("Top Level Tasks")
                        CBMinorType.Items.Add("Unstarted Tasks")
                        CBMinorType.Items.Add("Weekly Status Report ")

                        CBMinorType.Items.Add("Multiple Projects To Do List")
                        CBMinorType.Items.Add("Cost Account Plan")
                        CBMinorType.Items.Add("Project Status Report ")

                        ' From this branch on, ptemplatename is passed without parentheses, so the
                        ' ByRef call also rewrites ptemplatename into its FixedUpText form. The
                        ' earlier branches wrap it in parentheses and so pass only a copy.
                        If Iscurrenttemplateinthiscategory(ptemplatename) = True Then
                            CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                        Else
                            CBMinorType.Text = "Status Stoplight"
                        End If

                    Case "dashboard"
                        CBMajorType.Text = "Dashboard"
                        WIZNEXTBUTTON.Enabled = True

                        Dim tempcount As Integer
                        tempcount = 5

                        CBMinorType.Items.Add("Project Dashboard")
                        CBMinorType.Items.Add("Earned Value Dashboard")
                        CBMinorType.Items.Add("Project Funding Dashboard")
                        CBMinorType.Items.Add("Dashboard Summary Chart")
                        CBMinorType.Items.Add("Dashboard Chart 4")
                        CBMinorType.Items.Add("Dashboard Chart 5")

                        If Iscurrenttemplateinthiscategory(ptemplatename) = True Then
                            CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                        Else
                            CBMinorType.Text = "Project Dashboard"
                        End If

                    Case "special"
                        CBMajorType.Text = "Special"
                        WIZNEXTBUTTON.Enabled = True

                        Dim tempcount As Integer
                        tempcount = 3
                        CBMinorType.Items.Add("Work Remaining Vs Money Remaining")
                        CBMinorType.Items.Add("Percent Complete Bar Graph")
                        CBMinorType.Items.Add("Finish Variance")
                        If Iscurrenttemplateinthiscategory(ptemplatename) = True Then
                            CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                        Else
                            CBMinorType.Text = "Work Remaining Vs Money Remaining"
                        End If

                    ' Both stoplight and stoplightchart open this category, so either stored key
                    ' lands here.
                    Case "stoplight", "stoplightchart"

                        CBMajorType.Text = "Stoplight"
                        WIZNEXTBUTTON.Enabled = True

                        Dim tempcount As Integer
                        tempcount = 12
                        CBMinorType.Items.Add("Stoplight Indicators")
                        CBMinorType.Items.Add("Cost and Schedule Stoplight")
                        CBMinorType.Items.Add("Finish Dates Plus Status")
                        CBMinorType.Items.Add("Status Stoplight")

                        CBMinorType.Items.Add("Stoplight Variety")
                        CBMinorType.Items.Add("Stoplight Using a Number Field")
                        CBMinorType.Items.Add("Roadmap with Indicators")
                        CBMinorType.Items.Add("Remaining Duration")
                        CBMinorType.Items.Add("Cost Variance 1")
                        CBMinorType.Items.Add("Cost Variance 2")
                        CBMinorType.Items.Add("Finish Variance")
                        CBMinorType.Items.Add("Finish Variance 2")
                        CBMinorType.Items.Add("Variance Stoplights")
                        CBMinorType.Items.Add("Variance Stoplights 2")
                        If Iscurrenttemplateinthiscategory(ptemplatename) = True Then
                            CBMinorType.Text = GetFullUpperCaseText(ptemplatename, ptemplatename)
                        Else
                            CBMinorType.Text = "Stoplight Indicators"
                        End If
                    ' Any key without a branch, custom included, falls back to a milestone list.
                    ' This branch leaves the Next button as it was and always selects Finish Dates
                    ' without checking ptemplatename.
                    Case Else
                        CBMajorType.Text = "Milestone"
                        Dim tempcount As Integer
                        tempcount = 8
                        CBMinorType.Items.Add("Finish Dates ")
                        CBMinorType.Items.Add("Date Comparison ")
                        CBMinorType.Items.Add("Zero Duration Tasks")
                        CBMinorType.Items.Add("Project Report")
                        CBMinorType.Items.Add("Finish Dates Rolled Up")
                        CBMinorType.Items.Add("Finish Dates Plus Status")
                        CBMinorType.Items.Add("Finish Variance 2")
                        CBMinorType.Items.Add("Scatter Chart")

                        CBMinorType.Text = "Finish Dates"
                       

                End Select
            Catch ex As Exception
                Logerrormessage("E1", "AddStringsToSubTypesList")
            End Try
        End If
        Exit Sub
    End Sub
   
    ''' <summary>
    ''' Runs whenever the category selection changes. It stores the raw display text in
    ''' majortypestring and saved settings, and leaves normalising to AddStringsToSubTypesList,
    ''' which rebuilds the template list and picks a template. The colour theme on
    ''' FormWizardColorThemex is reset to none once that form is initialized. The preview is only
    ''' flagged and redrawn once this page is initialized.
    ''' </summary>
    Private Sub CBMajorType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBMajorType.SelectedIndexChanged

        Logthis("1", "frmChartTypes_MajorType_SelectedIndexChanged")
        If bFinalOptions2Initialized = True Then
            FormWizardColorThemex.CBcolortheme.Text = "none"
        End If

        Try
            CBMinorType.Items.Clear()
            majortypestring = CBMajorType.Text
            Saveregistrysetting("majortypestring", majortypestring)

            CBMinorType.Items.Clear()
            AddStringsToSubTypesList()
            Dim test As String
            test = Trim(LCase(CBMajorType.Text))
            test = FixedUpText(test)

            If bChartTypesInitialized = True Then
                bNeedToUpdatePreview = True
                bNeedToGetTemplate = True
                updatepic(Me)

            End If
        Catch ex As Exception
            Logerrormessage("E1", "frmChartTypes_MajorType_SelectedIndexChanged")
        End Try


    End Sub

    ''' <summary>
    ''' Pushes the chosen category and template into settings, updates the other wizard pages that
    ''' depend on them, then opens either the symbology options page or the chart title page. The
    ''' page-size and legend updates sit in Try blocks, so a failure there is logged and the routine
    ''' still goes on to choose the next page.
    ''' </summary>
    Sub handlenext()
        Logthis("1", "frmChartTypes_MinorType_NextButton_Click")

        fnname = "frmChartTypes_NextButton_Click"


        SetsymbologychoicesEnabledOrDisabled()

        fnname = "frm_chartTypes_NextButton_Click"

        Dim tempstring1 As String
        ' The category is normalised with FixedUpText before saving, while
        ' CBMajorType_SelectedIndexChanged stores the display text. ptemplatename is saved as it
        ' stands from the last template selection.
        tempstring1 = FixedUpText(CBMajorType.Text)

        majortypestring = tempstring1

        Saveregistrysetting("majortypestring", majortypestring)
        Saveregistrysetting("ptemplatename", ptemplatename)

        If bFinalOptionsInitialized = True Then
            ' The symbology chooser's Next button is enabled only once the final options page is
            ' initialized.
            FormWizardChooseSymbologyx.WIZNEXTBUTTON.Enabled = True
        End If
        Getevspistuff()
        ' For a built-in template, the coded-summary page shows its matching-colours checkbox and
        ' hides its baseline checkbox.
        If bCodedSummaryInitialized = True Then
            FormWizardCodedMainx.CHKMatchingColors.Visible = True
            FormWizardCodedMainx.CHKbaseline.Visible = False
        End If
        If bSymbologyOptionsInitialized = True Then
            ' SetControlsOnorOff refreshes the symbology options page's controls for the new
            ' choice, but only once that page exists.
            FormWizardSymbologyOptionsx.SetControlsOnorOff()
        End If
        Logthis("1", "frmChartTypes_MinorType_NextButton_Click")

        fnname = "frmChartTypes_NextButton_Click"


        SetsymbologychoicesEnabledOrDisabled()

        fnname = "frm_chartTypes_NextButton_Click"

        If bFinalOptionsInitialized = True Then
            FormWizardChooseSymbologyx.WIZNEXTBUTTON.Enabled = True

        End If
        Getevspistuff()

        FormWizardCodedMainx.CHKMatchingColors.Visible = True
        FormWizardCodedMainx.CHKbaseline.Visible = False

        If bSymbologyOptionsInitialized = True Then
            FormWizardSymbologyOptionsx.SetControlsOnorOff()
        End If

        Try


            If bFinalOptionsInitialized = True Then
                ' The layout page receives the page width, height and lines per page that
                ' CBMinorType_SelectedIndexChanged read after loading the template, so it shows
                ' that template's values.
                FormWizardScheduleLayoutOptionsx.UpdownLinesPerPage.Text = CStr(LinesPerPage)
                FormWizardScheduleLayoutOptionsx.CBPaperSizes.Text = papersizestring
                FormWizardScheduleLayoutOptionsx.TBpagesizex.Text = pagesizex
                FormWizardScheduleLayoutOptionsx.TBpagesizey.Text = pagesizey
            End If

            ' Checkcharttextfields runs unconditionally inside the Try, so an error there is
            ' logged and the legend update after it is skipped.
            FormWizardAddTextx.Checkcharttextfields()
            If bFinalOptions2Initialized = True Then
                ' Visibility follows bShowFinalOptionsOptionalControls and the enabled state
                ' follows bformatshowlegend; both are copied only once the second final options
                ' page is initialized.
                FormWizardScheduleLayoutOptionsx.CHKLegend.Visible = bShowFinalOptionsOptionalControls
                FormWizardScheduleLayoutOptionsx.CHKLegend.Enabled = bformatshowlegend
            End If
        Catch ex As Exception
            Logerrormessage("E1", "frm_chartTypes_NextButton_Click")
        End Try

        ' Multiple Baselines has its own baseline Options dialog on this page. Clearing the flag
        ' sends the wizard to the chart title page instead of symbology options.
        If ptemplatename = "multiplebaselines" Then
            bShowSymbologyOptionsDialog = False
        End If

        Try


            If bFinalOptionsInitialized = True Then
                FormWizardScheduleLayoutOptionsx.UpdownLinesPerPage.Text = CStr(LinesPerPage)
                FormWizardScheduleLayoutOptionsx.CBPaperSizes.Text = papersizestring
                FormWizardScheduleLayoutOptionsx.TBpagesizex.Text = pagesizex
                FormWizardScheduleLayoutOptionsx.TBpagesizey.Text = pagesizey


            End If

            FormWizardAddTextx.Checkcharttextfields()
            If bFinalOptions2Initialized = True Then
                FormWizardScheduleLayoutOptionsx.CHKLegend.Visible = bShowFinalOptionsOptionalControls
                FormWizardScheduleLayoutOptionsx.CHKLegend.Enabled = bformatshowlegend
            End If
        Catch ex As Exception
            Logerrormessage("E1", "frm_chartTypes_NextButton_Click")
        End Try


        ' The flag chooses the next page: symbology options when set, chart title otherwise. Each
        ' page's picture is refreshed with updatepic before that page is shown.
        If bShowSymbologyOptionsDialog = True Then
            updatepic(FormWizardSymbologyOptionsx)

            FormWizardSymbologyOptionsx.Show()
        Else
            updatepic(FormWizardChartTitlex)
            FormWizardChartTitlex.Show()

        End If

    End Sub
    ''' <summary>
    ''' Saves the shared category and template first. getcharttypeitems then overwrites
    ''' majortypestring and ptemplatename with the FixedUpText forms of the combo texts, so only
    ''' lastmajortypestring keeps the shared variable's value. After a category change that value
    ''' can be display text such as Earned Value, which AddStringsToSubTypesList normalises when
    ''' FirstClicktoChartTypes reads it back. This handler always moves to the symbology options
    ''' page, whatever bShowSymbologyOptionsDialog holds.
    ''' </summary>
    Private Sub WIZNEXTBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZNEXTBUTTON.Click
        If ptemplatename = "singleresource" Then
            Saveregistrysetting("singleresource", FixedUpText(CBExtraList.Text))
        End If

        Saveregistrysetting("ptemplatename", ptemplatename)
        Saveregistrysetting("majortypestring", majortypestring)
        Saveregistrysetting("lastmajortypestring", majortypestring)
        getcharttypeitems()


        If bFinalOptions2Initialized = True Then
            FormWizardColorThemex.CBcolortheme.Text = "none"
        End If
        ' The position is recorded and the built-in and symbology options controls are refreshed
        ' before Shownewform. This page is hidden only after the next page has been handed over.
        updateposition(Me)
        Call SetControlsForBuiltIn()
        If bSymbologyOptionsInitialized = True Then
            FormWizardSymbologyOptionsx.SetControlsOnorOff()
        End If
        Shownewform(FormWizardSymbologyOptionsx, Me)
        Me.Hide()

    End Sub
    ''' <summary>
    ''' Prepares the wizard for a built-in template without opening another page. It applies the
    ''' built-in control settings, saves the normalised category and the current template, and
    ''' updates the dependent pages the way handlenext does. After each layout update it calls
    ''' Setfields with 12 and then with 11.
    ''' </summary>
    Sub setupbuiltin()


        Logthis("1", "frmChartTypes_MinorType_NextButton_Click")

        fnname = "frmChartTypes_NextButton_Click"


        SetsymbologychoicesEnabledOrDisabled()

        fnname = "frm_chartTypes_NextButton_Click"


        Call SetControlsForBuiltIn()

        Dim tempstring1 As String
        tempstring1 = FixedUpText(CBMajorType.Text)
        majortypestring = tempstring1
        ' As in handlenext, the category is saved in its FixedUpText form, and ptemplatename is
        ' saved unchanged from the last template selection.
        Saveregistrysetting("majortypestring", majortypestring)

        Saveregistrysetting("ptemplatename", ptemplatename)
        If bFinalOptionsInitialized = True Then
            FormWizardChooseSymbologyx.WIZNEXTBUTTON.Enabled = True
        End If
        Getevspistuff()

        FormWizardCodedMainx.CHKMatchingColors.Visible = True
        FormWizardCodedMainx.CHKbaseline.Visible = False
        If bSymbologyOptionsInitialized = True Then
            FormWizardSymbologyOptionsx.SetControlsOnorOff()
        End If


        Logthis("1", "frmChartTypes_MinorType_NextButton_Click")

        fnname = "frmChartTypes_NextButton_Click"


        SetsymbologychoicesEnabledOrDisabled()

        fnname = "frm_chartTypes_NextButton_Click"

        Call SetControlsForBuiltIn()
        If bFinalOptionsInitialized = True Then
            FormWizardChooseSymbologyx.WIZNEXTBUTTON.Enabled = True

        End If
        Getevspistuff()


        FormWizardCodedMainx.CHKMatchingColors.Visible = True
        FormWizardCodedMainx.CHKbaseline.Visible = False
        If bSymbologyOptionsInitialized = True Then
            FormWizardSymbologyOptionsx.SetControlsOnorOff()
        End If
        Try


            If bFinalOptionsInitialized = True Then
                FormWizardScheduleLayoutOptionsx.UpdownLinesPerPage.Text = CStr(LinesPerPage)
                FormWizardScheduleLayoutOptionsx.CBPaperSizes.Text = papersizestring
                FormWizardScheduleLayoutOptionsx.TBpagesizex.Text = pagesizex
                FormWizardScheduleLayoutOptionsx.TBpagesizey.Text = pagesizey
            End If

            FormWizardAddTextx.Checkcharttextfields()
            If bFinalOptions2Initialized = True Then
                FormWizardScheduleLayoutOptionsx.CHKLegend.Visible = bShowFinalOptionsOptionalControls
                FormWizardScheduleLayoutOptionsx.CHKLegend.Enabled = bformatshowlegend
            End If
        Catch ex As Exception
            Logerrormessage("E1", "frm_chartTypes_NextButton_Click")
        End Try
        Setfields(12)
        Setfields(11)


        ' Clears the symbology options flag for Multiple Baselines, as handlenext does, so the
        ' flag reads False for that template from here on.
        If ptemplatename = "multiplebaselines" Then
            bShowSymbologyOptionsDialog = False
        End If

        Try


            If bFinalOptionsInitialized = True Then
                FormWizardScheduleLayoutOptionsx.UpdownLinesPerPage.Text = CStr(LinesPerPage)
                FormWizardScheduleLayoutOptionsx.CBPaperSizes.Text = papersizestring
                FormWizardScheduleLayoutOptionsx.TBpagesizex.Text = pagesizex
                FormWizardScheduleLayoutOptionsx.TBpagesizey.Text = pagesizey


            End If

            FormWizardAddTextx.Checkcharttextfields()
            If bFinalOptions2Initialized = True Then
                FormWizardScheduleLayoutOptionsx.CHKLegend.Visible = bShowFinalOptionsOptionalControls
                FormWizardScheduleLayoutOptionsx.CHKLegend.Enabled = bformatshowlegend
            End If
        Catch ex As Exception
            Logerrormessage("E1", "frm_chartTypes_NextButton_Click")
        End Try
        Setfields(12)
        Setfields(11)


        If bShowSymbologyOptionsDialog = True Then
        Else
        End If

    End Sub
   
    ''' <summary>
    ''' Records where the form sits and hides it before HandleUserCancel runs; this handler saves
    ''' none of the choices made on the page.
    ''' </summary>
    Private Sub WIZCANCELBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZCANCELBUTTON.Click
        updateposition(Me)
        Me.Hide()
        HandleUserCancel()
    End Sub

    ''' <summary>
    ''' Reports whether template names an entry of the current CBMinorType list, so it must run
    ''' after AddStringsToSubTypesList has filled the list for the category; an empty list gives
    ''' False. Each item and the template go through FixedUpText and then LCase before the test, so
    ''' case never matters, and the loop stops at the first match. Because template is ByRef and
    ''' reassigned in the loop, a variable passed without parentheses comes back in FixedUpText
    ''' form.
    ''' </summary>
    Function Iscurrenttemplateinthiscategory(ByRef template As String) As Boolean
        Logthis("1", "iscurrenttemplateinthiscategory")

        Iscurrenttemplateinthiscategory = False
        Dim k As Integer
        Dim tempcount As Integer
        tempcount = CBMinorType.Items.Count
        For k = 1 To tempcount
            ' tempstring has no local declaration, so the value goes into a variable that outlives
            ' the call. Items are zero-based, hence k - 1 for k running from 1 to the count.
            tempstring = CBMinorType.Items.Item(k - 1)
            tempstring = FixedUpText(tempstring)
            template = FixedUpText(template)
            If LCase(tempstring) = LCase(template) Then
                Iscurrenttemplateinthiscategory = True
                Exit For
            End If
        Next

    End Function


    ''' <summary>
    ''' Applies a template choice. It records the choice, shows the extra controls the template
    ''' needs, loads it with LoadTemplate2, copies its page size and lines per page into shared
    ''' values and settings, and flags the preview for redraw. The colour theme reset and the
    ''' custom-construct flag happen even before initialization. Everything else waits for
    ''' bChartTypesInitialized, so the list filling during Load loads no template.
    ''' </summary>
    Private Sub CBMinorType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBMinorType.SelectedIndexChanged
        If bFinalOptions2Initialized = True Then
            FormWizardColorThemex.CBcolortheme.Text = "none"
        End If
        fnname = "frm_chartTypes_MinorType_SelectedIndexChanged"


        BUsingCustomConstructTemplate = False
        Logthis("1", "frmChartTypes_MinorType_SelectedIndexChanged")
        fnname = "frmChartTypes_MinorType_SelectedIndexChanged"


        If bChartTypesInitialized = False Then Exit Sub
        Try
            ' Every optional control is hidden first, and the Select below shows only the ones the
            ' new template needs. Switching away from Single Resource or an earned value template
            ' therefore hides its controls again.
            BTNOptions.Visible = False
            LabelText.Visible = False
            CBExtraList.Visible = False
            CBEV.Visible = False
            LabelEVText.Visible = False
            bNeedtoShowPreview = True
            If bChartTypesInitialized = False Then Exit Sub
            ' majortypestring takes the raw display text of the category, while ptemplatename
            ' takes the FixedUpText form used as the key throughout. The key is saved as
            ' minortypestring here and as ptemplatename before loading.
            majortypestring = CBMajorType.Text
            ptemplatename = FixedUpText(CBMinorType.Text)


            Saveregistrysetting("minortypestring", ptemplatename)
            Resetcolumns()
            WIZNEXTBUTTON.Visible = True
            ' Setcomboboxcaptiontextandhelptopics writes CBMinorType.Text back with the display
            ' text for the key and sets the description. For a key it does not know, the text
            ' stays as the key and the description is emptied.
            Call Setcomboboxcaptiontextandhelptopics(ptemplatename)
            Call SetControlsForBuiltIn()
            Select Case ptemplatename

                Case "multiplebaselines"
                    BTNOptions.Visible = True




                ' Single Resource asks for a resource: the label and CBExtraList are shown, and
                ' GetResources is called with OBJProject. The chosen name is saved by
                ' getcharttypeitems and by the Next handler.
                Case "singleresource"
                    LabelText.Visible = True
                    LabelText.Text = "Resource Name"

                    CBExtraList.Visible = True
                    Call GetResources(OBJProject)

                ' Both EV SPI Percentage Bar keys show the Options button. BTNOptions_Click opens
                ' an options form only for the evspipercentagebar key.
                Case "evspipercentagebar", "evspipercentagebar(timescaled)"
                    BTNOptions.Visible = True


                Case "dashboardsummarychart"
                    
                    ' The Add Text page's start and finish text combos are set inside an empty
                    ' Catch, so an error there is dropped. The shared StartSymbolTextLine1 and
                    ' FinishSymbolTextLine1 are set to name and none afterwards either way.
                    Try
                        FormWizardAddTextx.CBStartSymbolTextLine1.Text = "Name"
                        FormWizardAddTextx.CBFinishSymbolTextLine1.Text = "none"
                    Catch ex As Exception

                    End Try
                    StartSymbolTextLine1 = "name"
                    FinishSymbolTextLine1 = "none"


                Case "graphonschedule(timephased)", "graphbelowschedule(timephased)", "performanceindicators(timephased)", "currentvsexpectedcosts(timephased)", "evplusremainingfunds(timephased)", "earnedvaluedashboard", "condensedearnedvalue"
                    CBEV.Visible = True
                    LabelEVText.Visible = True
            End Select
            If majortypestring = "earnedvalue" Then

            End If

        Catch ex As Exception
            Logerrormessage("E1", "frmChartTypes_MinorType_SelectedIndexChanged")
        End Try
        Try
            ' Any exception from these three calls is reported as a missing file named by
            ' customptemplatename. The handler then exits before the page size is read, so
            ' pagesizex, pagesizey and LinesPerPage keep their previous values and the preview
            ' flags are not raised.
            Saveregistrysetting("ptemplatename", ptemplatename)
            LoadTemplate2()
            Call Setcomboboxcaptiontextandhelptopics(ptemplatename)
        Catch ex As Exception
            MystrMessagebox = "File: " & customptemplatename & " does not exist."
            DoStandardMessageBox(MystrMessagebox)
            Exit Sub
        End Try
        ' Page width and height are read from OBJMilestonesTemp after LoadTemplate2, and each goes
        ' through CStr and Smartstringtodouble.
        pagesizex = Smartstringtodouble(CStr(OBJMilestonesTemp.getpagewidth))
        pagesizey = Smartstringtodouble(CStr(OBJMilestonesTemp.getpageheight))

        ' GetLinesPerPage must yield text that CInt accepts, because this conversion sits outside
        ' any Try and a non-numeric value would raise out of the handler. CInt rounds a fraction
        ' to the nearest integer with halves to even, so 52.5 becomes 52.
        LinesPerPage = CInt(CStr(OBJMilestonesTemp.GetLinesPerPage))

        ' The three values are saved under their own keys as the text that CStr produces from the
        ' Integer and the two Doubles.
        Saveregistrysetting("LinesPerPage", CStr(LinesPerPage))
        Saveregistrysetting("pagesizex", CStr(pagesizex))
        Saveregistrysetting("pagesizey", CStr(pagesizey))
        Try

            ' The layout page's size boxes are updated only once that page is initialized.
            ' Otherwise handlenext and setupbuiltin copy the shared values across once
            ' bFinalOptionsInitialized is set.
            If bFinalOptionsInitialized = True Then
                FormWizardScheduleLayoutOptionsx.TBpagesizex.Text = pagesizex
                FormWizardScheduleLayoutOptionsx.TBpagesizey.Text = pagesizey


            End If

        Catch ex As Exception
            Logerrormessage("E2", "frmChartTypes_MinorType_SelectedIndexChanged")
        End Try


        ' The preview flags are raised only after a successful load and after the settings above
        ' are written; updatepic then runs for this page.
        bNeedtoShowPreview = True

        bNeedToUpdatePreview = True
        bNeedToGetTemplate = True

        updatepic(Me)

    End Sub
    ''' <summary>
    ''' Shows a saved choice in both combo boxes without rebuilding the template list. The saved
    ''' category and template are read in lower case, and each known template key is mapped to its
    ''' display text and owning category. majortypestring ends as the FixedUpText form of whatever
    ''' category text results. A key with no Case leaves both boxes as they were, unless the saved
    ''' category is custom.
    ''' </summary>
    Sub Setcomboboxes()

        Try
            majortypestring = LCase(Getregistrysetting("majortypestring", "gantt"))
            ptemplatename = LCase(Getregistrysetting("ptemplatename", "basicgantt"))

            If majortypestring = "custom" Then
                CBMajorType.Text = "Custom"
            End If
            ' Any key containing multiplebase collapses to multiplebaselines. Example:
            ' multiplebaselines2 becomes multiplebaselines and then matches its Case below.
            If InStr(ptemplatename, "multiplebase") > 0 Then
                ptemplatename = "multiplebaselines"
            End If
            Select Case ptemplatename
                ' Writing CBMajorType.Text can raise CBMajorType_SelectedIndexChanged when the
                ' text selects a different item. That handler rebuilds the template list and picks
                ' ptemplatename or the category default. Coded Summary is not among the categories
                ' Load adds, so this text selects no item.
                Case "dynamicrollup"
                    CBMinorType.Text = "Dynamic Rollup"
                    CBMajorType.Text = "Coded Summary"


                Case "codedfinishdates"
                    CBMinorType.Text = "Coded Finish Dates"
                    CBMajorType.Text = "Coded Summary"


                Case "codedganttchart"
                    CBMinorType.Text = "Coded Gantt Chart"
                    CBMajorType.Text = "Coded Summary"


                Case "codedganttbars"
                    CBMinorType.Text = "Coded Gantt Bars"
                    CBMajorType.Text = "Coded Summary"
                Case "codedsymbolsandbars2"
                    CBMinorType.Text = "Coded Symbols and Bars 2"
                    CBMajorType.Text = "Coded Summary"

                Case "codedpresentationtimeline"
                    CBMinorType.Text = "Coded Presentation Timeline"
                    CBMajorType.Text = "Coded Summary"

                Case "birdsonthewire"
                    CBMinorType.Text = "Birds on the Wire"
                    CBMajorType.Text = "Coded Summary"

                Case "codedsymbols"
                    CBMinorType.Text = "Coded Symbols"
                    CBMajorType.Text = "Coded Summary"

                Case "codedsymbolswithslips"
                    CBMinorType.Text = "Coded Symbols With Slips"
                    CBMajorType.Text = "Coded Summary"

                Case "projectdashboard"
                    CBMinorType.Text = "Project Dashboard"
                    CBMajorType.Text = "Dashboard"

                Case "earnedvaluedashboard"
                    CBMinorType.Text = "Earned Value Dashboard"
                    CBMajorType.Text = "Dashboard"

                Case "projectfundingdashboard"
                    CBMinorType.Text = "Project Funding Dashboard"
                    CBMajorType.Text = "Dashboard"

                Case "dashboardsummarychart"
                    CBMinorType.Text = "Dashboard Summary Chart"
                    CBMajorType.Text = "Dashboard"

                Case "dashboardchart4"
                    CBMinorType.Text = "Dashboard Chart 4"
                    CBMajorType.Text = "Dashboard"

                Case "dashboardchart5"
                    CBMinorType.Text = "Dashboard Chart 5"
                    CBMajorType.Text = "Dashboard"

                Case "dashboardchart6"
                    CBMinorType.Text = "Dashboard Chart 6"
                    CBMajorType.Text = "Dashboard"

                Case "dashboardchart7"
                    CBMinorType.Text = "Dashboard Chart 7"
                    CBMajorType.Text = "Dashboard"

                Case "dashboardchart8"
                    CBMinorType.Text = "Dashboard Chart 8"
                    CBMajorType.Text = "Dashboard"

                Case "dashboardchart9"
                    CBMinorType.Text = "Dashboard Chart 9"
                    CBMajorType.Text = "Dashboard"


                ' The plain and the (timephased) keys of Graph On Schedule share one Case and show
                ' the same display text.
                Case "graphonschedule", "graphonschedule(timephased)"
                    CBMinorType.Text = "Graph On Schedule (timephased)"
                    CBMajorType.Text = "Earned Value"


                Case "graphbelowschedule"
                    CBMinorType.Text = "Graph Below Schedule  (timephased)"
                    CBMajorType.Text = "Earned Value"

                Case "performanceindicators"
                    CBMinorType.Text = "Performance Indicators"
                    CBMajorType.Text = "Earned Value"

                    
                Case "currentvsexpectedcosts"
                    CBMinorType.Text = "Current Vs Expected Costs"
                    CBMajorType.Text = "Earned Value"

                Case "evplusremainingfunds"
                    CBMinorType.Text = "EV Plus Remaining Funds"
                    CBMajorType.Text = "Earned Value"

                Case "cpispievfields"
                    CBMinorType.Text = "CPI SPI EV Fields"
                    CBMajorType.Text = "Earned Value"

                Case "performancereview2"
                    CBMinorType.Text = "Performance Review 2"
                    CBMajorType.Text = "Earned Value"

                Case "condensedearnedvalue"
                    CBMinorType.Text = "Condensed Earned Value"
                    CBMajorType.Text = "Earned Value"

                Case "evspipercentagebar"
                    CBMinorType.Text = "EV SPI Percentage Bar"
                    CBMajorType.Text = "Earned Value"


                Case "performancereview"
                    CBMinorType.Text = "Performance Review"
                    CBMajorType.Text = "Earned Value"


                Case "basicgantt"
                    CBMinorType.Text = "Basic Gantt"
                    CBMajorType.Text = "Gantt"


                Case "basicgantt2"
                    CBMinorType.Text = "Basic Gantt2"
                    CBMajorType.Text = "Gantt"

                Case "basicgantt3"
                    CBMinorType.Text = "Basic Gantt3"
                    CBMajorType.Text = "Gantt"

                Case "basicgantt4"
                    CBMinorType.Text = "Basic Gantt4"
                    CBMajorType.Text = "Gantt"

                Case "basicgantt5"
                    CBMinorType.Text = "Basic Gantt5"
                    CBMajorType.Text = "Gantt"

                Case "basicgantt6"
                    CBMinorType.Text = "Basic Gantt6"
                    CBMajorType.Text = "Gantt"

                Case "basicgantt7"
                    CBMinorType.Text = "Basic Gantt7"
                    CBMajorType.Text = "Gantt"

                Case "nocolumns"
                    CBMinorType.Text = "No Columns"
                    CBMajorType.Text = "Gantt"

                Case "roadmap"
                    CBMinorType.Text = "Roadmap"
                    CBMajorType.Text = "Gantt"

                Case "wallsizedgantt"
                    CBMinorType.Text = "Wall Sized Gantt"
                    CBMajorType.Text = "Gantt"

                Case "colorcodedrollup1"
                    CBMinorType.Text = "Color Coded Rollup 1"
                    CBMajorType.Text = "Gantt"

                Case "colorcodedrollup2"
                    CBMinorType.Text = "Color Coded Rollup 2"
                    CBMajorType.Text = "Gantt"

                Case "colorcodedrollup3"
                    CBMinorType.Text = "Color Coded Rollup 3"
                    CBMajorType.Text = "Gantt"

                Case "detailedgantt"
                    CBMinorType.Text = "Detailed Gantt"
                    CBMajorType.Text = "Gantt"

                Case "criticaltasks"
                    CBMinorType.Text = "Critical Tasks"
                    CBMajorType.Text = "Gantt"

                Case "multiplebaselines"
                    CBMinorType.Text = "Multiple Baselines"
                    CBMajorType.Text = "Gantt"

                Case "finishdates"
                    CBMinorType.Text = "Finish Dates"
                    CBMajorType.Text = "Milestone"

                Case "datecomparison"
                    CBMinorType.Text = "Date Comparison"
                    CBMajorType.Text = "Milestone"

                Case "zerodurationtasks"
                    CBMinorType.Text = "Zero Duration Tasks"
                    CBMajorType.Text = "Milestone"

                Case "finishdatesplusstatus"
                    CBMinorType.Text = "Finish Dates Plus Status"
                    CBMajorType.Text = "Milestone"

                Case "finishdates+cost"
                    CBMinorType.Text = "Finish Dates Plus Cost"
                    CBMajorType.Text = "Milestone"

                Case "projectreport"
                    CBMinorType.Text = "Project Report"
                    CBMajorType.Text = "Milestone"

                Case "finishdatesrolledup"
                    CBMinorType.Text = "Finish Dates Rolled Up"
                    CBMajorType.Text = "Milestone"

                Case "resourcesummary"
                    CBMinorType.Text = "Resource Summary"
                    CBMajorType.Text = "Resource"


                Case "multipleprojectstodolist"
                    CBMinorType.Text = "Multiple Projects To Do List"
                    CBMajorType.Text = "Status"

                Case "tasksbyresource"
                    CBMinorType.Text = "Tasks By Resource"
                    CBMajorType.Text = "Resource"

                Case "tasksbyresource2"
                    CBMinorType.Text = "Tasks By Resource 2"
                    CBMajorType.Text = "Resource"


                Case "unstartedtasksbyresource"
                    CBMinorType.Text = "Unstarted Tasks By Resource"
                    CBMajorType.Text = "Resource"


                Case "singleresource"
                    CBMinorType.Text = "Single Resource"
                    CBMajorType.Text = "Resource"

                Case "workvariance"
                    CBMinorType.Text = "Work Variance"
                    CBMajorType.Text = "Resource"

                Case "tasksbyresourcedetailed"
                    CBMinorType.Text = "Tasks By Resource Detailed"
                    CBMajorType.Text = "Resource"

                Case "overallocated"
                    CBMinorType.Text = "Overallocated"
                    CBMajorType.Text = "Resource"

                Case "workremainingvsmoneyremaining"
                    CBMinorType.Text = "Work Remaining Vs Money Remaining"
                    CBMajorType.Text = "Special"

                Case "percentcompletebargraph"
                    CBMinorType.Text = "Percent Complete Bar Graph"
                    CBMajorType.Text = "Special"

                Case "statusstoplight"
                    CBMinorType.Text = "Status Stoplight"
                    CBMajorType.Text = "Status"

                Case "statusline"
                    CBMinorType.Text = "Status Line"
                    CBMajorType.Text = "Status"

                Case "slippingtasks"
                    CBMinorType.Text = "Slipping Tasks"
                    CBMajorType.Text = "Status"


                Case "topleveltasks"
                    CBMinorType.Text = "Top Level Tasks"
                    CBMajorType.Text = "Status"


                Case "unstartedtasks"
                    CBMinorType.Text = "Unstarted Tasks"
                    CBMajorType.Text = "Status"


                Case "weeklystatusreport"
                    CBMinorType.Text = "Weekly Status Report"
                    CBMajorType.Text = "Status"

                Case "costaccountplan"
                    CBMinorType.Text = "Cost Account Plan"
                    CBMajorType.Text = "Status"


                Case "costandschedulestoplight"
                    CBMinorType.Text = "Cost and Schedule Stoplight"
                    CBMajorType.Text = "Stoplight"


                Case "costvariance1"
                    CBMinorType.Text = "Cost Variance 1"
                    CBMajorType.Text = "Stoplight"


                Case "costvariance2"
                    CBMinorType.Text = "Cost Variance 2"
                    CBMajorType.Text = "Stoplight"


                Case "finishvariance"
                    CBMinorType.Text = "Finish Variance"
                    CBMajorType.Text = "stoplight"


                Case "finishvariance2"
                    CBMinorType.Text = "Finish Variance 2"
                    CBMajorType.Text = "Stoplight"

                Case "remainingduration"
                    CBMinorType.Text = "Remaining Duration"
                    CBMajorType.Text = "Stoplight"


                Case "roadmapwithindicators"
                    CBMinorType.Text = "Roadmap With Indicators"
                    CBMajorType.Text = "Stoplight"


                Case "stoplightindicators"
                    CBMinorType.Text = "Stoplight Indicators"
                    CBMajorType.Text = "Stoplight"


                Case "stoplightvariety"
                    CBMinorType.Text = "Stoplight Variety"
                    CBMajorType.Text = "Stoplight"


                Case "stoplightusinganumberfield"
                    CBMinorType.Text = "Stoplight Using a Number Field"
                    CBMajorType.Text = "Stoplight"


                Case "variancestoplights"
                    CBMinorType.Text = "Variance Stoplights"
                    CBMajorType.Text = "Stoplight"


                Case "variancestoplights2"
                    CBMinorType.Text = "Variance Stoplights 2"
                    CBMajorType.Text = "Stoplight"


                Case "presentationtimeline"
                    CBMinorType.Text = "Presentation Timeline"
                    CBMajorType.Text = "Summary"


                Case "presentationtimeline-angledtext"
                    CBMinorType.Text = "Presentation Timeline-Angled Text"
                    CBMajorType.Text = "Summary"

                Case "scatterchart"
                    CBMinorType.Text = "Scatter Chart"
                    CBMajorType.Text = "Summary"

                Case "compactsequentialtasks"
                    CBMinorType.Text = "Compact Sequential Tasks"
                    CBMajorType.Text = "Summary"


                Case "spacesaver"
                    CBMinorType.Text = "Space Saver"
                    CBMajorType.Text = "Summary"


                Case "compactgantt"
                    CBMinorType.Text = "Compact Gantt"
                    CBMajorType.Text = "Summary"


                Case "toplevelwithcostpluswork"
                    CBMinorType.Text = "Top Level With Cost Plus Work"
                    CBMajorType.Text = "Summary"


                Case "costsummarywithgraph"
                    CBMinorType.Text = "Cost Summary With Graph"
                    CBMajorType.Text = "Summary"


                Case "condensedfinishdates"
                    CBMinorType.Text = "Condensed Finish Dates"
                    CBMajorType.Text = "Summary"

                Case "combination"
                    CBMinorType.Text = "Combination"
                    CBMajorType.Text = "Summary"


            End Select


            ' majortypestring is taken back from the category text. It therefore follows the
            ' category chosen above, becomes Custom when the saved category is custom and the key
            ' is unmatched, or otherwise keeps the text the box already had.
            majortypestring = FixedUpText(CBMajorType.Text)
        Catch ex As Exception
            Logerrormessage("E1", "setcomboboxes")
        End Try

    End Sub
    ''' <summary>
    ''' Sets the template's display text in CBMinorType and its description in TXTChartDescription.
    ''' The ptemplatename parameter is ByVal and hides the shared variable of the same name, so the
    ''' normalising below never changes the shared template key. Each Case also assigns helptopics1
    ''' a help page name for that template.
    ''' </summary>
    Sub Setcomboboxcaptiontextandhelptopics(ByVal ptemplatename As String)
        Dim caption1 As String
        Dim helptopics1 As String
        Dim characterstoremove As String
        caption1 = ""
        helptopics1 = ""

        characterstoremove = ","
        Replace((ptemplatename), characterstoremove, "")

        ptemplatename = FixedUpText(ptemplatename)
        ' Applies the same multiplebase collapse as Setcomboboxes after FixedUpText, so every
        ' multiple baselines variant gets the one description.
        If InStr(ptemplatename, "multiplebase") > 0 Then
            ptemplatename = "multiplebaselines"
        End If

        ' The key is written first as a fallback text, and each matched Case then replaces it with
        ' the display name. An unknown key such as combination, which has no Case here, stays
        ' visible as the key.
        CBMinorType.Text = ptemplatename

        Select Case ptemplatename
            Case "baselineplusactualswithstatus"
                CBMinorType.Text = "Baseline Plus Actuals With Status"
                caption1 = "If you need to use a specific date for status, this format may work for you.  Instead of the % complete field, the Finish 5 date field is used." & ChrW(160)
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"

            Case "basicgantt"
                CBMinorType.Text = "Basic Gantt"
                caption1 = "Like it's name implies, this is a basic Gantt chart format. " & ChrW(160) & "Baseline and current dates are displayed.  Once imported, bars can be re-arranged.  When changes are made to the imported schedule, the Milestones schedule can be refreshed."
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"

            Case "basicgantt2"
                CBMinorType.Text = "Basic Gantt2"
                caption1 = "This is a simple Gantt chart which shows baseline and actual schedule. Once imported, bars can be re-arranged.  When changes are made to the imported schedule, the Milestones schedule can be refreshed."
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"

            Case "basicgantt3"
                CBMinorType.Text = "Basic Gantt3"
                caption1 = "This is a simple Gantt chart which shows only the current scheduled dates. The wizard will offer an opportunity to pick text.  Pick NAME for the start symbol text fields to make it look like the example.Once imported, bars can be re-arranged. When changes are made to the imported schedule, the Milestones schedule can be refreshed."
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"

            Case "basicgantt4"
                CBMinorType.Text = "Basic Gantt4"
                caption1 = "This schedule shows the task name and timespan inside each bar. The wizard will offer an opportunity to pick text.  Pick NAME and FINISH for the start symbol text fields to make it look like the example. Once imported, bars can be re-arranged.   When changes are made to the imported schedule, the Milestones schedule can be refreshed."
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"

            Case "basicgantt5"
                CBMinorType.Text = "Basic Gantt5"
                caption1 = "This is a simple Gantt chart which shows baseline and actual schedule. Once imported, bars can be re-arranged.  When changes are made to the imported schedule, the Milestones schedule can be refreshed."
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"

            Case "basicgantt6"
                CBMinorType.Text = "Basic Gantt6"
                caption1 = "This is a simple Gantt chart which shows only the current scheduled dates. The wizard will offer an opportunity to pick text. This chart looks best when a single field is chosen for the start symbol text. Once imported, bars can be re-arranged. When changes are made to the imported schedule, the Milestones schedule can be refreshed."
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"

            Case "basicgantt7"
                CBMinorType.Text = "Basic Gantt7"
                caption1 = "This is a simple Gantt chart which shows only the current scheduled dates. The wizard will offer an opportunity to pick text. This chart looks best when a single field is chosen for the start symbol text. Once imported, bars can be re-arranged. When changes are made to the imported schedule, the Milestones schedule can be refreshed."
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"

            Case "compactgantt"
                CBMinorType.Text = "Compact Gantt"
                caption1 = "This format shows baseline and normal dates in a compact format.  "
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"

            Case "compactsequentialtasks"
                CBMinorType.Text = "Compact Sequential Tasks"
                caption1 = "If the imported schedule has tasks which are sequential (do not overlap), this format can be used to make a compact chart."
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Summary_templates.htm"

            Case "condensedearnedvalue"
                CBMinorType.Text = "Condensed Earned Value"
                caption1 = "This is a good format for displaying earned value fields. Columns on the schedule: Name, Budget, Actual Cost, PV  , EV  , SV, Schedule Variance, CV, Cost Variance,SPI,  CPI.  Graph shows non-timescaled values"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"

            Case "condensedfinishdates"
                CBMinorType.Text = "Condensed Finish Dates"
                caption1 = "Start and Finish are displayed on the schedule using small symbols so that more information can be shown on a single page."
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Summary_templates.htm"

            Case "costaccountplan"
                CBMinorType.Text = "Cost Account Plan"
                caption1 = "This is a common defense industry format which can be easily customized to meet reporting requirements."
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Status_templates.htm"

            Case "costandschedulestoplight"
                CBMinorType.Text = "Cost and Schedule Stoplight"
                caption1 = "In addition to baseline vs current dates, you will see stoplight indicators for cost and schedule."
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"

            Case "costsummarywithgraph"
                CBMinorType.Text = "Cost Summary With Graph"
                caption1 = "This chart shows baseline and normal dates, plus a graph at the bottom showing Cost and Baseline Cost."
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Summary_templates.htm"

            Case "costvariance"
                CBMinorType.Text = "Cost Variance"
                caption1 = "Help for this format.  and so on and so on blah blah blah"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"

            Case "costvariance1"
                CBMinorType.Text = "Cost Variance 1"
                caption1 = "This is a simple Gantt chart which shows scheduled and baseline dates. Stoplights are displayed based on whether the Actual Cost exceeds the Baseline Cost. Once imported, bars can be re-arranged. When changes are made to the imported schedule, the Milestones schedule can be refreshed.  "
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"

            Case "costvariance2"
                CBMinorType.Text = "Cost Variance 2"
                caption1 = "This is a simple Gantt chart which shows scheduled and baseline dates. Earned Value fields (ACWP, BCWP and CV) are displayed in the columns.  Stoplights are shown for the CV field.  Once imported, bars can be re-arranged. When changes are made to the imported schedule, the Milestones schedule can be refreshed.  "
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"

            ' The plain and (timephased) keys share one Case, and both show the (timephased)
            ' display text, so a plain saved key is shown with the suffix.
            Case "cpispievfields", "cpispievfields(timephased)"
                CBMinorType.Text = "CPI SPI EV Fields (timephased)"
                caption1 = "This is a good format for displaying earned value fields. Columns on the schedule: EAC, Task Name, Finish, Baseline Finish, BCWS, BCWP, ACWP, Baseline Cost, Cost. Graph shows timescaled values from Microsoft Project. " & ChrW(160)
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"

            Case "criticaltasks"
                CBMinorType.Text = "Critical Tasks"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"
                caption1 = "On this schedule, only tasks marked critical are used.  Baseline and current dates are displayed."

            Case "currentvsexpectedcosts", "currentvsexpectedcosts(timephased)"
                CBMinorType.Text = "Current Vs Expected Costs (timephased)"
                caption1 = "The graph shows Baseline Cost and AC using timescaled values from Project.  The schedule area shows current and baseline dates."
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"

            Case "dashboardchart4"
                CBMinorType.Text = "Dashboard Chart 4"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Dashboard_templates.htm"
                caption1 = "This dashboard chart shows baseline and normal dates.  A graph overlays the schedule with Budget, Actual Cost and Earned Value."

            Case "dashboardchart5"
                CBMinorType.Text = "Dashboard Chart 5"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Dashboard_templates.htm"
                caption1 = "This dashboard chart shows baseline and normal dates.  A graph overlays the schedule with  PV, EV, BAC and AC."

            Case "dashboardsummarychart"
                CBMinorType.Text = "Dashboard Summary Chart"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Dashboard_templates.htm"
                caption1 = "This dashboard chart shows baseline and normal dates.  A graph below the schedule represents Budget and Actual Cost"

            Case "datecomparison"
                CBMinorType.Text = "Date Comparison"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Milestone_templates.htm"
                caption1 = "This format will bring into the schedule area Microsoft Project fields Start, Finish, Baseline Start, Baseline Finish, Actual Start, Actual Finish, and Deadline along with Summary Tasks."

            Case "detailedgantt"
                CBMinorType.Text = "Detailed Gantt"
                caption1 = "This is a Gantt chart with the following columns: % Complete, WBS, Name, Duration, Cost, Remaining Cost, Actual Cost and Resource Initials.  It includes baseline dates. The wizard will offer an opportunity to pick text. This chart looks best when a single field is chosen for the start symbol text. "
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"

            Case "dynamicrollup"
                CBMinorType.Text = "Dynamic Rollup"
                helptopics1 = "Microsoft_Project_Import_-_Coded_Summary_-_Dynamic_Rollup.htm"
                caption1 = "Help for this format.  and so on and so on blah blah blah"

            Case "earnedvaluedashboard"
                CBMinorType.Text = "Earned Value Dashboard"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Dashboard_templates.htm"
                caption1 = "This dashboard shows a variety of earned value columns.  A graph overlaying the schedule shows Budget, AC, EV and PV."

            Case "evplusremainingfunds", "evplusremainingfunds(timephased)"
                CBMinorType.Text = "EV Plus Remaining Funds (timephased)"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"
                caption1 = "This chart shows both baseline and current dates.  It has a graph with PV, and EV.  Values are Timescaled from Project."

            Case "evspipercentagebar"
                CBMinorType.Text = "EV SPI Percentage Bar"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"
                caption1 = "Specify a number or date field on the last screen of the wizard. If a date field is specified, this field will be used to set the status for each task."

            Case "finishdates"
                CBMinorType.Text = "Finish Dates"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Milestone_templates.htm"
                caption1 = "This format will bring into the schedule area Microsoft Project fields Finish milestones at the lowest level and Summary tasks based on lower level tasks."

            Case "finishdatesplusstatus"
                CBMinorType.Text = "Finish Dates Plus Status"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Milestone_templates.htm"
                caption1 = "This format uses the Microsoft Project Name and Percent Complete and imports that information into separate columns on the left side of the Milestones schedule area. The status column shows indicators based on % complete of each task."

            Case "finishdatesrolledup"
                CBMinorType.Text = "Finish Dates Rolled Up"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Milestone_templates.htm"
                caption1 = "This format will bring into the schedule area Microsoft Project fields Finish milestones at the lowest level and Summary tasks based on lower level tasks. Finish date milestones roll up to the summary bars."

            Case "finishvariance"
                CBMinorType.Text = "Finish Variance"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                caption1 = "This is a simple Gantt template.  It uses the Microsoft Project Finish Variance field to display stoplights indicating task status."

            Case "finishvariance2"
                CBMinorType.Text = "Finish Variance 2"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Milestone_templates.htm"
                caption1 = "A simple milestone schedule with a finish variance stoplight column."

            Case "graphbelowschedule", "graphbelowschedule(timephased)"
                CBMinorType.Text = "Graph Below Schedule (timephased)"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"
                caption1 = "All columns and graphed values are from Microsoft Project.  Graphed are EV and PV. " & ChrW(160) & "Values are TimeScaled.  "

            Case "graphonschedule", "graphonschedule(timephased)"
                CBMinorType.Text = "Graph On Schedule (timephased)"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"
                caption1 = "All columns and graphed values are from Microsoft Project.  Graphed are Baseline Cost, EV, PV and AC. " & ChrW(160) & "EV is BCWP and PV is BCWS. " & ChrW(160) & "Values are TimeScaled. "

            ' This Case sets a caption but no help page, so helptopics1 stays empty for this
            ' template.
            Case "multipleprojectstodolist"
                CBMinorType.Text = "Multiple Projects To Do List"
                caption1 = "Help for this format.  and so on and so on blah blah blah"

            Case "multiplebaselines"
                CBMinorType.Text = "Multiple Baselines"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"
                caption1 = "Use this format to display multiple baselines.  Choose OPTIONS to select baselines to show."

            Case "nocolumns"
                CBMinorType.Text = "No Columns"
                caption1 = "Less detail is shown on this schedule.  Just the Baseline vs current dates."
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"

            Case "overallocated"
                CBMinorType.Text = "Overallocated"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Resource_templates.htm"
                caption1 = "The import will brings into the schedule area any resource that is over allocated."

            Case "percentcompletebargraph"
                CBMinorType.Text = "Percent Complete Bar Graph"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Special_templates.htm"
                caption1 = "Shows the percent complete for each task."

            Case "performanceindicators", "performanceindicators(timephased)"
                CBMinorType.Text = "Performance Indicators (timephased)"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"
                caption1 = "This chart has two graphs.  Graph 1 shows PV, EV and AC.  Graph 2 shows SPI and CPI.  All values are timescaled from Project."

            Case "performancereview", "performancereview(timephased)"
                CBMinorType.Text = "Performance Review (timephased)"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"
                caption1 = "This chart shows both baseline and current dates.  It has a graph with PV, EV, Baseline Cost and AC.  Values are Timescaled from Project."

            Case "performancereview2", "performancereview2(timephased)"
                CBMinorType.Text = "Performance Review 2 (timephased)"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Earned_Value_templates.htm"
                caption1 = "This chart shows both baseline and current dates.  It has a graph with PV, EV, Baseline Cost and AC.  Values are Timescaled from Project."

            Case "presentationtimeline"
                CBMinorType.Text = "Presentation Timeline"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Summary_templates.htm"
                caption1 = "The import will bring into the schedule area Summary tasks Start and Finish and rolled up finish dates of their respective sub-tasks. The name field is used for each symbol.  At the lowest sub-task level " & ChrW(160) & "Start, Finish and Milestones."

            Case "presentationtimeline-angledtext"
                CBMinorType.Text = "Presentation Timeline-Angled Text"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Summary_templates.htm"
                caption1 = "The import will bring into the schedule area Summary tasks Start and Finish and rolled up finish dates of their respective sub-tasks. The name field is used for each symbol.  At the lowest sub-task level " & ChrW(160) & "Start,Finish and Milestones."

            Case "projectdashboard"
                CBMinorType.Text = "Project Dashboard"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Dashboard_templates.htm"
                caption1 = "On the schedule: baseline and normal start/finish bars. " & ChrW(160) & "Also, on the schedule, a graph representing Budget, Actual Cost and Earned Value (BCWP)."

            Case "projectfundingdashboard"
                CBMinorType.Text = "Project Funding Dashboard"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Dashboard_templates.htm"
                caption1 = "This is a Gantt chart with a graph below showing budget vs. actual cost."

            Case "projectreport"
                CBMinorType.Text = "Project Report"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Milestone_templates.htm"
                caption1 = "This format uses the Microsoft Project Percent Complete, Name, Start, Finish and Cost fields and imports that information into a columns. Percent Complete and Name import into columns on the left side and Start, Finish and Cost import into columns on the right side of the Milestones schedule."

            Case "projectstatusreport"
                CBMinorType.Text = "Project Status Report"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Status_templates.htm"
                caption1 = "This template shows baseline and normal dates along with columns containing Duration, Remaining Duration and more."

            Case "remainingduration"
                CBMinorType.Text = "Remaining Duration"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                caption1 = "An indicator is shown for each task, based on how many days are remaining in the task."

            Case "resourcesummary"
                CBMinorType.Text = "Resource Summary"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Resource_templates.htm"
                caption1 = "The import will brings into the schedule area a summary of the resources projects by showing a start symbol on the first day of the resources' projects, connecting with a horizontal bar to an end symbol depicting the last day of the resources' projects."

            Case "roadmap"
                CBMinorType.Text = "Roadmap"
                caption1 = "In a  roadmap  look, baseline vs actual dates are shown."
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"

            Case "roadmapwithindicators"
                CBMinorType.Text = "Roadmap With Indicators"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                caption1 = "This is a roadmap look with indicators for each task.  Using the (hidden) Baseline Cost and Actual Cost columns, an indicator value is calculated for the Cost OK Column.  A similar calculation is done for the Schedule OK column."

            Case "scatterchart"
                CBMinorType.Text = "Scatter Chart"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Milestone_templates.htm"
                caption1 = "If the summary bars have lower level task, the task come in as finish milestones. During the import, pick th."

            Case "singleresource"
                CBMinorType.Text = "Single Resource"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Resource_templates.htm"
                caption1 = "This schedule shows a list of tasks for a single resource along with two graphs below the schedule showing cost and work."

            Case "slippingtasks"
                CBMinorType.Text = "Slipping Tasks"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Status_templates.htm"
                caption1 = "Just tasks which are behind schedule are shown."

            Case "spacesaver"
                CBMinorType.Text = "Space Saver"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Summary_templates.htm"
                caption1 = "The purpose of this format is to display as many tasks as possible on as few rows as possible without collision. Schedules with many dates very close together may collide, still. Increasing the width of the schedule may help spread-out the symbols."

            Case "statusline"
                CBMinorType.Text = "Status Line"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Status_templates.htm"
                caption1 = "This is a simple Gantt chart with a status line."

            Case "statusstoplight"
                CBMinorType.Text = "Status Stoplight"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Status_templates.htm"
                caption1 = "This format uses the Microsoft Project Status field and imports that information into a column on the right side of the Milestones schedule area. Milestones converts the Microsoft Project status field information into indicator symbols."

            Case "stoplightindicators"
                CBMinorType.Text = "Stoplight Indicators"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                caption1 = "This import format is an excellent one for viewing at-a-glance the health of a project. " & ChrW(160) & "Stoplights show at a glance cost and schedule status."

            Case "stoplightusinganumberfield"
                CBMinorType.Text = "Stoplight Using a Number Field"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                caption1 = "This template offers an ad-hoc way to generate indicators. Stoplights are based on numbers from a Microsoft Project number column.  (Or, after importing, just enter the numbers.)"

            Case "stoplightvariety"
                CBMinorType.Text = "Stoplight Variety"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                caption1 = "As its name implies, Stoplight Variety offers a variety of stoplights.  Schedule and cost stoplights are shown. (and more!)"

            Case "tasksbyresource"
                CBMinorType.Text = "Tasks By Resource"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Resource_templates.htm"
                caption1 = "This format shows a list of tasks for each resource along with a graph showing cost and work"

            Case "tasksbyresource2"
                CBMinorType.Text = "Tasks By Resource 2"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Resource_templates.htm"
                caption1 = "This format shows a list of tasks for each resource."

            Case "tasksbyresourcedetailed"
                CBMinorType.Text = "Tasks By Resource Detailed"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Resource_templates.htm"
                caption1 = "This format shows a list of tasks for each resource along with two graphs showing cost and work"

            Case "topleveltasks"
                CBMinorType.Text = "Top Level Tasks"
                helptopics1 = "Microsoft_Project_Import_-_Top_Level_Tasks.htm"
                caption1 = "Only tasks which have outline levels of 1 or 2 (top level tasks) are shown.  Indicators for cost and schedule plus a percent complete indicator are shown."

            Case "toplevelwithcostpluswork"
                CBMinorType.Text = "Top Level With Cost Plus Work"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Summary_templates.htm"
                caption1 = "This import format is similar to Basic Gantt, with the addition of Cost and Work."

            Case "unstartedtasks"
                CBMinorType.Text = "Unstarted Tasks"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Status_templates.htm"
                caption1 = "Only tasks which do not have an Actual Start date are shown."

            Case "unstartedtasksbyresource"
                CBMinorType.Text = "Unstarted Tasks By Resource"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Resource_templates.htm"
                caption1 = "This format shows a list of unstarted tasks for each resource."

            Case "variancestoplights"
                CBMinorType.Text = "Variance Stoplights"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                caption1 = "This is a Gantt chart which also shows stoplights for Schedule Variance and Cost Variance."

            Case "variancestoplights2"
                CBMinorType.Text = "Variance Stoplights 2"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Stoplight_templates.htm"
                caption1 = "This is a Gantt chart which also shows a variety of stoplights ."

            Case "wallsizedgantt"
                CBMinorType.Text = "Wall Sized Gantt"
                caption1 = "Ever need to make a really huge gantt chart?  This format will help you get started.  It's all set up for a large format printer."
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Gantt_templates.htm"

            Case "weeklystatusreport"
                CBMinorType.Text = "Weekly Status Report"
                helptopics1 = "Microsoft_Project_Import_-_Weekly_Status_Report.htm"
                caption1 = "Weekly Status Report, provides a simple format with easy to read information for a quick status of multiple tasks. "

            Case "workremainingvsmoneyremaining"
                CBMinorType.Text = "Work Remaining Vs Money Remaining"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Special_templates.htm"
                caption1 = "In the columns: Name, Indicator (Milestones calculation column % Cost Remaining minus % Work Remaining), % Cost Remaining (Milestones calculation column Remaining Cost divided by Cost), % Work Remaining (Milestones calculation column Remaining Work divided by Work)"

            Case "workvariance"
                CBMinorType.Text = "Work Variance"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Resource_templates.htm"
                caption1 = "Tasks by resource are shown along with a work variance column with indicator symbols."

            Case "zerodurationtasks"
                CBMinorType.Text = "Zero Duration Tasks"
                helptopics1 = "Microsoft_Project_Import_-_Built_in_Milestone_templates.htm"
                caption1 = "Only tasks with a duration of zero are shown."


        End Select

        ' caption1 starts empty, so an unmatched key clears the description box rather than
        ' leaving the previous template's text.
        Me.TXTChartDescription.Text = caption1


    End Sub
    ''' <summary>
    ''' Each time the form gets focus, the picture for FormWizardChartTypesx is refreshed and the
    ''' form is repositioned with MoveTheForm.
    ''' </summary>
    Private Sub FormWizardChartTypes_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        updatepic(FormWizardChartTypesx)
        MoveTheForm(Me)
    End Sub

    ''' <summary>
    ''' Opens the options form that belongs to the current template; only multiplebaselines and
    ''' evspipercentagebar have one, and any other key does nothing. The dispatch uses
    ''' ptemplatename, the FixedUpText key set by CBMinorType_SelectedIndexChanged.
    ''' </summary>
    Private Sub BTNOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNOptions.Click
        Dim tempstring As String

        tempstring = FixedUpText(majortypestring)

        Select Case ptemplatename

            Case "multiplebaselines"
                FormWizardChartTypesBaselineOptionsx.Show()
            Case "evspipercentagebar"
                FormWizardChartTypesoptionsx.Show()

            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Every move of the form is reported to formmoved with this form as the argument.
    ''' </summary>
    Private Sub FormWizardChartTypes_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        formmoved(Me)
    End Sub
    Private Sub FormWizardChartTypes_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave

    End Sub
    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
    Private Sub FormWizardChartTypes_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseHover

    End Sub
    ''' <summary>
    ''' Shown is raised only the first time the form is displayed, so this refresh of the symbology
    ''' options picture happens once per form instance.
    ''' </summary>
    Private Sub FormWizardChartTypes_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        updatepic(FormWizardSymbologyOptionsx)
    End Sub

    ''' <summary>
    ''' Returns to the main window without calling getcharttypeitems, so this path does not store a
    ''' choice made on this page since the last save. The main window is shown before this page
    ''' hides.
    ''' </summary>
    Private Sub WIZBACKBUTTON_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZBACKBUTTON.Click

        FormMainWindowx.Show()
        Me.Hide()

    End Sub

    Private Sub FormWizardChartTypes_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

End Class
