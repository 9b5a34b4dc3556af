' Drives a wizard page where the user picks one of eleven coded layouts and sets the fields, code
' length, colors and optional template that layout needs. Load fills the combo boxes, restores
' stored values through the Getregistrysetting helpers, then calls SetCodedControls.
' SetCodedControls first disables most controls and then re-enables, by the shared ptemplatename,
' only those the chosen layout uses. A layout change rewrites and saves ptemplatename, reruns
' SetCodedControls and raises bNeedToUpdatePreview and bNeedToGetTemplate before updatepic. Next
' and Finish copy the controls back into shared variables through GetDrSettings before routing on.
' bCodedInitialized stays False for all of Load, so handlers that test it ignore the control
' changes Load makes.
Imports System.Runtime.InteropServices
Public Class FormWizardCodedMain
    ''' <summary>
    ''' The alias HtmlHelpA binds the ANSI export of the Windows HTML Help control, so pszFile is
    ''' marshalled as an ANSI string and dwData is passed by reference.
    ''' </summary>
    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByRef dwData As Double) As Integer
    ''' <summary>
    ''' HH_DISPLAY_TOPIC and HH_HELP_CONTEXT are HTML Help command values meant for the uCommand
    ''' argument of HtmlHelp.
    ''' </summary>
    Private Const HH_DISPLAY_TOPIC As Integer = 0
    Private Const HH_HELP_CONTEXT As Integer = 15

    Dim lastvalue As Integer
    Dim initialscrollvalue, currentscrollvalue As Integer
    Dim newformtoshow As Form

    ''' <summary>
    ''' Reads the stored template name, default basicgantt, into MPCWizMain.ptemplatename rather
    ''' than reading the combo. CBcodedtype_SelectedIndexChanged saves that key on every layout
    ''' change, so the stored name follows the current choice. codedsymbolsandbars2 opens the 2x
    ''' definitions page. Every other name opens the 3x page. This page hides itself only after
    ''' Shownewform has been called for the next one.
    ''' </summary>
    Private Sub BTNSetColors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BTNSetColors.Click
        Const Section As String = "ptemplatename"
        Const DefaultSetting As String = "basicgantt"
        MPCWizMain.ptemplatename = Getregistrysetting(Section, DefaultSetting)
        Select Case MPCWizMain.ptemplatename
            Case "codedsymbolsandbars2"
                ' SetUpTemplateSymbols runs before Shownewform, so the 2x page opens with its
                ' symbols already prepared.
                FormCodeDefinitions2x.SetUpTemplateSymbols()
                Shownewform(FormCodeDefinitions2x, Me)

            Case Else
                Shownewform(FormCodeDefinitions3x, Me)

        End Select


        Me.Hide()

    End Sub

    Private Sub FormCoded_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Builds the page in a fixed order. It fills the lists, resets the custom-template flag, adds
    ''' enterprise fields, restores stored settings, clamps the code length, then loads the template
    ''' and marks the page initialized. Until the end, bCodedInitialized is False, so the Text and
    ''' Checked assignments made here leave the guarded handlers idle. Those handlers would
    ''' otherwise save settings and reload templates.
    ''' </summary>
    Private Sub FormCoded_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        MoveTheForm(Me)
        CBcodedtype.Items.Clear()
        Logthis("loadingcoded  ", "1")

        ' The eleven layouts offered here are the same eleven handled by name in SetCodedControls,
        ' HandleHelp and SetComboboxCaptionTextandHelpTopicsCoded.
        CBcodedtype.Items.Add("Coded Finish Dates")
        CBcodedtype.Items.Add("Birds on the Wire")


        CBcodedtype.Items.Add("Coded Gantt Bars")
        CBcodedtype.Items.Add("Coded Gantt Chart")
        CBcodedtype.Items.Add("Coded Outlined")
        CBcodedtype.Items.Add("Coded Symbols And Bars")

        CBcodedtype.Items.Add("Coded Presentation Timeline")
        CBcodedtype.Items.Add("Coded Symbols And Bars 2")
        CBcodedtype.Items.Add("Coded Symbols")
        CBcodedtype.Items.Add("Coded Symbols With Slips")
        CBcodedtype.Items.Add("Dynamic Rollup")
        Logthis("loadingcoded  ", "1")

        ' Both symbol text combos get the same field list from the shared FieldArrayList through
        ' setupcombobox.
        setupcombobox(CBfinishSymbolText, FieldArrayList)
        setupcombobox(CBSymbolNote, FieldArrayList)

        ' CurrentCodesGetSet is called with 1 while the page is set up, here and in
        ' SetCodedControls, and with 2 in HandleCodedFinish before settings are written back.
        Call CurrentCodesGetSet(1)
        ' The custom-template flag is reset in memory and in the stored setting on every load, so
        ' a template picked in an earlier visit is not carried over; the checkbox is cleared to
        ' match.
        IusingCustomCodedTemplate = 0
        Dim sSection As String = "IusingCustomCodedTemplate"
        Dim SDefault As String = CStr(0)

        Dim icount, itemp As Integer
        Dim sKey As String

        Saveregistrysetting(sSection, SDefault)
        ' If the box was checked, this assignment raises CHKUseCustomTemplate_CheckedChanged_1.
        ' That handler does not test bCodedInitialized, so during Load it saves the flag and may
        ' call LoadTemplate2.
        CHKUseCustomTemplate.Checked = False
        ' Set False before any control value is assigned below; it becomes True only after
        ' LoadTemplate2 near the end of Load.
        bCodedInitialized = False

        fnname = "frmCoded_CodedSummary_Load"
        ' EnterpriseNumberFieldNames is read from index 1 to nEnterpriseNumberFields, so it is
        ' one-based. An exception while adding, such as an index past the array end, ends the loop
        ' without a log entry. The entries already added remain.
        If nEnterpriseNumberFields > 0 Then
            Try
                For icount = 1 To nEnterpriseNumberFields
                    CBMilestonesRow.Items.Add(EnterpriseNumberFieldNames(icount))
                    CBsymbologyfield.Items.Add(EnterpriseNumberFieldNames(icount))
                    CBToolboxrow.Items.Add(EnterpriseNumberFieldNames(icount))
                Next
            Catch ex As Exception

            End Try

        End If
        Logthis("loadingcoded  ", "2")

        ' These two values are read again in the Try block below and once more by SetDrSettings,
        ' which runs later in Load, so the value SetDrSettings reads is the one the combos end up
        ' showing. The title default is none here but text1 in SetDrSettings.
        sSection = "CodeFieldforDynamicRollup"
        sDefault = "text1"
        CodeFieldforDynamicRollup = Getregistrysetting(sSection, sDefault)

        sSection = "TitlefieldforCodedSymbolsAndBars"
        sDefault = "none"
        TitleFieldForCodedSymbolsAndBars = Getregistrysetting(sSection, sDefault)


        ' Hidden here, then made visible again by the SetCodedControls call a few lines down.
        CBMilestonesRow.Visible = False

        IusingCustomCodedTemplate = 0

        Call SetCodedControls()
        ' Snapshot of ptemplatename taken before the combo text is assigned; the six-layout test
        ' below uses this copy.
        Dim loadthischeck As String = ptemplatename
        Logthis("loading   template" & ptemplatename, "loading CodeD ")
        Dim showthis As String
        ' GetFullUpperCaseText is given the stored name and a caption fallback, and its result
        ' becomes the visible combo text; while bCodedInitialized is False, any
        ' SelectedIndexChanged this raises returns at once.
        showthis = GetFullUpperCaseText(ptemplatename, "Coded Presentation Timeline")
        CBcodedtype.Text = showthis

        ' The type combo is locked or unlocked only for these six layouts, and it is locked when
        ' WhichMain is customtemplate. The string comparison is evaluated first and its Boolean
        ' result is compared with True. For the other five layouts, Enabled is left as it was.
        If loadthischeck = "codedpresentationtimeline" Or loadthischeck = "birdsonthewire" Or loadthischeck = "codedganttchart" Or loadthischeck = "codedfinishdates" Or loadthischeck = "dynamicrollup" Or loadthischeck = "codedganttbars" Then

            If WhichMain = "customtemplate" = True Then
                CBcodedtype.Enabled = False
            Else
                CBcodedtype.Enabled = True
            End If
        End If

        Try
            ' A stored length outside 3 to 20 is replaced by 4 before it reaches Updownlength; for
            ' example 25 or 0 both become 4. If the spinner's own range is narrower, the
            ' assignment throws and E1 is logged. SetDrSettings later clamps the same range to 3,
            ' and its value is the one left in the spinner.
            If CompareCodeLength > 20 Or CompareCodeLength < 3 Then
                CompareCodeLength = 4

            End If
            Updownlength.Value = CompareCodeLength

        Catch ex As Exception
            Logerrormessage("E1", "frmcoded_load")
        End Try
        Logthis("loadingcoded  ", "3")
        Try
            ' Fifteen color slots, codedcolor(1) to codedcolor(15), come from keys codedcolor1 to
            ' codedcolor15. Slot 0 is not loaded. A failure on one slot skips the remaining slots
            ' and logs E2.
            For itemp = 1 To 15
                sKey = "codedcolor" & CStr(itemp)
                codedcolor(itemp) = Getregistrysettinginteger(sKey, "255,255,255")

            Next itemp
        Catch ex As Exception
            Logerrormessage("E2", "frmcoded_load")
        End Try

        iShowNotesOnSchedule = SetCheckBoxValue(CHKShowNotesOnSchedule, "iShowNotesOnSchedule")


        Try

            ' Re-reads the rollup code field, symbol text, status field, the six drop-down fields,
            ' column heading, bar flag and the row, symbology, toolbox and title fields, each with
            ' its own default. Under-setting here is harmless because SetDrSettings reads most of
            ' them again.
            sSection = "CodeFieldforDynamicRollup"
            sDefault = "text1"
            CodeFieldforDynamicRollup = Getregistrysetting(sSection, sDefault)
            sSection = "StartSymbolTextLine1"
            sDefault = "name"
            StartSymbolTextLine1 = Getregistrysetting(sSection, sDefault)
            sSection = "FinishSymbolTextLine1"
            sDefault = "name"
            FinishSymbolTextLine1 = Getregistrysetting(sSection, sDefault)
            sSection = "codedsymbolsandbarsStatusField"
            sDefault = "date1"
            codedsymbolsandbarsStatusField = Getregistrysetting(sSection, sDefault)
            sSection = "codedsymbolsDropDown2"
            sDefault = "number1"
            codedsymbolsDropDown2 = Getregistrysetting(sSection, sDefault)
            sSection = "codedsymbolsDropDown3"
            sDefault = "number2"
            codedsymbolsDropDown3 = Getregistrysetting(sSection, sDefault)
            sSection = "codedsymbolsDropDown4"
            sDefault = "number3"
            codedsymbolsDropDown4 = Getregistrysetting(sSection, sDefault)
            sSection = "codedsymbolsDropDown5"
            sDefault = "number4"
            codedsymbolsDropDown5 = Getregistrysetting(sSection, sDefault)
            sSection = "codedsymbolsDropDown6"
            sDefault = "number5"
            codedsymbolsDropDown6 = Getregistrysetting(sSection, sDefault)
            sSection = "codedsymbolsDropDown7"
            sDefault = "number6"
            codedsymbolsDropDown7 = Getregistrysetting(sSection, sDefault)
            sSection = "codedsymbolscolumnheading"
            sDefault = "Projects"
            codedsymbolscolumnheading = Getregistrysetting(sSection, sDefault)
            sSection = "codedsymbolsShowBar"
            sDefault = "1"
            codedsymbolsShowBar = Getregistrysettinginteger(sSection, sDefault)
            sSection = "codedsymbolsandbarsrownumber"
            sDefault = "number1"
            codedsymbolsandbarsRowNumber = Getregistrysetting(sSection, sDefault)
            sSection = "codedsymbolsandbarsSymbology"
            sDefault = "number2"
            codedsymbolsandbarsSymbology = Getregistrysetting(sSection, sDefault)
            sSection = "codedsymbolsandbarstoolbox"
            sDefault = "number3"
            codedsymbolsandbarsToolbox = Getregistrysetting(sSection, sDefault)
            sSection = "TitleFieldForCodedSymbolsAndBars"
            sDefault = "none"
            TitleFieldForCodedSymbolsAndBars = Getregistrysetting(sSection, sDefault)
            'keep from getting old settings

            CBToolboxrow.Text = codedsymbolsandbarsToolbox
            ' These combo texts are assigned again at the end of Load, after CBTitleField and
            ' CBCodeField have been cleared and refilled in between.
            CBMilestonesRow.Text = codedsymbolsandbarsRowNumber
            CBsymbologyfield.Text = codedsymbolsandbarsSymbology
            CBCodeField.Text = CodeFieldforDynamicRollup
            CBTitleField.Text = TitleFieldForCodedSymbolsAndBars

        Catch ex As Exception
            Logerrormessage("E3", "frmcoded_load")
        End Try
        Logthis("loadingcoded  ", "4")
        Try
        Catch ex As Exception
            Logerrormessage("E4", "frmcoded_load")
        End Try

        Try



        Catch ex As Exception
            Logerrormessage("E5", "frmcoded_load")
        End Try

        Try

            ' SetDrSettings moves stored values into the shared variables and then into the
            ' controls. Setbaselineonoff then reloads iShowBaseline from the iShowBaseline key,
            ' default 1.
            SetDrSettings()
            Setbaselineonoff()
        Catch ex As Exception
            Logerrormessage("E6", "frmcoded_load")
        End Try


        Logthis("loadingcoded  ", "5")
        Try
            ' CBTitleField starts with none as its first entry, so the user can choose no title
            ' field; the numbered Text fields are appended further down.
            CBTitleField.Items.Clear()
            CBTitleField.Items.Add("none")
            CBCodeField.Items.Clear()

        Catch ex As Exception
            Logerrormessage("E7", "frmcoded_load")
        End Try

        Logthis("loadingcoded  ", "6")


        Logthis("adding to coded list", "load coded main")
        Try
            ' CBCodeField gets Number1 to Number20 here and Text1 to Text30 below, 50 entries in
            ' all. CBTitleField gets none plus Text1 to Text30, 31 entries.
            For icount = 1 To 20
                sKey = "Number" & CStr(icount)
                CBCodeField.Items.Add(sKey)
                Logthis("adding to coded list " & sKey, "load coded main")
            Next

        Catch ex As Exception
            Logerrormessage("E8", "frmcoded_load")
        End Try

        Logthis("loadingcoded  ", "7")
        sKey = ""
        For icount = 1 To 30

            sKey = "Text" & CStr(icount)
            CBCodeField.Items.Add(sKey)
            CBTitleField.Items.Add(sKey)
            Logthis("adding to coded list " & sKey, "load coded main")
        Next

        ' Final combo texts after all lists are filled, taken from the shared values SetDrSettings
        ' left. CBTitleField gets the raw stored text here, replacing the FixedUpText form
        ' SetDrSettings put there.
        CBToolboxrow.Text = codedsymbolsandbarsToolbox
        CBMilestonesRow.Text = codedsymbolsandbarsRowNumber
        CBsymbologyfield.Text = codedsymbolsandbarsSymbology
        CBCodeField.Text = CodeFieldforDynamicRollup
        CBTitleField.Text = TitleFieldForCodedSymbolsAndBars
        CBSymbolNote.Text = FinishSymbolNoteField
        CBCodeField.Text = CodeFieldforDynamicRollup
        CBTitleField.Text = TitleFieldForCodedSymbolsAndBars
        Logthis("loadingcoded  ", "7")
        ' LoadTemplate2 runs only when ptemplatename is longer than 5 characters, so an empty or
        ' short name skips it. Every layout name in this class passes; for example codedsymbols
        ' has 12 characters.
        If Len(ptemplatename) > 5 Then LoadTemplate2()

        ' From here on, the guarded handlers react to user changes. Both Need flags are raised
        ' before updatepic is called. SetCodedControls then runs a second time and reapplies the
        ' per-layout enabled states.
        bCodedInitialized = True
        bNeedToUpdatePreview = True
        bNeedToGetTemplate = True
        updatepic(Me)
        SetCodedControls()

    End Sub

    ''' <summary>
    ''' Works in two passes: it makes every layout control visible and disables all but a few, then
    ''' the Select Case on ptemplatename enables what that layout uses. A control not named in a
    ''' case keeps the state from the first pass, so a new control needs a default here and
    ''' exceptions per case. GetListOfCodedSavedSets and CurrentCodesGetSet(1) run both before and
    ''' after the Select.
    ''' </summary>
    Sub SetCodedControls()

        CustomTypeLabel.Visible = True
        CBcodedtype.Visible = True

        Call GetListOfCodedSavedSets()

        Call CurrentCodesGetSet(1)

        CHKbaseline.Visible = True

        CBCodeField.Visible = True
        CodeFieldLabel.Visible = True
        BTNGetTemplate.Visible = True
        Updownlength.Visible = True
        Lengthlabel.Visible = True

        CHKMatchingColors.Visible = True

        MilestonesRowLabel.Visible = True
        CBMilestonesRow.Visible = True
        BTNSetColors.Visible = True

        CHKSetIndBar.Visible = True
        CHKShowSummary.Visible = True

        CBTitleField.Visible = True
        TitleFieldLabel.Visible = True

        ToolboxRowLabel.Visible = True
        Symbologylabel.Visible = True
        CBsymbologyfield.Visible = True
        CBStatusDateField.Visible = True
        StatusDateFieldLabel.Visible = True


        CHKSetIndBar.Visible = True

        CBToolboxrow.Visible = True
        ToolboxRowLabel.Visible = True

        CBTitleField.Visible = True
        TitleFieldLabel.Visible = True

        CHKUseCustomTemplate.Visible = True

        FinishTextLabel.Visible = True
        CBfinishSymbolText.Visible = True

        CBSymbolNote.Visible = True

        LabelSymbolNote.Visible = True
        FinishTextLabel.Text = "Symbol Text"

        CHKShowNotesOnSchedule.Visible = True

        CustomTypeLabel.Visible = True
        CBcodedtype.Visible = True
        Logthis("ptemplatename is: " & ptemplatename, "setcodedcontrols")

        ' Default pass: everything is disabled except the symbol text and note controls, the notes
        ' checkbox, the colors button and Next. The cases below mostly turn controls back on, and
        ' a few turn some off again.
        CHKbaseline.Enabled = False

        CBCodeField.Enabled = False
        CodeFieldLabel.Enabled = False
        BTNGetTemplate.Enabled = False
        Updownlength.Enabled = False
        Lengthlabel.Enabled = False
        CHKMatchingColors.Enabled = False
        MilestonesRowLabel.Enabled = False
        CBMilestonesRow.Enabled = False
        BTNSetColors.Enabled = True
        CHKSetIndBar.Enabled = False
        CHKShowSummary.Enabled = False
        CBTitleField.Enabled = False
        TitleFieldLabel.Enabled = False

        ToolboxRowLabel.Enabled = False
        Symbologylabel.Enabled = False
        CBsymbologyfield.Enabled = False
        CBStatusDateField.Enabled = False
        StatusDateFieldLabel.Enabled = False
        CHKSetIndBar.Enabled = False

        CBToolboxrow.Enabled = False
        ToolboxRowLabel.Enabled = False

        CBTitleField.Enabled = False
        TitleFieldLabel.Enabled = False

        CHKUseCustomTemplate.Enabled = False

        FinishTextLabel.Enabled = True
        CBfinishSymbolText.Enabled = True

        CBSymbolNote.Enabled = True

        LabelSymbolNote.Enabled = True
        WIZNEXTBUTTON.Enabled = True
        FinishTextLabel.Text = "Symbol Text"

        CHKShowNotesOnSchedule.Enabled = True
        WIZNEXTBUTTON.Enabled = True
        Logthis("ptemplatename is: " & ptemplatename, "setcodedcontrols")

        ' The comparison is exact, so ptemplatename must already be in the lowercase joined form,
        ' such as codedganttchart; a caption like Coded Gantt Chart falls to Case Else.
        Select Case ptemplatename

            ' Only the code field and length are unlocked. The baseline checkbox shows
            ' iShowBaseline but stays disabled from the default pass.
            Case "codedsymbols"

                CBCodeField.Enabled = True
                CodeFieldLabel.Enabled = True

                Updownlength.Enabled = True
                Lengthlabel.Enabled = True
                Try

                    If iShowBaseline = 1 Then CHKbaseline.CheckState = CheckState.Checked Else CHKbaseline.CheckState = CheckState.Unchecked

                    CHKShowSummary.Enabled = False


                Catch ex As Exception
                    Logerrormessage("codedsymbols", "frmcoded_load")
                End Try

                WIZNEXTBUTTON.Enabled = True
            ' Showcodedtext(False) disables the five symbol text controls, then the notes checkbox
            ' and symbol text combo are re-enabled while the note combo stays disabled. The saved
            ' code sets are also reloaded inside this case.
            Case "codedsymbolsandbars2"

                Try

                    Showcodedtext(False)

                    Call GetListOfCodedSavedSets()

                    Call CurrentCodesGetSet(1)

                    CBSymbolNote.Enabled = False
                    FinishTextLabel.Enabled = False

                    CHKShowNotesOnSchedule.Enabled = True

                    CBCodeField.Enabled = True
                    CodeFieldLabel.Enabled = True
                    BTNGetTemplate.Enabled = True
                    Updownlength.Enabled = True
                    Lengthlabel.Enabled = True
                    BTNSetColors.Enabled = True
                    CBStatusDateField.Enabled = True
                    StatusDateFieldLabel.Enabled = True
                    CHKUseCustomTemplate.Enabled = True
                    CBCodeField.Text = CodeFieldforDynamicRollup
                    CBTitleField.Text = TitleFieldForCodedSymbolsAndBars
                    LabelSymbolNote.Visible = True
                    LabelSymbolNote.Visible = True
                    CBfinishSymbolText.Enabled = True
                    CBSymbolNote.Enabled = False
                    CBSymbolNote.Visible = True


                Catch ex As Exception
                    Logerrormessage("codedsymbolsandbars2", "frmcoded_load")
                End Try

            ' BTNGetTemplate is enabled early in this case and then follows
            ' IusingCustomCodedTemplate, which Load resets to 0, so after Load the button ends
            ' disabled until the user ticks the custom-template box.
            Case "codedoutlined"
                Try

                    Showcodedtext(False)


                    BTNGetTemplate.Enabled = True

                    Symbologylabel.Enabled = True
                    CBsymbologyfield.Enabled = True
                    CBStatusDateField.Enabled = True
                    StatusDateFieldLabel.Enabled = True

                    CBToolboxrow.Enabled = True
                    ToolboxRowLabel.Enabled = True

                    CHKUseCustomTemplate.Enabled = True

                    LabelSymbolNote.Visible = True
                    CBfinishSymbolText.Enabled = True

                    CBSymbolNote.Visible = True

                    If IusingCustomCodedTemplate = 1 Then BTNGetTemplate.Enabled = True Else BTNGetTemplate.Enabled = False
                Catch ex As Exception
                    Logerrormessage("codedoutlined", "frmcoded_load")
                End Try

            ' Forces iShowBaseline to 1 in memory only. Nothing is saved here, and HandleNext
            ' later replaces the value with the checkbox state.
            Case "codedsymbolswithslips"
                Try

                    Showcodedtext(False)
                    CBSymbolNote.Enabled = False
                    LabelSymbolNote.Enabled = False
                    CHKShowNotesOnSchedule.Enabled = False

                    CBCodeField.Enabled = True
                    CodeFieldLabel.Enabled = True
                    Updownlength.Enabled = True
                    Lengthlabel.Enabled = True
                    BTNSetColors.Enabled = True

                    iShowBaseline = 1

                    WIZNEXTBUTTON.Enabled = True
                Catch ex As Exception
                    Logerrormessage("codedsymbolswithslips", "frmcoded_load")
                End Try

            ' The only case that disables the colors button. The custom-template checkbox is set
            ' from IusingCustomCodedTemplate. If that changes its state,
            ' CHKUseCustomTemplate_CheckedChanged_1 runs and calls LoadTemplate2 for this layout.
            Case "codedsymbolsandbars"
                Try

                    Showcodedtext(False)
                    FinishTextLabel.Enabled = False
                    CBfinishSymbolText.Enabled = False
                    CBSymbolNote.Enabled = False
                    LabelSymbolNote.Enabled = False
                    WIZNEXTBUTTON.Enabled = False
                    CHKShowNotesOnSchedule.Enabled = False
                    WIZNEXTBUTTON.Enabled = True
                    StatusDateFieldLabel.Enabled = True

                    BTNGetTemplate.Enabled = True

                    MilestonesRowLabel.Enabled = True
                    CBMilestonesRow.Enabled = True

                    CBTitleField.Enabled = True
                    TitleFieldLabel.Enabled = True

                    ToolboxRowLabel.Enabled = True
                    Symbologylabel.Enabled = True
                    CBsymbologyfield.Enabled = True
                    CBStatusDateField.Enabled = True
                    StatusDateFieldLabel.Enabled = True

                    CBToolboxrow.Enabled = True
                    ToolboxRowLabel.Enabled = True

                    CBTitleField.Enabled = True
                    TitleFieldLabel.Enabled = True

                    CHKUseCustomTemplate.Enabled = True

                    BTNSetColors.Enabled = False
                    If IusingCustomCodedTemplate = 1 Then
                        CHKUseCustomTemplate.Checked = True
                        BTNGetTemplate.Enabled = True
                    Else
                        BTNGetTemplate.Enabled = False
                        CHKUseCustomTemplate.Checked = False
                    End If
                Catch ex As Exception
                    Logerrormessage("codedsymbolsandbars", "frmcoded_load")
                End Try

            ' Showcodedtext(True) enables all five symbol text controls. This case has no Try, so
            ' an exception here goes to the caller of SetCodedControls.
            Case "birdsonthewire"

                Showcodedtext(True)

                CBCodeField.Enabled = True
                LabelSymbolNote.Enabled = True
                CodeFieldLabel.Enabled = True

                CHKShowNotesOnSchedule.Enabled = True
                Updownlength.Enabled = True
                Lengthlabel.Enabled = True
                BTNSetColors.Enabled = True
                LabelSymbolNote.Visible = True

                CBfinishSymbolText.Enabled = True

                CBSymbolNote.Enabled = True

                CBSymbolNote.Visible = True

                CHKShowNotesOnSchedule.Visible = True
                CHKShowNotesOnSchedule.Enabled = True

            ' One of two cases, with codedganttchart, that let the user change the baseline
            ' checkbox; its check state is copied from iShowBaseline.
            Case "codedfinishdates"
                Try


                    Showcodedtext(False)

                    CHKbaseline.Enabled = True

                    CBCodeField.Enabled = True
                    CodeFieldLabel.Enabled = True
                    Updownlength.Enabled = True
                    Lengthlabel.Enabled = True
                    BTNSetColors.Enabled = True

                    If iShowBaseline = 1 Then CHKbaseline.CheckState = CheckState.Checked Else CHKbaseline.CheckState = CheckState.Unchecked

                    LabelSymbolNote.Visible = True

                    CBfinishSymbolText.Enabled = True

                    CBSymbolNote.Enabled = True

                    CBSymbolNote.Visible = True

                    CHKShowNotesOnSchedule.Visible = True
                    CHKShowNotesOnSchedule.Enabled = True
                Catch ex As Exception
                    Logerrormessage("codedfinishdates", "frmcoded_load")
                End Try

            ' Like birdsonthewire this case has no Try; it leaves the note combo at the state the
            ' default pass gave it.
            Case "codedpresentationtimeline"


                Showcodedtext(True)

                CBCodeField.Enabled = True
                CodeFieldLabel.Enabled = True
                Updownlength.Enabled = True
                Lengthlabel.Enabled = True
                BTNSetColors.Enabled = True

                LabelSymbolNote.Visible = True

                CBfinishSymbolText.Enabled = True

                CBSymbolNote.Visible = True
            ' The only case that enables the individual-bar and summary checkboxes. The lines
            ' after End Try run even if the block throws, and they re-enable the symbol text and
            ' note combos that Showcodedtext(False) disabled.
            Case "codedganttchart"
                Try


                    Showcodedtext(False)

                    CHKbaseline.Enabled = True

                    CBCodeField.Enabled = True
                    CodeFieldLabel.Enabled = True
                    Updownlength.Enabled = True
                    Lengthlabel.Enabled = True
                    BTNSetColors.Enabled = True

                    BTNSetColors.Enabled = True
                    CHKSetIndBar.Enabled = True
                    CHKShowSummary.Enabled = True
                    If iShowBaseline = 1 Then CHKbaseline.CheckState = CheckState.Checked Else CHKbaseline.CheckState = CheckState.Unchecked
                Catch ex As Exception
                    Logerrormessage("codedganttchart", "frmcoded_load")

                End Try
                LabelSymbolNote.Visible = True

                CBfinishSymbolText.Enabled = True

                CBSymbolNote.Enabled = True

                CBSymbolNote.Visible = True

            ' After Showcodedtext(False), only the two combos are re-enabled after End Try.
            ' FinishTextLabel, LabelSymbolNote and the notes checkbox stay disabled.
            Case "codedganttbars"
                Try
                    Showcodedtext(False)

                    CBCodeField.Enabled = True
                    CodeFieldLabel.Enabled = True
                    Updownlength.Enabled = True
                    Lengthlabel.Enabled = True
                    BTNSetColors.Enabled = True
                    CHKSetIndBar.Enabled = False
                    CHKbaseline.Enabled = False
                Catch ex As Exception
                    Logerrormessage("codedganttbars", "frmcoded_load")
                End Try

                LabelSymbolNote.Visible = True
                LabelSymbolNote.Visible = True

                CBfinishSymbolText.Enabled = True

                CBSymbolNote.Enabled = True

                CBSymbolNote.Visible = True
            ' The only case that enables the matching-colors checkbox. The note combo, its label
            ' and the notes checkbox are disabled right after Showcodedtext(True) enabled them,
            ' which leaves symbol text enabled.
            Case "dynamicrollup"

                Try
                    Showcodedtext(True)
                    CBSymbolNote.Enabled = False
                    CHKShowNotesOnSchedule.Enabled = False
                    LabelSymbolNote.Enabled = False
                    CHKMatchingColors.Enabled = True

                    CBCodeField.Enabled = True
                    CodeFieldLabel.Enabled = True
                    Updownlength.Enabled = True
                    Lengthlabel.Enabled = True
                    BTNSetColors.Enabled = True

                    BTNSetColors.Enabled = True
                Catch ex As Exception
                    Logerrormessage("dynamicrollup", "frmcoded_load")
                End Try

                LabelSymbolNote.Visible = True

                CBfinishSymbolText.Enabled = True

                CBSymbolNote.Visible = True


            ' Any name not listed above, including an empty one, keeps the default pass except for
            ' the colors button and note combo. The baseline, matching-colors and summary boxes
            ' are disabled again.
            Case Else
                Try
                    BTNSetColors.Enabled = True
                    BTNSetColors.Visible = True
                    CHKbaseline.Enabled = False
                    CHKMatchingColors.Enabled = False
                    CHKShowSummary.Enabled = False
                    LabelSymbolNote.Visible = True

                    CBfinishSymbolText.Enabled = True

                    CBSymbolNote.Enabled = True

                    CBSymbolNote.Visible = True
                Catch ex As Exception
                    Logerrormessage("else", "frmcoded_load")
                End Try

        End Select

        Call GetListOfCodedSavedSets()

        Call CurrentCodesGetSet(1)
    End Sub

    ''' <summary>
    ''' Switches the symbol text and note group together: both labels, both combos and the notes
    ''' checkbox get bshow. Callers in SetCodedControls then adjust single members, so those
    ''' adjustments must come after this call.
    ''' </summary>
    Public Sub Showcodedtext(ByVal bshow As Boolean)

        LabelSymbolNote.Enabled = bshow

        CBSymbolNote.Enabled = bshow
        CHKShowNotesOnSchedule.Enabled = bshow

        FinishTextLabel.Enabled = bshow

        CBfinishSymbolText.Enabled = bshow


    End Sub

    ''' <summary>
    ''' Maps the internal lowercase name to the caption shown in the combo and sets HelpTopicName.
    ''' birdsonthewire shares the presentation timeline topic. dynamicrollup maps to its own
    ''' caption and Dynamic Rollup topic.
    ''' </summary>
    Sub SetComboboxCaptionTextandHelpTopicsCoded()
        'start setting things up with the major type
        Dim sstring2 As String = ","
        Replace(ptemplatename, sstring2, "")
        ' ptemplatename is normalized by FixedUpText and written into the combo, then each case
        ' replaces it with the display caption and sets HelpTopicName. A name with no case leaves
        ' the normalized text showing and HelpTopicName unchanged. Assigning CBcodedtype.Text can
        ' raise CBcodedtype_SelectedIndexChanged when it changes the selected item.
        ptemplatename = FixedUpText(ptemplatename)
        CBcodedtype.Text = ptemplatename

        Select Case CBcodedtype.Text

            Case "codedfinishdates"
                CBcodedtype.Text = "Coded Finish Dates"
                HelpTopicName = "Microsoft_Project_Import_-_Coded_Finish_Dates.htm"

                Exit Sub
            Case "codedganttchart"
                CBcodedtype.Text = "Coded Gantt Chart"
                HelpTopicName = "Microsoft_Project_Import_-_Coded_Gantt_Chart.htm"

                Exit Sub
            Case "codedganttbars"
                CBcodedtype.Text = "Coded Gantt Bars"


                HelpTopicName = "Microsoft_Project_Import_-_Coded_Gantt_Bars.htm"


                Exit Sub

            Case "codedpresentationtimeline"

                CBcodedtype.Text = "Coded Presentation Timeline"
                HelpTopicName = "Microsoft_Project_Import_-_Coded_Presentation_Timeline.htm"

                Exit Sub


            Case "birdsonthewire"

                CBcodedtype.Text = "Birds on the Wire"
                HelpTopicName = "Microsoft_Project_Import_-_Coded_Presentation_Timeline.htm"
                Exit Sub


            Case "codedsymbolsandbars2"
                CBcodedtype.Text = "Coded Symbols and Bars 2"
                HelpTopicName = "Microsoft_Project_Import_-_Coded_Symbols_and_Bars_2.htm"

                Exit Sub


            Case "codedsymbolsandbars"
                CBcodedtype.Text = "Coded Symbols and Bars"
                HelpTopicName = "Microsoft_Project_Import_-_Coded_Symbols_and_Bars.htm"

                Exit Sub


            Case "codedoutlined"
                CBcodedtype.Text = "Coded Outlined"
                HelpTopicName = "Microsoft_Project_Import_-_Coded_Outlined.htm"


                Exit Sub

            Case "codedsymbols"
                CBcodedtype.Text = "Coded Symbols"

                HelpTopicName = "Microsoft_Project_Import_-_Coded_Symbols.htm"
                Exit Sub


            Case "codedsymbolswithslips"
                CBcodedtype.Text = "Coded Symbols With Slips"
                HelpTopicName = "Microsoft_Project_Import_-_Coded_Symbols_With_Slips.htm"
                Exit Sub

            Case "dynamicrollup"
                CBcodedtype.Text = "Dynamic Rollup"
                HelpTopicName = "Microsoft_Project_Import_-_Coded_Summary_-_Dynamic_Rollup.htm"



        End Select

    End Sub

    Private Sub BTNMainMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Moves stored settings into the shared variables and then into the controls, the reverse
    ''' direction of GetDrSettings. The code length is clamped to 3 when outside 3 to 20 and the
    ''' clamped spinner value is saved back, so a stored 2 or 30 becomes 3 in storage as well.
    ''' </summary>
    Private Sub SetDrSettings()

        Try
            ' The notes and baseline flags come from their checkboxes through Getcheckboxvalue,
            ' while the summary and matching-colors flags use SetCheckBoxValue.
            iShowNotesOnSchedule = Getcheckboxvalue(CHKShowNotesOnSchedule, "iShowNotesOnSchedule")
            iShowBaseline = Getcheckboxvalue(CHKbaseline, "ishowbaseline")
            iAddCodedGanttChartSummaryBar = SetCheckBoxValue(CHKShowSummary, "iAddCodedGanttChartSummaryBar")
            UseMatchingColors = SetCheckBoxValue(CHKMatchingColors, "usematchingcolors")
            Dim ssection As String

            Dim sdefault As String
            ssection = "codedsymbolsandbarsStatusField"
            sdefault = "date1"
            codedsymbolsandbarsStatusField = Getregistrysetting(ssection, sdefault)
            ssection = "comparecodelength"
            sdefault = CStr(4)
            CompareCodeLength = Getregistrysettinginteger(ssection, sdefault)
            ssection = "FinishSymbolTextLine1"
            sdefault = "name"
            FinishSymbolTextLine1 = Getregistrysetting(ssection, sdefault)
            ssection = "FinishSymbolNote"
            sdefault = "name"
            FinishSymbolNoteField = Getregistrysetting(ssection, sdefault)
            ssection = "projectrefreshvariable"
            sdefault = "uniqueid"
            projectrefreshvariable = Getregistrysetting(ssection, sdefault)
            ' Setcommonuniqueid receives the refresh field name read just above, default uniqueid.
            Setcommonuniqueid(projectrefreshvariable)
            ssection = "CodeFieldforDynamicRollup"
            sdefault = "text1"
            CodeFieldforDynamicRollup = Getregistrysetting(ssection, sdefault)
            ssection = "TitleFieldForCodedSymbolsAndBars"
            sdefault = "text1"

            TitleFieldForCodedSymbolsAndBars = Getregistrysetting(ssection, sdefault)
            'keep from getting old settings
            If CompareCodeLength < 3 Or CompareCodeLength > 20 Then CompareCodeLength = 3
            'keep from over or undersetting
            Updownlength.Value = CompareCodeLength

            ssection = "codedsymbolsandbarsrownumber"
            sdefault = "number1"
            codedsymbolsandbarsRowNumber = Getregistrysetting(ssection, sdefault)
            ssection = "codedsymbolsandbarssymbology"
            sdefault = "number2"
            codedsymbolsandbarsSymbology = Getregistrysetting(ssection, sdefault)
            ssection = "codedsymbolsandbarstoolbox"
            sdefault = "number3"

            codedsymbolsandbarsToolbox = Getregistrysetting(ssection, sdefault)
            'keep from getting old settings on load up
            CBStatusDateField.Text = codedsymbolsandbarsStatusField


            CBMilestonesRow.Text = codedsymbolsandbarsRowNumber
            CBsymbologyfield.Text = codedsymbolsandbarsSymbology

            CBToolboxrow.Text = codedsymbolsandbarsToolbox
            CBCodeField.Text = CodeFieldforDynamicRollup
            ' The symbol, note and title combos show their values through FixedUpText, while the
            ' code field and the three row combos get the raw stored text.
            CBfinishSymbolText.Text = FixedUpText(FinishSymbolTextLine1)
            CBSymbolNote.Text = FixedUpText(FinishSymbolNoteField)
            CBTitleField.Text = FixedUpText(TitleFieldForCodedSymbolsAndBars)
            ssection = "comparecodelength"
            sdefault = Updownlength.Value

            Saveregistrysetting(ssection, sdefault)
        Catch ex As Exception
            Logerrormessage("E1", "setdrsettings")
        End Try


    End Sub

    ''' <summary>
    ''' Copies every control into its shared variable and saves most of them, the reverse of
    ''' SetDrSettings. Row, symbology, toolbox and status fields are kept in memory in FixedUpText
    ''' form but saved as raw combo text. HandleNext and HandleCodedFinish call this first, so later
    ''' pages see the controls as they stood at that moment.
    ''' </summary>
    Private Sub GetDrSettings()
        Try
            Dim sdefault As String

            fnname = "getdrsettings"
            codedsymbolsandbarsRowNumber = FixedUpText(CBMilestonesRow.Text)
            codedsymbolsandbarsSymbology = FixedUpText(CBsymbologyfield.Text)

            codedsymbolsandbarsToolbox = FixedUpText(CBToolboxrow.Text)

            ' The spinner value is copied unclamped; only Updownlength's own range bounds it here.
            CompareCodeLength = Updownlength.Value
            iAddCodedGanttChartSummaryBar = Getcheckboxvalue(CHKShowSummary, "iAddCodedGanttChartSummaryBar")
            UseMatchingColors = Getcheckboxvalue(CHKMatchingColors, "UseMatchingColors")

            iShowBaseline = Getcheckboxvalue(CHKbaseline, "ishowbaseline")
            iShowNotesOnSchedule = Getcheckboxvalue(CHKShowNotesOnSchedule, "iShowNotesOnSchedule")
            Dim ssection As String
            ssection = "ishowbaseline"
            sdefault = CStr(iShowBaseline)
            Saveregistrysetting(ssection, sdefault)

            CodeFieldforDynamicRollup = CBCodeField.Text
            FinishSymbolTextLine1 = CBfinishSymbolText.Text
            FinishSymbolNoteField = CBSymbolNote.Text

            codedsymbolsandbarsStatusField = FixedUpText(CBStatusDateField.Text)
            TitleFieldForCodedSymbolsAndBars = CBTitleField.Text

            ssection = "codedsymbolsandbarsStatusField"



            Saveregistrysetting(ssection, CBStatusDateField.Text)
            ssection = "comparecodelength"
            sdefault = Updownlength.Value
            Saveregistrysetting(ssection, sdefault)
            ssection = "FinishSymbolTextLine1"
            sdefault = FinishSymbolTextLine1

            Saveregistrysetting(ssection, sdefault)
            ssection = "FinishSymbolNote"
            sdefault = FinishSymbolNoteField
            Saveregistrysetting(ssection, sdefault)

            ssection = "TitlefieldforCodedSymbolsAndBars"

            Saveregistrysetting(ssection, CBTitleField.Text)

            ssection = "CodeFieldforDynamicRollup"

            Saveregistrysetting(ssection, CBCodeField.Text)
            ssection = "codedsymbolsandbarsrownumber"
            Saveregistrysetting(ssection, CBMilestonesRow.Text)
            ssection = "codedsymbolsandbarssymbology"
            Saveregistrysetting(ssection, CBsymbologyfield.Text)
            ssection = "codedsymbolsandbarstoolbox"

            Saveregistrysetting(ssection, CBToolboxrow.Text)

        Catch ex As Exception
            Logerrormessage("E1", "getdrsettings")
        End Try

    End Sub

    ''' <summary>
    ''' Ignored until Load finishes. The Getcheckboxvalue result is replaced at once by the check
    ''' state test, so the saved value is 1 for checked and 0 otherwise. Setbaselineonoff then reads
    ''' that saved value back into iShowBaseline.
    ''' </summary>
    Private Sub CHKbaseline_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHKbaseline.CheckedChanged

        fnname = "frmCoded_baseline_CheckedChanged"
        Try

            If bCodedInitialized = False Then Exit Sub
            iShowBaseline = Getcheckboxvalue(CHKbaseline, "ishowbaseline")
            If CHKbaseline.CheckState = CheckState.Checked Then
                iShowBaseline = 1

            Else
                iShowBaseline = 0

            End If
            Dim sSection As String = "iShowBaseline"
            Dim sDefault As String = CStr(iShowBaseline)
            Saveregistrysetting(sSection, sDefault)
            Setbaselineonoff()


        Catch ex As Exception
            Logerrormessage("E1", "frm_coded_baseline_CheckedChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Reloads iShowBaseline from the iShowBaseline setting with default 1, overwriting the
    ''' in-memory value. HandleNext and the baseline handler save the flag before calling it.
    ''' </summary>
    Private Sub Setbaselineonoff()
        Try
            Dim sSection As String
            Dim sDefault As String
            sSection = "iShowBaseline"
            sDefault = "1"
            iShowBaseline = Getregistrysettinginteger(sSection, sDefault)
            If iShowBaseline = 1 Then
                Return

            Else

                Return
            End If
        Catch ex As Exception
            Logerrormessage("E1", "frm_coded_setbaselineonoff")
        End Try

    End Sub

    ''' <summary>
    ''' Follows the same steps as CBcodedtype_SelectedIndexChanged. Unlike it, this one does not
    ''' save the ptemplatename key or raise the Need flags. It calls LoadTemplate2 directly when the
    ''' name is longer than 10 characters, which every layout name here is.
    ''' </summary>
    Private Sub CBcustomtype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        fnname = "frmCoded_customtype_SelectedIndexChanged"
        If bCodedInitialized = False Then
            Exit Sub
        End If
        Try
            fnname = "customtype_SelectedIndexChanged"

            CBTitleField.Visible = False
            TitleFieldLabel.Visible = False

            ' majortypestring is set to codedsummary for every layout chosen on this page.
            majortypestring = "codedsummary"

            ptemplatename = FixedUpText(CBcodedtype.Text)

            CBCodeField.Visible = True
            CodeFieldLabel.Visible = True
            Updownlength.Visible = True
            Lengthlabel.Visible = True
            BTNSetColors.Visible = True
            BTNGetTemplate.Visible = False
            CHKUseCustomTemplate.Visible = False
            ToolboxRowLabel.Visible = False
            CBToolboxrow.Visible = False
            Symbologylabel.Visible = False
            CBsymbologyfield.Visible = False
            MilestonesRowLabel.Visible = False
            CBMilestonesRow.Visible = False
            CBStatusDateField.Visible = False
            StatusDateFieldLabel.Visible = False
            CHKSetIndBar.Visible = False



        Catch ex As Exception
            Logerrormessage("E1", "frm_coded_customtype_SelectedIndexChanged")
        End Try
        SetCodedControls()
        Dim sSection As String = "minortypestring"

        Saveregistrysetting(sSection, ptemplatename)


        If Len(ptemplatename) > 10 Then LoadTemplate2()
        Try
            SetComboboxCaptionTextandHelpTopicsCoded()
        Catch ex As Exception
            Logerrormessage("E12", "customtype_SelectedIndexChanged")
        End Try

    End Sub
    ''' <summary>
    ''' Keeps CompareCodeLength in step with the spinner; GetDrSettings also copies the value on
    ''' Next or Finish.
    ''' </summary>
    Private Sub Length_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            CompareCodeLength = Updownlength.Value
        Catch ex As Exception
            Logerrormessage("E1", "frm_coded_length_ValueChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Ignored during Load. Afterwards it mirrors the summary checkbox into
    ''' iAddCodedGanttChartSummaryBar as 1 or 0 without saving it; SetDrSettings reads the stored
    ''' flag separately.
    ''' </summary>
    Private Sub CHKShowSummary_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHKShowSummary.CheckedChanged
        If bCodedInitialized = False Then Exit Sub
        If CHKShowSummary.CheckState = CheckState.Checked Then
            iAddCodedGanttChartSummaryBar = 1

        Else
            iAddCodedGanttChartSummaryBar = 0
        End If
    End Sub

    ''' <summary>
    ''' Chooses a help page from ptemplatename, with Case Else using the finish dates page.
    ''' HelpTopicName is assigned once more after the Select, and that last value is the one in
    ''' place when ShowTheHelpbyTopicName is called with this form.
    ''' </summary>
    Private Sub HandleHelp()
        fnname = "frmCoded_HelpMePlease_Click"

        Select Case ptemplatename

            Case "codedsymbolsandbars"

                HelpTopicName = "Microsoft_Project_Import_-_Coded_Symbols_and_Bars.htm"

            Case "codedfinishdates"
                HelpTopicName = "Microsoft_Project_Import_-_Coded_Finish_Dates.htm"


            Case "codedganttchart"
                HelpTopicName = "Microsoft_Project_Import_-_Coded_Gantt_Chart.htm"


            Case "codedsymbols"
                HelpTopicName = "Microsoft_Project_Import_-_Coded_Symbols.htm"


            Case "codedsymbolswithslips"
                HelpTopicName = "Microsoft_Project_Import_-_Coded_Symbols_With_Slips.htm"


            Case "codedganttbars"
                HelpTopicName = "Microsoft_Project_Import_-_Coded_Gantt_Bars.htm"


            Case "codedpresentationtimeline"


                HelpTopicName = "Microsoft_Project_Import_-_Coded_Presentation_Timeline.htm"

            Case "birdsonthewire"

                HelpTopicName = "Microsoft_Project_Import_-_Coded_Presentation_Timeline.htm"
            Case "codedsymbolsandbars2"

                HelpTopicName = "Microsoft_Project_Import_-_Coded_Symbols_and_Bars_2.htm"


            Case "codedoutlined"

                HelpTopicName = "Microsoft_Project_Import_-_Coded_Outlined.htm"

            Case "dynamicrollup"

                HelpTopicName = "Microsoft_Project_Import_-_Coded_Summary_-_Dynamic_Rollup.htm"


            Case Else

                HelpTopicName = "Microsoft_Project_Import_-_Coded_Finish_Dates.htm"


        End Select
        HelpTopicName = "Microsoft_Project_Import_-_Make_a_swimlane_chart_with_codes.htm"
        ShowTheHelpbyTopicName(Me)
    End Sub

    ''' <summary>
    ''' Lets the user pick a chart file with one of the five listed extensions. On OK the path is
    ''' saved before the file is loaded into OBJMilestonesTemp, so a file that then fails to load
    ''' stays saved. IusingCustomCodedTemplate becomes 1 only after the load and redraw succeed, and
    ''' any exception sets it to 0. Cancelling the dialog changes nothing.
    ''' </summary>
    Private Sub BTNGetTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNGetTemplate.Click
        fnname = "frmCoded_Button1_Click"
        Dim strFile As String
        Dim OpenFileDialog As New OpenFileDialog
        OpenFileDialog.Filter = "Milestones Professional|*.mlq;*.mlp;*.mlj;*.mlh;*.mlg"
        OpenFileDialog.Title = "Select a Milestones Professional File"
        Dim sSection As String
        Try


            If OpenFileDialog.ShowDialog() = DialogResult.OK Then
                strFile = OpenFileDialog.FileName
                sSection = "codedsymbolsandbarstemplate"

                Saveregistrysetting(sSection, strFile)

                OBJMilestonesTemp.loadfile(strFile)
                bNeedToUpdatePreview = True
                updatepic(Me)
                'reload the file in the older text editor       
                If ptemplatename = "codedsymbolsandbars2" Then
                    FormCodeDefinitions2x.Getgraphicsandsetcontrols()
                End If

                IusingCustomCodedTemplate = 1


            End If

        Catch ex As Exception
            Logerrormessage("E1", "finish - frmCoded")
            IusingCustomCodedTemplate = 0
        End Try


        OpenFileDialog = Nothing
        Exit Sub

    End Sub

    ''' <summary>
    ''' The order is hide, CurrentCodesGetSet(2), GetDrSettings, save ptemplatename, then
    ''' HandleFinish. This way HandleFinish finds this page's values in the shared variables and in
    ''' storage.
    ''' </summary>
    Private Sub HandleCodedFinish()
        Me.Hide()

        Call CurrentCodesGetSet(2)

        GetDrSettings()
        'keep from resetting for flags
        Dim sSection As String = "ptemplatename"


        Saveregistrysetting(sSection, ptemplatename)

        HandleFinish()

    End Sub

    ''' <summary>
    ''' Saves the page through GetDrSettings, then writes the baseline flag from the checkbox,
    ''' replacing any value a layout case set. It then routes on ptemplatename. Seven layouts go to
    ''' the add-text page and codedsymbols to its own symbols page. The rest go to the layout
    ''' options page: dynamicrollup, birdsonthewire, codedpresentationtimeline and unknown names.
    ''' </summary>
    Private Sub HandleNext()
        GetDrSettings()

        fnname = "frmCoded_NextButton_Click"

        If CHKbaseline.CheckState = CheckState.Checked Then
            iShowBaseline = 1

        Else
            iShowBaseline = 0
        End If

        Dim sSection As String = "iShowBaseline"
        Dim sDefault As String = CStr(iShowBaseline)
        Saveregistrysetting(sSection, sDefault)
        Setbaselineonoff()


        Select Case ptemplatename
            Case "codedsymbolsandbars"
                Shownewform(FormWizardAddTextx, Me)
            Case "codedsymbolsandbars2"
                Shownewform(FormWizardAddTextx, Me)

            Case "codedoutlined"
                Shownewform(FormWizardAddTextx, Me)

            Case "codedganttbars"
                Shownewform(FormWizardAddTextx, Me)

            Case "codedfinishdates"
                Shownewform(FormWizardAddTextx, Me)

            Case "codedganttchart"
                Shownewform(FormWizardAddTextx, Me)

            Case "codedsymbolswithslips"
                Shownewform(FormWizardAddTextx, Me)

            Case "codedsymbols"
                Shownewform(FormWizardCodedSymbolsNewx, Me)
            Case Else
                Shownewform(FormWizardScheduleLayoutOptionsx, Me)
        End Select

        Me.Hide()

    End Sub

    ''' <summary>
    ''' updateposition runs while the form is still shown, before HandleNext hides it.
    ''' </summary>
    Private Sub NEXTBUTTON_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles WIZNEXTBUTTON.Click

        updateposition(Me)
        HandleNext()

    End Sub

    Private Sub FINISHBUTTON_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles WIZFINISHBUTTON.Click
        Me.Hide()
        HandleCodedFinish()
    End Sub


    ''' <summary>
    ''' Returns to the main window page without GetDrSettings, so only values already saved by the
    ''' change handlers, such as ptemplatename and the baseline flag, persist.
    ''' </summary>
    Private Sub BACKBUTTON_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles WIZBACKBUTTON.Click
        Shownewform(FormMainWindowx, Me)
        Me.Hide()

    End Sub

    Private Sub HELPBUTTON_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        HandleHelp()

    End Sub

    ''' <summary>
    ''' Main path for a layout change. It stores the new ptemplatename, sets visibility, reruns
    ''' SetCodedControls, then SetControlsForCoded and the caption and help mapping, and finally
    ''' raises the Need flags and redraws the preview.
    ''' </summary>
    Private Sub CBcodedtype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcodedtype.SelectedIndexChanged
        fnname = "frmCoded_customtype_SelectedIndexChanged"
        Logthis("selectindexchanged", " ------")
        ' bNeedToGetTemplate is set after this guard: set by the designer's selection when the form
        ' is made at start, it made the next page shown load a template over the open chart.
        If bCodedInitialized = False Then
            Exit Sub
        End If
        ' bNeedToGetTemplate is raised here and again before updatepic, so it stays set even when
        ' the Try block below fails.
        bNeedToGetTemplate = True
        Try
            fnname = "customtype_SelectedIndexChanged"

            CBTitleField.Visible = False
            TitleFieldLabel.Visible = False

            majortypestring = "codedsummary"
            Logthis("selectindexchanged", " 222222---")

            ' ptemplatename is derived from the chosen caption through FixedUpText and saved under
            ' two keys, ptemplatename here and minortypestring after SetCodedControls.
            ptemplatename = FixedUpText(CBcodedtype.Text)
            Dim sTemplateSection As String = "ptemplatename"
            Saveregistrysetting(sTemplateSection, ptemplatename)

            CBCodeField.Visible = True
            CodeFieldLabel.Visible = True
            Updownlength.Visible = True
            Lengthlabel.Visible = True
            BTNSetColors.Visible = True
            BTNGetTemplate.Visible = False
            CHKUseCustomTemplate.Visible = False
            ToolboxRowLabel.Visible = False
            CBToolboxrow.Visible = False
            Symbologylabel.Visible = False
            CBsymbologyfield.Visible = False
            MilestonesRowLabel.Visible = False
            CBMilestonesRow.Visible = False
            CBStatusDateField.Visible = False
            StatusDateFieldLabel.Visible = False
            CHKSetIndBar.Visible = False

        Catch ex As Exception
            Logerrormessage("E1", "frm_coded_customtype_SelectedIndexChanged")
        End Try
        Logthis("call setcodedcontrol", "type changed")
        Logthis("selectindexchanged", " 333333")
        SetCodedControls()
        Logthis("selectindexchanged", "4444")

        Dim sSection As String = "minortypestring"

        Saveregistrysetting(sSection, ptemplatename)
        Logthis("loadingtemplate: " & ptemplatename, "index chanaged")
        Try
            SetControlsForCoded()

            SetComboboxCaptionTextandHelpTopicsCoded()
        Catch ex As Exception
            Logerrormessage("E12", "customtype_SelectedIndexChanged")
        End Try
        bNeedToUpdatePreview = True
        bNeedToGetTemplate = True
        updatepic(Me)


    End Sub

    ''' <summary>
    ''' Not guarded by bCodedInitialized, so it also runs when Load or SetCodedControls changes
    ''' Checked. It saves the flag and ptemplatename, makes the get-template button follow the flag,
    ''' and reloads the template for the three layouts that offer a custom template.
    ''' </summary>
    Private Sub CHKUseCustomTemplate_CheckedChanged_1(sender As Object, e As EventArgs) Handles CHKUseCustomTemplate.CheckedChanged

        IusingCustomCodedTemplate = Getcheckboxvalue(CHKUseCustomTemplate, "IusingCustomCodedTemplate")
        If IusingCustomCodedTemplate = 1 Then BTNGetTemplate.Enabled = True Else BTNGetTemplate.Enabled = False
        Dim sSection As String
        sSection = "IusingCustomCodedTemplate"


        Dim sDefault As String = CStr(IusingCustomCodedTemplate)
        Saveregistrysetting(sSection, sDefault)

        sSection = "ptemplatename"
        Saveregistrysetting(sSection, ptemplatename)

        bNeedToGetTemplate = True


        Select Case ptemplatename


            Case "codedoutlined"

                LoadTemplate2()

            Case "codedsymbolsandbars"

                LoadTemplate2()

            Case "codedsymbolsandbars2"

                LoadTemplate2()

            Case Else
        End Select
        bNeedToUpdatePreview = True
        updatepic(Me)
    End Sub

    Private Sub HelpButton_Click_1(sender As Object, e As EventArgs)
        HandleHelp()

    End Sub


    ''' <summary>
    ''' Mirrors the checkbox into setpercentcompleteforindividualbars as 1 or 0 without saving;
    ''' unlike the summary handler, it has no initialization guard.
    ''' </summary>
    Private Sub CHKSetIndBar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKSetIndBar.CheckedChanged

        If CHKSetIndBar.CheckState = CheckState.Checked Then
            setpercentcompleteforindividualbars = 1

        Else
            setpercentcompleteforindividualbars = 0
        End If

    End Sub

    ''' <summary>
    ''' Same steps as CHKUseCustomTemplate_CheckedChanged_1, except that only ptemplatename is
    ''' saved, not the flag, and neither bNeedToGetTemplate nor the preview is touched.
    ''' </summary>
    Private Sub CHKUseCustomTemplate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        IusingCustomCodedTemplate = Getcheckboxvalue(CHKUseCustomTemplate, "IusingCustomCodedTemplate")
        If IusingCustomCodedTemplate = 1 Then BTNGetTemplate.Enabled = True Else BTNGetTemplate.Enabled = False
        Dim sSection As String
        sSection = "ptemplatename"
        Saveregistrysetting(sSection, ptemplatename)


        Select Case ptemplatename


            Case "codedoutlined"

                LoadTemplate2()

            Case "codedsymbolsandbars"

                LoadTemplate2()

            Case "codedsymbolsandbars2"

                LoadTemplate2()

            Case Else
        End Select
    End Sub


    ''' <summary>
    ''' Redraws the preview through the FormWizardCodedMainx instance rather than Me, then
    ''' repositions the form with MoveTheForm.
    ''' </summary>
    Private Sub FormWizardCodedMain_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        updatepic(FormWizardCodedMainx)
        MoveTheForm(Me)

    End Sub
    ''' <summary>
    ''' The position is recorded and the form hidden before HandleUserCancel runs; no settings are
    ''' collected from the controls.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        updateposition(Me)


        Me.Hide()
        HandleUserCancel()

    End Sub

    Private Sub HelpButton_Click_2(sender As Object, e As EventArgs) Handles HelpButton.Click
        HandleHelp()

    End Sub

    Private Sub CHKShowNotesOnSchedule_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub CHKShowNotesOnSchedule_CheckedChanged_1(sender As Object, e As EventArgs) Handles CHKShowNotesOnSchedule.CheckedChanged

    End Sub

    ''' <summary>
    ''' FormMoved is told of every move of this form.
    ''' </summary>
    Private Sub FormWizardCodedMain_Move(sender As Object, e As EventArgs) Handles Me.Move
        FormMoved(Me)
    End Sub

    ''' <summary>
    ''' Draws the preview once, when the form is first shown, again through the FormWizardCodedMainx
    ''' instance.
    ''' </summary>
    Private Sub FormWizardCodedMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        updatepic(FormWizardCodedMainx)

    End Sub
End Class
