' Drives a wizard page where the user picks a chart symbology, maps that choice to a template
' file, loads the template into the shared CommonFunctions1.OBJMilestonesTemp object, and
' refreshes the preview. The Load handler copies registry-persisted settings into shared
' MPCWizMain fields and fills the combo box. It then sets bChooseSymbologyInitialized, and only
' after that do the combo and up-down change handlers react. Picking an entry in the combo saves
' its text as the symbology type and, in wizard mode, reloads the template; the up-down control
' selects a numbered variant of the two standard Gantt templates through Showsymbologypic.
' Navigation buttons pass control to other wizard forms through MPCWizFns.Shownewform, recording
' the form position first where updateposition is called.
Imports MsPrj = Microsoft.Office.Interop.MSProject
Imports Office = Microsoft.Office.Core
Imports System.Drawing.Color
Imports System.Drawing.SystemColors

Partial Public Class FormWizardChooseSymbology

    ''' <summary>
    ''' Win32 HTML Help entry point in its ANSI form, with the two command codes below for showing a
    ''' topic or a context id.
    ''' </summary>
    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByRef dwData As Double) As Integer
    Const HH_DISPLAY_TOPIC As Integer = &H0
    Const HH_HELP_CONTEXT As Integer = &HF

    Private ReadOnly whichsym, whichconn As Integer
    ''' <summary>
    ''' Closing this form, as opposed to hiding it as the buttons do, hands off to
    ''' MPCWizMain.cleanupandend.
    ''' </summary>
    Private Sub FormChooseSymbology_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles Me.FormClosed

        MPCWizMain.cleanupandend()
    End Sub
    Public Sub LoadTemplateForWizardAndApplySettings()
        Dim istatus As Integer
        Dim tempfilename As String
        MPCWizMain.fnname = "LoadTemplateForWizardAndApplySettings"
        CommonFunctions1.Logthis("1", "LoadTemplateForWizardAndApplySettings")
        ' Default template: a type that matches no Case keeps this name and leaves the three
        ' picker controls as they were.
        tempfilename = "ganttwizard.mlq"
        ' Creates the shared milestones object on first use, because the template load and legend
        ' calls below go through it.
        If (CommonFunctions1.OBJMilestonesTemp Is Nothing) Then CommonFunctions1.GetMilestones()

        ' The Case labels are the forms this value must take after FixedUpText.
        ' CBsymbology_SelectedIndexChanged saves the combo text through the same function, so both
        ' paths reach this Select in the same shape.
        MPCWizMain.WizardSymbologyType = CommonFunctions1.FixedUpText(CommonFunctions1.Getregistrysetting("wizardsymbologytype", "ganttbars-current"))
        CommonFunctions1.showmessage(MPCWizMain.WizardSymbologyType & "1LoadTemplateForWizardAndApplySettings")
        ' Only the two standard Gantt types show the numbered-variant picker (Updownsymbologyset
        ' with Label1). The two custom types show BTNOptionalSymbols instead, and every other
        ' listed type hides all three.
        Select Case MPCWizMain.WizardSymbologyType
            Case "ganttbars-current"
                tempfilename = "ganttwizard.mlq"
                CBsymbology.Text = "Gantt bars - Current"
                Updownsymbologyset.Show()
                Label1.Show()
                BTNOptionalSymbols.Hide()
            Case "ganttbars-currentandbaseline"
                tempfilename = "ganttplusbaselinewizard.mlq"
                CBsymbology.Text = "Gantt bars - Current and Baseline"
                ' The baseline flag is set and saved only in this branch; no other branch clears
                ' it.
                MPCWizMain.iShowBaseline = 1
                CommonFunctions1.Saveregistrysetting("ishowbaseline", "1")
                Updownsymbologyset.Show()
                Label1.Show()
                BTNOptionalSymbols.Hide()

            Case "ganttbars-customsymbology2"
                CBsymbology.Text = "Gantt bars - Custom Symbology 2"
                BTNOptionalSymbols.Show()
                Updownsymbologyset.Hide()
                Label1.Hide()
                tempfilename = "ganttcustomwizard2.mlq"
            Case "ganttbars-customsymbology"
                CBsymbology.Text = "Gantt bars - Custom Symbology"
                BTNOptionalSymbols.Show()
                Updownsymbologyset.Hide()
                Label1.Hide()
                tempfilename = "ganttcustomwizard.mlq"
            Case "ganttbars-compactsequential"
                CBsymbology.Text = "Gantt bars - Compact Sequential"
                tempfilename = "CompactSequentialTasksWizard.mlq"
                Updownsymbologyset.Hide()
                Label1.Hide()
                BTNOptionalSymbols.Hide()
            Case "ganttbars-spacesaver"
                CBsymbology.Text = "Gantt bars - SpaceSaver"
                tempfilename = "SpaceSaverWizard.mlq"
                Updownsymbologyset.Hide()
                Label1.Hide()
                BTNOptionalSymbols.Hide()
            Case "milestones-condensedfinishdates"
                CBsymbology.Text = "Milestones - Condensed Finish Dates"
                tempfilename = "CondensedFinishDatesWizard.mlq"
                Updownsymbologyset.Hide()
                Label1.Hide()
                BTNOptionalSymbols.Hide()

            ' Both spellings are accepted, and the type is rewritten to the short form, so the
            ' registry write below stores "finishdates".
            Case "milestones-finishdates", "finishdates"
                CBsymbology.Text = "Milestones - Finish Dates"
                tempfilename = "FinishDates.mlq"
                MPCWizMain.WizardSymbologyType = "finishdates"
                Updownsymbologyset.Hide()
                Label1.Hide()
                BTNOptionalSymbols.Hide()
            Case "milestones-finishandbaseline"
                CBsymbology.Text = "Milestones - Finish and Baseline"
                tempfilename = "FinishDatesplusBaselineWizard.mlq"
                Updownsymbologyset.Hide()
                Label1.Hide()
                BTNOptionalSymbols.Hide()
            Case "milestones-finishdatesrolleduptosummarylevel"
                CBsymbology.Text = "Milestones - Finish Dates Rolled Up to Summary Level"
                tempfilename = "finishdatesrolledup.mlq"
                Updownsymbologyset.Hide()
                Label1.Hide()
                BTNOptionalSymbols.Hide()
            Case "summary-presentationtimeline"
                CBsymbology.Text = "Summary - Presentation Timeline"
                tempfilename = "presentationtimelinewizard.mlq"
                Updownsymbologyset.Hide()
                Label1.Hide()
                BTNOptionalSymbols.Hide()

        End Select

        Try
            ' The template path is sysfolder & "msp\" & name, so sysfolder needs a trailing
            ' separator; with the default, "C:\" & "msp\" & "FinishDates.mlq" gives
            ' "C:\msp\FinishDates.mlq".
            MPCWizMain.sysfolder = CommonFunctions1.Getregistrysetting("sysfolder", "C:\")
            CommonFunctions1.showmessage(MPCWizMain.WizardSymbologyType & "2LoadTemplateForWizardAndApplySettings")
            ' Saves type, template name and WhichMain together so that later registry reads see
            ' the same choice this method just applied.
            CommonFunctions1.Saveregistrysetting("wizardsymbologytype", MPCWizMain.WizardSymbologyType)

            CommonFunctions1.Saveregistrysetting("symbologytemplatename", tempfilename)
            CommonFunctions1.Saveregistrysetting("whichmain", MPCWizMain.WhichMain)

            CommonFunctions1.showmessage(MPCWizMain.WizardSymbologyType & "3LoadTemplateForWizardAndApplySettings")
            MPCWizMain.standardtemplatesfolder = CommonFunctions1.OBJMilestonesTemp.getstandardtemplatesfolder()

            CommonFunctions1.showmessage("LoadTemplateForWizardAndApplySettings 4")
            MPCWizMain.templatefilename = MPCWizMain.sysfolder & "msp\" & tempfilename
            CommonFunctions1.showmessage("LoadTemplateForWizardAndApplySettings 5" & MPCWizMain.templatefilename)

            ' The loader's string result is converted with SmartStringToInt, with 0 as the
            ' fallback value.
            istatus = CommonFunctions1.SmartStringToInt(CommonFunctions1.OBJMilestonesTemp.LoadFileAsTemplate(MPCWizMain.templatefilename), 0)
            CommonFunctions1.showmessage("LoadTemplateForWizardAndApplySettings 6" & MPCWizMain.templatefilename)

            ' A stored 0 gives a legend height of 0; any other value gives 0.7.
            MPCWizMain.iShowLegend = CommonFunctions1.Getregistrysettinginteger("ishowlegend", "0")
            If (MPCWizMain.iShowLegend = 0) Then
                CommonFunctions1.OBJMilestonesTemp.setlegendheight(0.0#)
            Else
                CommonFunctions1.OBJMilestonesTemp.setlegendheight(0.7)
            End If
            CommonFunctions1.showmessage("LoadTemplateForWizardAndApplySettings 7" & MPCWizMain.templatefilename)


            ' Runs after the template load and legend setting, so it acts on the template that was
            ' just loaded.
            MPCMilesPCAux.Setfontandsymbolsizes()


            ' An empty type only enables the optional-symbols button; its visibility is left as
            ' the Select set it.
            If MPCWizMain.WizardSymbologyType = "" Then
                BTNOptionalSymbols.Enabled = True
            End If
        Catch ex As Exception
            ' Any exception in the load-and-save sequence is logged under code E1 and swallowed,
            ' so the controls keep the state the Select gave them.
            CommonFunctions1.Logerrormessage("E1", "LoadTemplateForWizardAndApplySettings")
        End Try
    End Sub
    ''' <summary>
    ''' Clears the initialized flag first, so the guarded combo and up-down handlers ignore changes
    ''' made while the form is filled. The flag is raised again near the end of this handler.
    ''' </summary>
    Private Sub FormChooseSymbology_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load

        Dim txtisectionwidthinches, istartoptionalsymbols As Integer
        MPCWizMain.bChooseSymbologyInitialized = False
        CommonFunctions1.Logthis("1", "FormChooseSymbology_Load")
        If MPCWizMain.WhichMain = "wizard" Then
            LoadTemplateForWizardAndApplySettings()
        End If
        CommonFunctions1.Logthis("2", "FormChooseSymbology_Load")
        ' Hides the button, then shows it again only for the four custom type names, including
        ' "ganttbars-custom" and "ganttbars-custom2", which the Select in
        ' LoadTemplateForWizardAndApplySettings has no Case for.
        BTNOptionalSymbols.Hide()
        CommonFunctions1.Logthis("3", "FormChooseSymbology_Load")
        If MPCWizMain.WizardSymbologyType = "ganttbars-custom" Or MPCWizMain.WizardSymbologyType = "ganttbars-customsymbology" Or MPCWizMain.WizardSymbologyType = "ganttbars-customsymbology2" Or MPCWizMain.WizardSymbologyType = "ganttbars-custom2" Then
            BTNOptionalSymbols.Show()
        End If
        CommonFunctions1.Logthis("4", "FormChooseSymbology_Load")
        MPCWizFns.MoveTheForm(Me)
        CommonFunctions1.Logthis("5", "FormChooseSymbology_Load")
        ' Entries differ from the texts set in LoadTemplateForWizardAndApplySettings only in
        ' letter case, for example "Gantt bars - current" versus "Gantt bars - Current".
        CBsymbology.Items.Clear()
        CBsymbology.Items.Add("Gantt bars - current")
        CBsymbology.Items.Add("Gantt bars - current and baseline")
        CBsymbology.Items.Add("Gantt bars - compact sequential")
        CBsymbology.Items.Add("Gantt bars - spacesaver")
        CBsymbology.Items.Add("Gantt bars - custom symbology")
        CBsymbology.Items.Add("Gantt bars - custom symbology 2")
        CBsymbology.Items.Add("Milestones - condensed finish dates")
        CBsymbology.Items.Add("Milestones - finish dates")
        CBsymbology.Items.Add("Milestones - finish and baseline")
        CBsymbology.Items.Add("Milestones - finish dates rolled up to summary level")
        CBsymbology.Items.Add("Summary - presentation timeline")
        MPCWizMain.fnname = "frmChooseSymbology_Load"
        CommonFunctions1.Logthis("6", "frmChooseSymbology_Load")
        MPCWizMain.fnname = "load choosesymbology"
        ' Keeps the current value in a local and zeroes the shared field until it is reloaded from
        ' the registry further down.
        txtisectionwidthinches = MPCWizMain.iOptionalSymbology
        MPCWizMain.iOptionalSymbology = 0
        CommonFunctions1.Logthis("7", "FormChooseSymbology_Load")
        ' Fills slots 1 to 10 of three parallel arrays from keys with the index appended, for
        ' example "ganttoptionalSymbolText3", "GanttOptionalSymbolsType3" and
        ' "GanttOptionalSymbolsField3". Defaults are "none", 1 and "none"; slot 0 is not touched.
        For i As Integer = 1 To 10
            CommonFunctions1.tempstring = "ganttoptionalSymbolText" & i
            MPCWizMain.ganttoptionalSymbolText(i) = CommonFunctions1.Getregistrysetting(CommonFunctions1.tempstring, "none")

            CommonFunctions1.tempstring = "GanttOptionalSymbolsType" & i
            MPCWizMain.ganttoptionalsymbolstype(i) = CommonFunctions1.Getregistrysettinginteger(CommonFunctions1.tempstring, "1")

            CommonFunctions1.tempstring = "GanttOptionalSymbolsField" & i
            MPCWizMain.ganttoptionalsymbolsField(i) = CommonFunctions1.Getregistrysetting(CommonFunctions1.tempstring, "none")
        Next
        CommonFunctions1.Logthis("8", "FormChooseSymbology_Load")
        MPCWizMain.ganttoptionalsymbolsdatestatusfield = CommonFunctions1.Getregistrysetting("ganttoptionalsymbolsdatestatusfield", "none")
        MPCWizMain.ganttoptionalsymbolsnumericstatusfield = CommonFunctions1.Getregistrysetting("ganttoptionalsymbolsnumericstatusfield", "none")
        ' Five optional-bar flags, each defaulting to 0 when no registry value exists.
        For i As Integer = 1 To 5
            CommonFunctions1.tempstring = "GanttShowOptionalBar" & i
            MPCWizMain.GanttShowOptionalBar(i) = CommonFunctions1.Getregistrysettinginteger(CommonFunctions1.tempstring, "0")
        Next
        istartoptionalsymbols = 0

        MPCWizMain.iOptionalSymbology = CommonFunctions1.Getregistrysettinginteger("optionalsymbology", "0")
        ' From here on the change handlers respond. The template and preview flags are set before
        ' updatepic is called with this form.
        MPCWizMain.bChooseSymbologyInitialized = True
        CommonFunctions1.bNeedToGetTemplate = True
        MPCWizMain.bNeedtoShowPreview = True

        CommonFunctions1.updatepic(Me)
    End Sub
    ''' <summary>
    ''' For "ganttbars-current" and "ganttbars-currentandbaseline", loads the numbered template
    ''' variant chosen by the up-down control, clamped to 1..20, and then refreshes the shared form
    ''' instance. Example: value 3 with "ganttbars-current" loads "Ganttwizard3.mlq"; value 25 is
    ''' clamped to 20. It sets maxsymbologychoices before the initialization check, and HandleNext
    ''' uses that value as its upper bound.
    ''' </summary>
    Public Sub Showsymbologypic()
        Dim rowctr As Integer
        Dim tempfilename As Object
        MPCWizMain.fnname = "showsymbologypic"
        MPCWizMain.maxsymbologychoices = 20

        ' Before Load finishes, only the limit above is set; nothing is loaded or refreshed.
        If MPCWizMain.bChooseSymbologyInitialized = False Then
            Exit Sub
        End If
        MPCWizMain.fnname = "showsymbologypic"

        CommonFunctions1.Logthis("1", "showsymbologypic")

        ' The clamped value is also stored as WhichSymbologyToolbox, replacing the raw value any
        ' caller stored.
        rowctr = CInt(Updownsymbologyset.Value)
        If rowctr < 1 Then
            rowctr = 1
        End If
        If rowctr > MPCWizMain.maxsymbologychoices Then
            rowctr = MPCWizMain.maxsymbologychoices
        End If

        MPCWizMain.WhichSymbologyToolbox = rowctr


        ' Compares with LCase, so the letter case of the stored type does not matter here, unlike
        ' the exact Case matching in LoadTemplateForWizardAndApplySettings.
        If LCase(MPCWizMain.WizardSymbologyType) = "ganttbars-current" Then
            ' Str puts a leading space before a positive number (Str(3) is " 3"), which Trim
            ' removes to give "Ganttwizard3.mlq".
            tempfilename = "Ganttwizard" & Trim(Str(rowctr)) & ".mlq"
            MPCWizMain.templatefilename = MPCWizMain.sysfolder & "msp\" & tempfilename
            Dim iCfBx As Object = CommonFunctions1.SmartStringToInt(CommonFunctions1.OBJMilestonesTemp.LoadFileAsTemplate(MPCWizMain.templatefilename), 0)

        End If
        If LCase(MPCWizMain.WizardSymbologyType) = "ganttbars-currentandbaseline" Then
            tempfilename = "Ganttplusbaselinewizard" & Trim(Str(rowctr)) & ".mlq"
            MPCWizMain.templatefilename = MPCWizMain.sysfolder & "msp\" & tempfilename

            Dim iCfBx As Object = CommonFunctions1.SmartStringToInt(CommonFunctions1.OBJMilestonesTemp.LoadFileAsTemplate(MPCWizMain.templatefilename), 0)
        End If

        ' For the current-only Gantt type, the baseline is hidden after the variant loads, so the
        ' setting applies to the template just loaded.
        If LCase(MPCWizMain.WizardSymbologyType) = "ganttbars-current" Then
            CommonFunctions1.OBJMilestonesTemp.setmiscproperty("Hidebaseline", 1)
        End If
        Dim bgottoolbox As Object = True
        ' The template was loaded above, so the refresh is told not to fetch it again.
        CommonFunctions1.bNeedToGetTemplate = False
        CommonFunctions1.updatepic(CommonFunctions1.FormWizardChooseSymbologyx)
    End Sub
    ''' <summary>
    ''' Custom symbology 2 opens the optional-symbology form; any other type that shows this button
    ''' opens the custom-constructs form.
    ''' </summary>
    Private Sub BTNOptionalSymbols_Click(sender As Object, e As EventArgs) Handles BTNOptionalSymbols.Click
        If (MPCWizMain.WizardSymbologyType = "ganttbars-customsymbology2") Then
            MPCWizFns.Shownewform(CommonFunctions1.FormOptionalSymbologyx, Me)
        Else
            MPCWizFns.Shownewform(CommonFunctions1.FormCustomConstructsx, Me)
        End If

    End Sub

    ''' <summary>
    ''' A new selection resets critical-tasks-red to 1 and sets the color theme combo to "none" once
    ''' that page has been initialized. It resets the variant picker to 1 and saves the combo text
    ''' as both ptemplatename and WizardSymbologyType. In wizard mode the template is reloaded at
    ''' once; otherwise bNeedToGetTemplate stays raised so the template is fetched later.
    ''' </summary>
    Private Sub CBsymbology_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBsymbology.SelectedIndexChanged
        If MPCWizMain.bChooseSymbologyInitialized = False Then
            Exit Sub
        End If
        CommonFunctions1.showmessage(" 1 wizardsymbologytype: " & MPCWizMain.WizardSymbologyType)
        If MPCWizMain.bFinalOptions2Initialized = True Then
            CommonFunctions1.FormWizardColorThemex.CBcolortheme.Text = "none"

        End If
        MPCWizMain.icriticaltasksRed = 1
        CommonFunctions1.Saveregistrysetting("icriticaltasksRed", "1")
        ' If the value was not already 1, this raises Updownsymbologyset_ValueChanged. That
        ' handler runs while WizardSymbologyType still holds the previous type, because the new
        ' type is only read inside LoadTemplateForWizardAndApplySettings.
        Updownsymbologyset.Value = 1
        CommonFunctions1.Saveregistrysetting("ptemplatename", CommonFunctions1.FixedUpText(CBsymbology.Text))
        CommonFunctions1.Saveregistrysetting("WizardSymbologyType", CommonFunctions1.FixedUpText(CBsymbology.Text))
        If MPCWizMain.WhichMain = "wizard" Then
            CommonFunctions1.showmessage("whichmain=wizard CBsymbology_SelectedIndexChanged")
            LoadTemplateForWizardAndApplySettings()
            CommonFunctions1.showmessage("updatepic CBsymbology_SelectedIndexChanged")
            CommonFunctions1.showmessage("after updatepic CBsymbology_SelectedIndexChanged")
            CommonFunctions1.bNeedToGetTemplate = False
        Else
            CommonFunctions1.bNeedToGetTemplate = True
        End If
        CommonFunctions1.bNeedToUpdatePreview = True
        CommonFunctions1.updatepic(CommonFunctions1.FormWizardChooseSymbologyx)
    End Sub


    ''' <summary>
    ''' Stores the chosen variant index, saves it, marks the preview for updating, and reloads
    ''' through Showsymbologypic. When the form is visible, the first Showsymbologypic call has
    ''' already clamped WhichSymbologyToolbox to 1..maxsymbologychoices before it is saved.
    ''' </summary>
    Private Sub Updownsymbologyset_ValueChanged(sender As System.Object, e As System.EventArgs) Handles Updownsymbologyset.ValueChanged
        If MPCWizMain.bChooseSymbologyInitialized = False Then
            Exit Sub
        End If

        MPCWizMain.WhichSymbologyToolbox = CInt(Updownsymbologyset.Value)
        If Me.Visible Then
            Showsymbologypic()
        End If
        CommonFunctions1.Saveregistrysetting("WhichSymbologyToolbox", CStr(MPCWizMain.WhichSymbologyToolbox))
        CommonFunctions1.bNeedToUpdatePreview = True

        Showsymbologypic()
    End Sub

    Private Sub HandleHelp()
        MPCWizFns.Showthehelp(Me)
    End Sub

    ''' <summary>
    ''' On first display, forces both a template fetch and a preview update, then puts focus on the
    ''' symbology combo.
    ''' </summary>
    Private Sub FormWizardChooseSymbology_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        CommonFunctions1.bNeedToGetTemplate = True
        CommonFunctions1.bNeedToUpdatePreview = True
        CommonFunctions1.updatepic(CommonFunctions1.FormWizardChooseSymbologyx)
        CBsymbology.Select()
    End Sub
    Private Sub TXTFinish_Click(sender As Object, e As EventArgs)
        CommonFunctions1.HandleFinish()
    End Sub
    ''' <summary>
    ''' Hides the form before HandleUserCancel, like the WIZCANCELBUTTON handler, but without saving
    ''' the form position.
    ''' </summary>
    Private Sub TXTCancel_Click(sender As Object, e As EventArgs)
        Me.Hide()
        CommonFunctions1.HandleUserCancel()
    End Sub

    Private Sub TXTHelp_Click(sender As Object, e As EventArgs)
        HandleHelp()
    End Sub

    ''' <summary>
    ''' An out-of-range variant index becomes the maximum rather than 1; for example 0 becomes 20
    ''' once Showsymbologypic has set the limit. The space-saver type goes to the column chooser,
    ''' and every other type goes to the symbology options page. The next form is shown before this
    ''' one is hidden.
    ''' </summary>
    Private Sub HandleNext()
        MPCWizMain.fnname = "frmChooseSymbology_NextButton_Click"
        CommonFunctions1.Logthis("1", "frmChooseSymbology_NextButton_Click")
        If MPCWizMain.bChooseSymbologyInitialized = False Then Exit Sub

        MPCWizMain.WhichSymbologyToolbox = CInt(Updownsymbologyset.Value)
        If MPCWizMain.WhichSymbologyToolbox < 1 Or MPCWizMain.WhichSymbologyToolbox > MPCWizMain.maxsymbologychoices Then MPCWizMain.WhichSymbologyToolbox = MPCWizMain.maxsymbologychoices
        If (MPCWizMain.WizardSymbologyType = "ganttbars-spacesaver") Then
            MPCWizFns.Shownewform(CommonFunctions1.FormWizardChooseColumnsx, Me)
        Else
            MPCWizFns.Shownewform(CommonFunctions1.FormWizardSymbologyOptionsx, Me)
        End If
        Me.Hide()

        ' Control setup for the next page runs after navigation has happened, and any exception it
        ' raises is discarded.
        Try
            MPCWizFns.SetControlsForWizard()
            CommonFunctions1.FormWizardSymbologyOptionsx.SetControlsOnorOff()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BACKBUTTON_Click(sender As Object, e As EventArgs)
        MPCWizFns.Shownewform(CommonFunctions1.FormMainWindowx, Me)
    End Sub

    ''' <summary>
    ''' Saves the form position before hiding, then hands off to the shared cancel handling.
    ''' </summary>
    Private Sub CANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        MPCWizFns.updateposition(Me)
        Me.Hide()
        CommonFunctions1.HandleUserCancel()
    End Sub

    ''' <summary>
    ''' Same order as cancel: save position, hide, then run the shared finish handling.
    ''' </summary>
    Private Sub FINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click
        MPCWizFns.updateposition(Me)
        Me.Hide()
        CommonFunctions1.HandleFinish()
    End Sub

    Private Sub HELPBUTTON_Click(sender As Object, e As EventArgs)
        HandleHelp()
    End Sub

    Private Sub NEXTBUTTON_Click(sender As Object, e As EventArgs) Handles WIZNEXTBUTTON.Click
        MPCWizFns.updateposition(Me)
        HandleNext()
    End Sub

    ''' <summary>
    ''' Clears the preview-update flag before refreshing, then moves the form back into its
    ''' placement.
    ''' </summary>
    Private Sub FormWizardChooseSymbology_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        CommonFunctions1.bNeedToUpdatePreview = False
        CommonFunctions1.updatepic(CommonFunctions1.FormWizardChooseSymbologyx)
        MPCWizFns.MoveTheForm(Me)
    End Sub

    ''' <summary>
    ''' Reports every move so the shared code keeps track of the form position.
    ''' </summary>
    Private Sub FormWizardChooseSymbology_Move(sender As Object, e As EventArgs) Handles Me.Move
        MPCWizFns.formmoved(Me)
    End Sub

    ''' <summary>
    ''' Shows the main window form first, then hides this one.
    ''' </summary>
    Private Sub WIZBACKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZBACKBUTTON.Click
        MPCWizFns.Shownewform(CommonFunctions1.FormMainWindowx, Me)
        Me.Hide()
    End Sub
End Class
