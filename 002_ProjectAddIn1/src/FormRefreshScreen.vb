' Collects the options for refreshing a schedule from Microsoft Project task data, keeping every
' choice in shared variables and registry-backed settings. On Load the form first checks the
' host's system folder, then fills the field combo boxes and restores the saved values. While that
' runs, bRefreshScreenInitialized is False, so the guarded change handlers ignore the values that
' Load assigns. After Load, the handlers copy each user change into the shared variables. The
' Finish button runs HANDLEREFRESH, which reads every control again, saves the settings, hides the
' form, starts a single-file or multi-file refresh according to ProjectInterfaceType, and then
' shows a report window. Cancel, close and Finish all end in the same cleanup or cancel routines.
Imports System.Windows.Forms
Imports Microsoft.Office.Interop.MSProject
Imports Microsoft.Office.Interop
Imports BrasaFen
Public Class FormRefreshScreen
    ''' <summary>
    ''' Command codes for the HtmlHelp call. The help button passes HH_HELP_CONTEXT, so the last
    ''' argument is read as a numeric context id and not as a topic path.
    ''' </summary>
    Private Const HH_DISPLAY_TOPIC As Integer = &H0
    Private Const HH_HELP_CONTEXT As Integer = &HF
    ''' <summary>
    ''' Binds to the ANSI entry point of the HTML Help control, so pszFile is marshalled as an ANSI
    ''' string. The caller turns the form handle into an Integer with ToInt32 to fit hWndCaller.
    ''' </summary>
    Private Declare Function HtmlHelp Lib _
        "HHCtrl.ocx" _
        Alias "HtmlHelpA" _
        (ByVal hWndCaller As Integer, _
        ByVal pszFile As String, _
        ByVal uCommand As Integer, _
        dwData As Double) As Integer

    ''' <summary>
    ''' Runs the shared cleanup routine and nothing else. Unlike HANDLECANCEL, it does not hide the
    ''' form or clear bIsADialogBoxShown itself.
    ''' </summary>
    Private Sub CancelButton_Renamed_Click(
                           ByVal eventSender As System.Object,
                           ByVal eventArgs As System.EventArgs)
        Call cleanupandend()
        Return
    End Sub
    ''' <summary>
    ''' Returns at once while Load is still assigning saved values, so restoring the form cannot
    ''' overwrite the shared variable partway through. Otherwise AppendNewTasks takes the CheckState
    ''' enum value: Unchecked gives 0, Checked gives 1 and Indeterminate gives 2.
    ''' </summary>
    Private Sub AppendTasks_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If bRefreshScreenInitialized = False Then Return
        AppendNewTasks = CHKAppendTasks.CheckState
    End Sub

    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If bRefreshScreenInitialized = False Then Return
        highlightchangeddates = CHKHighlightchangeddates.CheckState
    End Sub

    ''' <summary>
    ''' The all-columns option is enabled only when the normalized refresh field equals the
    ''' lowercase literal "uniqueid". Any other field disables it, so this handler depends on
    ''' FixedUpText returning text in that form.
    ''' </summary>
    Private Sub Combo1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CBRefreshwith.TextChanged
        If bRefreshScreenInitialized = False Then Return

        With CBRefreshwith
            Select Case FixedUpText(.Text)
                Case "uniqueid"
                    CHKRefreshAllColumns.Enabled = True
                Case Else
                    CHKRefreshAllColumns.Enabled = False
            End Select
        End With
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CBRefreshwith.SelectedIndexChanged
        If bRefreshScreenInitialized = False Then Return
        With CBRefreshwith
            Select Case FixedUpText(.Text)
                Case "uniqueid"
                    CHKRefreshAllColumns.Enabled = True
                Case Else
                    CHKRefreshAllColumns.Enabled = True
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Typing in the constraint field combo re-syncs the constraint controls, but only after Load
    ''' has finished.
    ''' </summary>
    Private Sub ConstraintField_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If bRefreshScreenInitialized = False Then Return
        Setconstraintstuff()
    End Sub

    Private Sub ConstraintField_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If bRefreshScreenInitialized = False Then Return
        Setconstraintstuff()
    End Sub

    ''' <summary>
    ''' Has no initialization guard, so the constraint controls are re-synced whenever focus leaves
    ''' the combo, even before Load has finished.
    ''' </summary>
    Private Sub ConstraintField_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Setconstraintstuff()
    End Sub

    ''' <summary>
    ''' ConstraintLabel1 always stays visible. The date field, the two other labels and the type
    ''' combo are shown only when the lowercased field text differs from "(none)". For example,
    ''' "(None)" hides them and any real field name shows them. This matches the hidden state that
    ''' Load sets at first.
    ''' </summary>
    Private Sub Setconstraintstuff()
        Me.ConstraintLabel1.Visible = True
        If LCase(CBConstraintField.Text) <> "(none)" Then
            Me.CConstraintDateFieldDateField.Visible = True
            Me.Constraintlabel2.Visible = True
            Me.Constraintlabel3.Visible = True
            CBConstraintType.Visible = True
        Else
            CConstraintDateFieldDateField.Visible = False
            Constraintlabel2.Visible = False
            Constraintlabel3.Visible = False
            CBConstraintType.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Closing the window from the title bar goes through the same cleanup routine as the cancel
    ''' button.
    ''' </summary>
    Private Sub FormRefreshscreen_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Call cleanupandend()
    End Sub


    Private Sub FormRefreshscreen_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The host object is created lazily here, because the system-folder query below needs it.
        If OBJMilestonesTemp Is Nothing Then Call GetMilestones()
        sysfolder = OBJMilestonesTemp.GetMilestonesSystemFolder
        ' InStr returns a 1-based position, or 0 when the substring is absent, so "< 1" means the
        ' folder path contains no "25". On failure the user is told, cleanup runs, the form is
        ' hidden, and none of the setup below happens.
        If InStr(sysfolder, "25") < 1 Then
            MsgBox("Milestones Professional 2025 is needed for this add-in.")
            Call cleanupandend()
            Call Me.Hide()
            Return
        End If

        ' Cleared before any control is assigned, so the guarded change handlers skip the values
        ' set here. It is set back to True only at the end of Load.
        bRefreshScreenInitialized = False
        SetCheckBoxValue(CHKHighlightInactive, "iHighlightInactiveTasks")
        SetCheckBoxValue(CHKReportInactive, "iReportInactiveTasks")
        ' Dependent-symbol refresh starts at 0 on every load. The check box handler changes it
        ' when the user ticks the box, and the refresh paths save it.
        RefreshDependentSymbols = 0
        iReportExceptions = 0
        Saveregistrysetting("ReportExceptions", iReportExceptions)
        Call GetCustomEnterpriseFieldsFromRegistry()
        ' Builds the field lists once per load. The general field list is loaded into all eight
        ' symbol text and symbol note combo boxes below.
        FieldArrayList = getarraylist()
        Valuesetarraylist = GetValueSetArrayList()
        DateArrayList = GetDatearrayList()
        numberfieldlist = GetNumberArrayList()
        Call setupcombobox(CBFinishSymbolNote, FieldArrayList)
        Call setupcombobox(CBFinishSymbolTextLine1, FieldArrayList)
        Call setupcombobox(CBFinishSymbolTextLine2, FieldArrayList)
        Call setupcombobox(CBFinishSymbolTextLine3, FieldArrayList)
        Call setupcombobox(CBStartSymbolNote, FieldArrayList)
        Call setupcombobox(CBStartSymbolTextLine1, FieldArrayList)
        Call setupcombobox(CBStartSymbolTextLine2, FieldArrayList)
        Call setupcombobox(CBStartSymbolTextLine3, FieldArrayList)
        ' Starts the constraint controls hidden, which matches what Setconstraintstuff does for
        ' "(none)".
        Constraintlabel3.Visible = False
        Constraintlabel2.Visible = False
        CBConstraintType.Visible = False
        CConstraintDateFieldDateField.Visible = False
        ' Ignore-times is forced on at every load and is not restored from settings. The box is
        ' checked again further down.
        IgnoreTimes = 1
        CHKIgnoreTimes.CheckState = CheckState.Checked
        ' Selects the refresh mode, with "refresh" as the default. Later code tests for the exact
        ' values "refreshmulti", "refreshmultipserver" and "psrefreshmenu", and for the substrings
        ' "multi" and "psrefresh".
        ProjectInterfaceType = Getregistrysetting("ProjectInterfaceType", "refresh")

        ' Each integer setting is given a default for when nothing is stored. For example,
        ' only-visible-tasks defaults to 0 and the note type defaults to 1 (tag-only).
        IRefreshOnlyVisibleTasks = Getregistrysettinginteger("iRefreshOnlyVisibleTasks", "0")
        Refreshsymbolnotetype = Getregistrysettinginteger("refreshsymbolnotetype", "1")
        refreshnotes = Getregistrysettinginteger("refreshnotes", "0")
        IReportProjectTasksNotMatched = Getregistrysettinginteger("iReportProjectTasksNotMatched", 1)
        ' This visibility is replaced later in Load by the check on checked-out enterprise
        ' projects in multi mode, so that later rule is the one that takes effect.
        If OBJProject.Type = PjProjectType.pjProjectTypeNonEnterprise Then
            LeavescheduleOpen.Visible() = False
        Else
            LeavescheduleOpen.Visible() = True
        End If
        ' Multi-file modes always clear and lock the only-visible-tasks option, whatever is
        ' stored, and read the nickname-tagging setting instead.
        If ProjectInterfaceType = "refreshmulti" Or ProjectInterfaceType = "refreshmultipserver" Then
            iAresymbolstaggedwithNickname = Getregistrysettinginteger("iAresymbolstaggedwithNickname", "0")
            CHKRefreshOnlyVisible.CheckState = CheckState.Unchecked
            CHKRefreshOnlyVisible.Enabled = False
            If iAresymbolstaggedwithNickname = 1 Then
            Else
            End If
        Else
            ' Single-file mode restores the only-visible box from the stored 1/0 and turns
            ' nickname tagging off.
            CHKRefreshOnlyVisible.Enabled = True
            iAresymbolstaggedwithNickname = 0
            If IRefreshOnlyVisibleTasks = 1 Then
                CHKRefreshOnlyVisible.CheckState = CheckState.Checked
            Else
                CHKRefreshOnlyVisible.CheckState = CheckState.Unchecked
            End If
        End If

        ' The finish path reads the box back under this same key string. Changing the key in one
        ' place only would lose the saved value.
        IReportTasksNotTagged = Getregistrysettinginteger("iReportRasksNotTagged", 1)

        If IReportProjectTasksNotMatched = 1 Then
            Me.CHKReportMissingProjectTasks.CheckState = CheckState.Checked
        Else
            Me.CHKReportMissingProjectTasks.CheckState = CheckState.Unchecked
        End If

        SetCheckBoxValue(CHKReportTasksNotTagged, "iReportRasksNotTagged")
        SetCheckBoxValue(CHKHighlightInactive, "iHighlightInactiveTasks")
        SetCheckBoxValue(CHKReportInactive, "iReportInactiveTasks")

        ' The note radios and the two note field combos are usable only while note refresh is on.
        If refreshnotes = 1 Then
            CHKRefreshNotes.CheckState = CheckState.Checked
            RBUpdateonlysymbolswithsymbolnotetags.Enabled = True
            RBUpdatesymbolnotesusingfieldsspecified.Enabled = True

            CBStartSymbolNote.Enabled = True
            CBFinishSymbolNote.Enabled = True
        Else
            CHKRefreshNotes.CheckState = CheckState.Unchecked
            RBUpdateonlysymbolswithsymbolnotetags.Enabled = False
            RBUpdatesymbolnotesusingfieldsspecified.Enabled = False

            CBStartSymbolNote.Enabled = False
            CBFinishSymbolNote.Enabled = False
        End If

        ' Note type 1 selects tag-only updating and 2 selects the fields-specified mode. Any other
        ' stored value, or notes being off, leaves both radios as the designer set them.
        If refreshnotes = 1 Then
            If Refreshsymbolnotetype = 1 Then RBUpdateonlysymbolswithsymbolnotetags.Checked = True
            If Refreshsymbolnotetype = 2 Then RBUpdatesymbolnotesusingfieldsspecified.Checked = True
        End If

        ' VB's And evaluates both operands. The option is shown only for a checked-out enterprise
        ' project when the mode string contains "multi". For example, "refreshmultipserver" with a
        ' checked-out project shows it, and plain "refresh" hides it.
        If OBJProject.Type = PjProjectType.pjProjectTypeEnterpriseCheckedOut And InStr(ProjectInterfaceType, "multi") > 0 Then
            LeavescheduleOpen.Visible = True
        Else
            LeavescheduleOpen.Visible = False
        End If

        ' Restores the saved symbol text choices. "none" marks an empty line, and the refresh path
        ' compacts the lines using that same marker.
        iReportExceptions = Getregistrysettinginteger("iReportExceptions", "1")
        PercentCompleteField = Getregistrysetting("PercentCompleteField", "%complete")
        RefreshSymbolTexttype = Getregistrysettinginteger("refreshSymbolTexttype", "0")
        StartSymbolTextLine1 = Getregistrysetting("StartSymbolTextLine1", "none")
        StartSymbolTextLine2 = Getregistrysetting("StartSymbolTextLine2", "none")
        StartSymbolTextLine3 = Getregistrysetting("StartSymbolTextLine3", "none")
        FinishSymbolTextLine1 = Getregistrysetting("FinishSymbolTextLine1", "none")
        FinishSymbolTextLine2 = Getregistrysetting("FinishSymbolTextLine2", "none")
        FinishSymbolTextLine3 = Getregistrysetting("FinishSymbolTextLine3", "none")
        CBStartSymbolTextLine1.Text() = StartSymbolTextLine1
        CBStartSymbolTextLine2.Text() = StartSymbolTextLine2
        CBStartSymbolTextLine3.Text() = StartSymbolTextLine3
        CBFinishSymbolTextLine1.Text() = FinishSymbolTextLine1
        CBFinishSymbolTextLine2.Text() = FinishSymbolTextLine2
        CBFinishSymbolTextLine3.Text() = FinishSymbolTextLine3

        StartSymbolNoteField = Getregistrysetting("StartSymbolNote", "none")
        FinishSymbolNoteField = Getregistrysetting("FinishSymbolNote", "none")

        ' The stored note field names pass through GetFullUpperCaseText before they are shown in
        ' the combo boxes.
        CBStartSymbolNote.Text() = GetFullUpperCaseText(StartSymbolNoteField, StartSymbolNoteField)
        CBFinishSymbolNote.Text() = GetFullUpperCaseText(FinishSymbolNoteField, FinishSymbolNoteField)


        CHKReportExceptions.Enabled() = True
        If iReportExceptions = 1 Then
            CHKReportExceptions.CheckState = CheckState.Checked
        Else
            CHKReportExceptions.CheckState = CheckState.Unchecked
        End If
        CHKReportExceptions.CheckState = 1

        ' Symbol text mode 0 is off, 1 updates only tagged symbols, and 2 uses the fields chosen
        ' in the six line combos. Only mode 2 enables those combos. A value outside 0–2 matches no
        ' case and leaves the controls unchanged.
        Select Case RefreshSymbolTexttype
            Case 0
                CHKRefreshSymbolText.CheckState = CheckState.Unchecked
                RBUpdateonlysymbolswithSymbolTexttags.Enabled = False
                RBUpdatesymbolsusingfieldsspecified.Enabled = False
                CBStartSymbolTextLine1.Enabled = False
                CBStartSymbolTextLine2.Enabled = False
                CBStartSymbolTextLine3.Enabled = False
                CBFinishSymbolTextLine1.Enabled = False
                CBFinishSymbolTextLine2.Enabled = False
                CBFinishSymbolTextLine3.Enabled = False
            Case 1
                RBUpdateonlysymbolswithSymbolTexttags.Checked = True
                CBStartSymbolTextLine1.Enabled = False
                CBStartSymbolTextLine2.Enabled = False
                CBStartSymbolTextLine3.Enabled = False
                CBFinishSymbolTextLine1.Enabled = False
                CBFinishSymbolTextLine2.Enabled = False
                CBFinishSymbolTextLine3.Enabled = False

            Case 2
                RBUpdatesymbolsusingfieldsspecified.Checked = True
                CBStartSymbolTextLine1.Enabled = True
                CBStartSymbolTextLine2.Enabled = True
                CBStartSymbolTextLine3.Enabled = True
                CBFinishSymbolTextLine1.Enabled = True
                CBFinishSymbolTextLine2.Enabled = True
                CBFinishSymbolTextLine3.Enabled = True
        End Select

        ' Multi-file modes show the extra panel and label, and they lock both obsolete-milestone
        ' highlighting and task appending in the off state.
        Me.CHKHighlightObsoleteMilestones.Enabled = True
        If ProjectInterfaceType = "refreshmulti" Or ProjectInterfaceType = "refreshmultipserver" Then
            Me.Panel5.Visible = True
            Me.Label9.Visible = True
            CHKMultifile.Visible = False
            CHKMultifile.Enabled = True
            CHKHighlightObsoleteMilestones.Enabled = False
            CHKHighlightObsoleteMilestones.CheckState = CheckState.Unchecked
            CHKAppendTasks.CheckState = CheckState.Unchecked
            CHKAppendTasks.Enabled = False
        Else
            CHKAppendTasks.CheckState = CheckState.Unchecked
            CHKAppendTasks.Enabled = True
            CHKMultifile.Visible = False
        End If

        SetCheckBoxValue(CHKHighlightObsoleteMilestones, "highlightobsoletemilestones")
        Call MoveTheForm(Me)
        ' The refresh-with field defaults to "UniqueID". Its combo text is assigned while the
        ' guard is still False, so the TextChanged handler does not adjust the all-columns box
        ' here.
        projectrefreshvariable = Getregistrysetting("projectrefreshvariable", "UniqueID")
        Call Setcommonuniqueid(projectrefreshvariable)
        CBRefreshwith.Text() = projectrefreshvariable
        SetCheckBoxValue(CHKHighlightchangeddates, "highlightchangeddates")
        SetCheckBoxValue(CHKReportExceptions, "iReportExceptions")
        CHKIgnoreTimes.CheckState = CheckState.Checked
        SetCheckBoxValue(CHKRefreshAllColumns, "RefreshAllColumns")
        CHKRefreshPC.Enabled = True
        ' SetCheckBoxValue sets the box from the stored key and returns the value. Individual
        ' percent-complete is restored only when percent-complete refresh is on. Otherwise the
        ' variable is set to 1 with the box unchecked, and the finish path reads the box again
        ' anyway.
        RefreshPC = SetCheckBoxValue(CHKRefreshPC, "refreshpc")

        If RefreshPC = 1 Then
            SetIndividualPercentComplete = SetCheckBoxValue(CHKSetIndividualPercentComplete, "SetIndividualPercentComplete")
        Else
            SetIndividualPercentComplete = 1
            CHKSetIndividualPercentComplete.CheckState = CheckState.Unchecked
        End If
        Refreshsymbolnotes = SetCheckBoxValue(CHKRefreshNotes, "refreshnotes")

        ' RefreshSymbolText_CheckedChanged returns while the form is loading, so setting the box
        ' here keeps the mode that the Select Case above restored from the registry.
        IRefreshSymbolText = SetCheckBoxValue(Me.CHKRefreshSymbolText, "iRefreshSymbolText")
        ResetDates = SetCheckBoxValue(CHKResetDates, "resetdates")
        RefreshAllColumns = SetCheckBoxValue(CHKRefreshAllColumns, "RefreshAllColumns")
        AppendNewTasks = SetCheckBoxValue(Me.CHKAppendTasks, "Refreshappendtasks")

        ' From this point, user changes reach the guarded handlers and update the shared
        ' variables.
        bRefreshScreenInitialized = True
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Reads the box back through Getcheckboxvalue under the same key that Load used to restore it.
    ''' </summary>
    Private Sub ReportExceptions_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If bRefreshScreenInitialized = False Then Return
        iReportExceptions = Getcheckboxvalue(CHKReportExceptions, "iReportExceptions")
    End Sub

    Private Sub Ignoretimes_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If bRefreshScreenInitialized = False Then Return

        IgnoreTimes = Getcheckboxvalue(CHKIgnoreTimes, "IgnoreTimes")
    End Sub

    Function IsavalidUIDfield(ByVal instring As String) As Boolean
        IsavalidUIDfield = False
    End Function

    Private Sub RefreshAllColumns_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If bRefreshScreenInitialized = False Then Return
        RefreshAllColumns = Getcheckboxvalue(Me.CHKRefreshAllColumns, "RefreshAllColumns")

    End Sub

    ''' <summary>
    ''' Opens the help file at context id 13, using this form's handle as the caller.
    ''' </summary>
    Private Sub Helpbutton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If bRefreshScreenInitialized = False Then Return
        Call HtmlHelp(Me.Handle.ToInt32, helpfilename, HH_HELP_CONTEXT, 13)
    End Sub

    Private Sub ResetDates_CheckedChanged(sender As Object, e As EventArgs)
        If bRefreshScreenInitialized = False Then Return
        ResetDates = Getcheckboxvalue(CHKResetDates, "resetdates")
    End Sub

    Private Sub AppendTasks_CheckedChanged(sender As Object, e As EventArgs)
        AppendNewTasks = Getcheckboxvalue(CHKAppendTasks, "appendtasks")
    End Sub

    Private Sub Highlightchangeddates_CheckedChanged(sender As Object, e As EventArgs)
        highlightchangeddates = Getcheckboxvalue(Me.CHKHighlightchangeddates, "highlightchangeddates")
    End Sub

    Private Sub UpdateonlysymbolswithSymbolTexttags_CheckedChanged(sender As Object, e As EventArgs)
        If RBUpdateonlysymbolswithSymbolTexttags.Checked = True Then
            CBFinishSymbolTextLine1.Enabled = False
            CBFinishSymbolTextLine2.Enabled = False
            CBFinishSymbolTextLine3.Enabled = False
            CBStartSymbolTextLine1.Enabled = False
            CBStartSymbolTextLine2.Enabled = False
            CBStartSymbolTextLine3.Enabled = False
            RefreshSymbolTexttype = 1
        End If
    End Sub

    Private Sub Updateonlysymbolswithsymbolnotetags_CheckedChanged(sender As Object, e As EventArgs)
        If RBUpdateonlysymbolswithsymbolnotetags.Checked = True Then Refreshsymbolnotetype = 1
    End Sub

    Private Sub Updatesymbolnotesusingfieldsspecified_CheckedChanged(sender As Object, e As EventArgs)
        If RBUpdatesymbolnotesusingfieldsspecified.Checked = True Then Refreshsymbolnotetype = 2
    End Sub

    Private Sub IgnoreTimes_CheckedChanged(sender As Object, e As EventArgs)
        If bRefreshScreenInitialized = False Then Return

        IgnoreTimes = Getcheckboxvalue(CHKIgnoreTimes, "IgnoreTimes")
    End Sub
    ''' <summary>
    ''' Load never assigns this box, so no initialization guard is needed. The value replaces the 0
    ''' that Load set and is saved when the refresh runs.
    ''' </summary>
    Private Sub CHKupdatedependentsymbols_CheckedChanged(sender As Object, e As EventArgs) Handles CHKupdatedependentsymbols.CheckedChanged
        RefreshDependentSymbols = Getcheckboxvalue(CHKupdatedependentsymbols, "updatedependentsymbols")
    End Sub


    ''' <summary>
    ''' Turning symbol text refresh on starts in tag-only mode (type 1), enables both radios and
    ''' keeps the six line combos disabled until the fields-specified radio is chosen. Turning it
    ''' off sets type 0 and disables everything in the group. Checking the tag-only radio here also
    ''' raises its own handler, which sets the same type 1.
    ''' </summary>
    Private Sub RefreshSymbolText_CheckedChanged(sender As Object, e As EventArgs) Handles CHKRefreshSymbolText.CheckedChanged
        If bRefreshScreenInitialized = False Then Return
        If CHKRefreshSymbolText.CheckState = CheckState.Checked Then
            RefreshSymbolTexttype = 1
            RBUpdateonlysymbolswithSymbolTexttags.Checked = True
            RBUpdateonlysymbolswithSymbolTexttags.Enabled = True
            RBUpdatesymbolsusingfieldsspecified.Enabled = True
            CBStartSymbolTextLine1.Enabled = False
            CBStartSymbolTextLine2.Enabled = False
            CBStartSymbolTextLine3.Enabled = False
            CBFinishSymbolTextLine1.Enabled = False
            CBFinishSymbolTextLine2.Enabled = False
            CBFinishSymbolTextLine3.Enabled = False
        Else
            RefreshSymbolTexttype = 0 'doing no symbol text refresh
            RBUpdateonlysymbolswithSymbolTexttags.Enabled = False
            RBUpdatesymbolsusingfieldsspecified.Enabled = False
            CBStartSymbolTextLine1.Enabled = False
            CBStartSymbolTextLine2.Enabled = False
            CBStartSymbolTextLine3.Enabled = False
            CBFinishSymbolTextLine1.Enabled = False
            CBFinishSymbolTextLine2.Enabled = False
            CBFinishSymbolTextLine3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Tag-only mode ignores the line fields, so all six line combos are disabled and the mode
    ''' becomes 1.
    ''' </summary>
    Private Sub UpdateonlysymbolswithSymbolTexttags_CheckedChanged_1(sender As Object, e As EventArgs) Handles RBUpdateonlysymbolswithSymbolTexttags.CheckedChanged
        If RBUpdateonlysymbolswithSymbolTexttags.Checked = True Then
            CBFinishSymbolTextLine1.Enabled = False
            CBFinishSymbolTextLine2.Enabled = False
            CBFinishSymbolTextLine3.Enabled = False
            CBStartSymbolTextLine1.Enabled = False
            CBStartSymbolTextLine2.Enabled = False
            CBStartSymbolTextLine3.Enabled = False
            RefreshSymbolTexttype = 1
        End If
    End Sub

    ''' <summary>
    ''' Selecting the fields-specified mode sets type 2 and enables the three start and three finish
    ''' line combos, whose text the refresh path compacts and saves.
    ''' </summary>
    Private Sub Updatesymbolsusingfieldsspecified_CheckedChanged_1(sender As Object, e As EventArgs) Handles RBUpdatesymbolsusingfieldsspecified.CheckedChanged
        RefreshSymbolTexttype = 2
        CBFinishSymbolTextLine1.Enabled = True
        CBFinishSymbolTextLine2.Enabled = True
        CBFinishSymbolTextLine3.Enabled = True
        CBStartSymbolTextLine1.Enabled = True
        CBStartSymbolTextLine2.Enabled = True
        CBStartSymbolTextLine3.Enabled = True
    End Sub

    ''' <summary>
    ''' Has no initialization guard, so the assignments to this box during Load also run it, keeping
    ''' the note radios and note combos enabled in step with the box.
    ''' </summary>
    Private Sub CHKRefreshNotes_CheckedChanged_1(sender As Object, e As EventArgs) Handles CHKRefreshNotes.CheckedChanged
        refreshnotes = Getcheckboxvalue(CHKRefreshNotes, "RefreshNotes")
        If refreshnotes = 1 Then
            RBUpdateonlysymbolswithsymbolnotetags.Enabled = True
            RBUpdatesymbolnotesusingfieldsspecified.Enabled = True

            CBStartSymbolNote.Enabled = True
            CBFinishSymbolNote.Enabled = True
        Else
            RBUpdateonlysymbolswithsymbolnotetags.Enabled = False
            RBUpdatesymbolnotesusingfieldsspecified.Enabled = False

            CBStartSymbolNote.Enabled = False
            CBFinishSymbolNote.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Note type 1 (tag-only) is saved under "refreshsymbolnotetype" when the refresh runs, and
    ''' Load reads it back from there.
    ''' </summary>
    Private Sub Updateonlysymbolswithsymbolnotetags_CheckedChanged_1(sender As Object, e As EventArgs) Handles RBUpdateonlysymbolswithsymbolnotetags.CheckedChanged
        If RBUpdateonlysymbolswithsymbolnotetags.Checked = True Then Refreshsymbolnotetype = 1
    End Sub

    ''' <summary>
    ''' Note type 2 means that the start and finish note field combos supply the note text.
    ''' </summary>
    Private Sub Updatesymbolnotesusingfieldsspecified_CheckedChanged_1(sender As Object, e As EventArgs) Handles RBUpdatesymbolnotesusingfieldsspecified.CheckedChanged
        If RBUpdatesymbolnotesusingfieldsspecified.Checked = True Then Refreshsymbolnotetype = 2
    End Sub

    ''' <summary>
    ''' Guarded so that restoring the box in Load does not trigger a read-back while the form is
    ''' still being set up.
    ''' </summary>
    Private Sub RefreshPC_CheckedChanged_1(sender As Object, e As EventArgs) Handles CHKRefreshPC.CheckedChanged
        If bRefreshScreenInitialized = False Then Return

        RefreshPC = Getcheckboxvalue(CHKRefreshPC, "RefreshPC")
    End Sub

    ''' <summary>
    ''' The wired handler for a selection change in the constraint field combo. It re-syncs the
    ''' constraint controls once Load has finished.
    ''' </summary>
    Private Sub ConstraintField_SelectedIndexChanged_3(sender As Object, e As EventArgs) Handles CBConstraintField.SelectedIndexChanged
        If bRefreshScreenInitialized = False Then Return
        Call Setconstraintstuff()
    End Sub

    Private Sub Multifile_CheckedChanged(sender As Object, e As EventArgs) Handles CHKMultifile.CheckedChanged

    End Sub

    Private Sub CHKHighlightObsoleteMilestones_CheckedChanged(sender As Object, e As EventArgs) Handles CHKHighlightObsoleteMilestones.CheckedChanged

    End Sub

    ''' <summary>
    ''' The options form is created on first use and kept in a shared variable, so later clicks
    ''' reopen the same instance with its state intact.
    ''' </summary>
    Private Sub BTNCustomize_Click(sender As Object, e As EventArgs) Handles BTNCustomize.Click
        If FormAppendTaskOptionsx Is Nothing Then
            FormAppendTaskOptionsx = New FormAppendTaskOptions
        End If
        Call Shownewform(FormAppendTaskOptionsx, Me)
    End Sub

    Private Sub CHKRefreshOnlyVisible_CheckedChanged(sender As Object, e As EventArgs) Handles CHKRefreshOnlyVisible.CheckedChanged

    End Sub

    Private Sub Picture2_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub BTNCancel_Click(sender As Object, e As EventArgs)
        Call cleanupandend()
    End Sub

    ''' <summary>
    ''' Reads every option from the controls into the shared variables, updates the highlight
    ''' property on the host object, compacts and saves the symbol text lines, checks the refresh
    ''' field, captures the constraint choices, and hides the form.
    ''' </summary>
    Private Sub BTNRefresh_Click(sender As Object, e As EventArgs)
        Call GetCustomEnterpriseFieldsFromRegistry()
        ' Declared with upper bound 4. Only indexes 1 to 3 are filled, because the counter is
        ' incremented before each store.
        Dim refreshtextline(4) As String
        Dim startsymboltextline(4) As String
        Dim refreshnoteline(4) As String
        Dim stsn As Integer
        Dim t2, t3
        Dim t1 = OBJMilestonesTemp
        Dim rf As Integer
        Saveregistrysetting("refreshsymbolnotetype", Refreshsymbolnotetype)
        SetIndividualPercentComplete = Getcheckboxvalue(CHKSetIndividualPercentComplete, "SetIndividualPercentComplete")
        highlightchangeddates = Getcheckboxvalue(CHKHighlightchangeddates, "highlightchangeddates")
        HighlightObsoleteMilestones = Getcheckboxvalue(CHKHighlightObsoleteMilestones, "highlightobsoletemilestones")
        RefreshPC = Getcheckboxvalue(CHKRefreshPC, "refreshPC")
        IgnoreTimes = Getcheckboxvalue(CHKIgnoreTimes, "Ignoretimes")
        IReportProjectTasksNotMatched = Getcheckboxvalue(CHKReportMissingProjectTasks, "iReportProjectTasksNotMatched")
        IRefreshOnlyVisibleTasks = Getcheckboxvalue(CHKRefreshOnlyVisible, "iRefreshOnlyVisibleTasks")
        RefreshAllColumns = Getcheckboxvalue(CHKRefreshAllColumns, "RefreshAllColumns")
        IRefreshSymbolText = Getcheckboxvalue(CHKRefreshSymbolText, "iRefreshSymbolText")
        AppendNewTasks = Getcheckboxvalue(CHKAppendTasks, "Refreshappendtasks")
        ' Multi-file modes never append tasks, whatever the box shows.
        If ProjectInterfaceType = "refreshmulti" Or ProjectInterfaceType = "refreshmultipserver" Then AppendNewTasks = False
        iReportExceptions = Getcheckboxvalue(CHKReportExceptions, "iReportExceptions")
        highlightchangeddates = Getcheckboxvalue(CHKHighlightchangeddates, "highlightchangeddates")
        ResetDates = Getcheckboxvalue(CHKResetDates, "ResetDates")
        Refreshsymbolnotes = Getcheckboxvalue(CHKRefreshNotes, "refreshnotes")

        With CBPercentCompleteField
            PercentCompleteField = FixedUpText(.Text)
        End With

        ' With individual percent-complete on, every status symbol is deleted from the host before
        ' the refresh.
        If SetIndividualPercentComplete = 1 Then t1.deleteallstatussymbols()
        ' The host's HighlightMarkedSymbols property mirrors the changed-dates box: 1 when it is
        ' checked, 0 otherwise.
        If highlightchangeddates = 1 Then
            t1.setmiscproperty("HighlightMarkedSymbols", 1)
        Else
            t1.setmiscproperty("HighlightMarkedSymbols", 0)
        End If

        ' Compacts the finish lines so that the chosen fields fill the lowest slots. For example,
        ' "none", "Text1", "Duration" gives stsn = 2 with slots 1 and 2 holding "Text1" and
        ' "Duration", so the saved lines are "Text1", "Duration", "none".
        stsn = 0
        If CBFinishSymbolTextLine1.Text <> "none" Then
            stsn = stsn + 1
            refreshtextline(stsn) = CBFinishSymbolTextLine1.Text
        End If
        If CBFinishSymbolTextLine2.Text <> "none" Then
            stsn = stsn + 1
            refreshtextline(stsn) = CBFinishSymbolTextLine2.Text
        End If
        If CBFinishSymbolTextLine3.Text <> "none" Then
            stsn = stsn + 1
            refreshtextline(stsn) = CBFinishSymbolTextLine3.Text
        End If

        ' Every line is reset to "none" first, so slots past the count of chosen fields are
        ' cleared and not left holding an earlier run's value.
        FinishSymbolTextLine1 = "none"
        FinishSymbolTextLine2 = "none"
        FinishSymbolTextLine3 = "none"

        If stsn > 0 Then
            FinishSymbolTextLine1 = refreshtextline(1)
        End If
        If stsn > 1 Then
            FinishSymbolTextLine2 = refreshtextline(2)
        End If
        If stsn > 2 Then
            FinishSymbolTextLine3 = refreshtextline(3)
        End If

        ' The start lines are compacted in the same way, reusing the counter after it is reset to
        ' zero.
        stsn = 0
        If CBStartSymbolTextLine1.Text <> "none" Then
            stsn = stsn + 1
            startsymboltextline(stsn) = CBStartSymbolTextLine1.Text
        End If
        If CBStartSymbolTextLine2.Text <> "none" Then
            stsn = stsn + 1
            startsymboltextline(stsn) = CBStartSymbolTextLine2.Text
        End If
        If CBStartSymbolTextLine3.Text <> "none" Then
            stsn = stsn + 1
            startsymboltextline(stsn) = CBStartSymbolTextLine3.Text
        End If
        StartSymbolTextLine1 = "none"
        StartSymbolTextLine2 = "none"
        StartSymbolTextLine3 = "none"

        If stsn > 0 Then
            StartSymbolTextLine1 = startsymboltextline(1)
        End If
        If stsn > 1 Then
            StartSymbolTextLine2 = startsymboltextline(2)
        End If
        If stsn > 2 Then
            StartSymbolTextLine3 = startsymboltextline(3)
        End If

        ' These keys match the ones Load reads, so the compacted lines come back in order the next
        ' time the form opens.
        Saveregistrysetting("refreshSymbolTexttype", RefreshSymbolTexttype)
        Saveregistrysetting("StartSymbolTextLine1", StartSymbolTextLine1)
        Saveregistrysetting("StartSymbolTextLine2", StartSymbolTextLine2)
        Saveregistrysetting("StartSymbolTextLine3", StartSymbolTextLine3)
        Saveregistrysetting("FinishSymbolTextLine1", FinishSymbolTextLine1)
        Saveregistrysetting("FinishSymbolTextLine2", FinishSymbolTextLine2)
        Saveregistrysetting("FinishSymbolTextLine3", FinishSymbolTextLine3)
        Saveregistrysetting("PercentCompleteField", PercentCompleteField)

        ' The shared refresh field is updated before the check. If the check fails, the message is
        ' shown and the form stays open with the new value already stored.
        projectrefreshvariable = CBRefreshwith.Text
        If IsavalidUIDfield(CBRefreshwith.Text) = False Then
            MsgBox(CBRefreshwith.Text & " is not a valid field for refresh.  Please choose one of the fields in the list.")
            Return
        End If
        Setcommonuniqueid(projectrefreshvariable)

        ' The field name is kept raw at first and then replaced by its lowercase form.
        ' SelectedIndex gives -1 when no constraint type is selected.
        ConstraintVar = CBConstraintField.Text
        With CConstraintDateFieldDateField
            ConstraintDateDate = FixedUpText(.Text)
        End With

        ConstraintType = CBConstraintType.SelectedIndex

        ConstraintVar = LCase(CBConstraintField.Text)
        Saveregistrysetting("RefreshDependentSymbols", RefreshDependentSymbols)
        ' Hides the form before the shared id setting is applied again and the host reference held
        ' in t1 is released.
        Call Me.Hide()
        Call Setcommonuniqueid(projectrefreshvariable)
        t1 = Nothing
        Return
    End Sub

    ''' <summary>
    ''' Shows the refresh help page by setting the shared topic name before calling the common help
    ''' routine.
    ''' </summary>
    Private Sub BTNHelp_Click(sender As Object, e As EventArgs)
        HelpTopicName = "Microsoft_Project_Refresh_-_Refresh_a_Milestones_schedule.htm"
        Call Showthehelp(Me)
        Return
    End Sub

    ''' <summary>
    ''' Runs the same steps as HANDLEREFRESH, but starts the refresh through HandlerefreshMain or
    ''' HandlerefreshMulti and opens no report window afterward.
    ''' </summary>
    Private Sub HANDLEREFRESH2()
        Dim CBRefreshReportInactive, CBRefreshHighlightInactive, leaveschedulesopen
        Dim stsn As Integer
        Dim f As Integer
        Dim refreshtextline(4) As String
        Dim startsymboltextline(4) As String
        Dim refreshnoteline(4) As String
        Call GetCustomEnterpriseFieldsFromRegistry()
        Call MoveTheForm(Me)
        Dim sn As Integer
        Dim r As Integer

        Dim t1 = OBJMilestonesTemp
        ' Numbered checkpoints tagged "Handlerefresh" trace progress through the routine. The
        ' number 8 is logged twice, before and after the form is hidden.
        Logthis("1", "Handlerefresh")
        iReportInactiveTasks = Getcheckboxvalue(CHKReportInactive, "iReportInactiveTasks")
        CBRefreshHighlightInactive = Getcheckboxvalue(CHKHighlightInactive, "iHighlightInactiveTasks")
        ' The leave-schedules-open choice is read into a local variable under its own key.
        leaveschedulesopen = Getcheckboxvalue(LeavescheduleOpen, "iLeaveSchedulesOpen")
        Saveregistrysetting("refreshsymbolnotetype", Refreshsymbolnotetype)

        IReportTasksNotTagged = Getcheckboxvalue(CHKReportTasksNotTagged, "iReportRasksNotTagged")
        SetIndividualPercentComplete = Getcheckboxvalue(CHKSetIndividualPercentComplete, "SetIndividualPercentComplete")
        highlightchangeddates = Getcheckboxvalue(CHKHighlightchangeddates, "highlightchangeddates")
        HighlightObsoleteMilestones = Getcheckboxvalue(CHKHighlightObsoleteMilestones, "highlightobsoletemilestones")
        RefreshPC = Getcheckboxvalue(CHKRefreshPC, "refreshPC")
        IgnoreTimes = Getcheckboxvalue(CHKIgnoreTimes, "Ignoretimes")
        iAppendtasks = Getcheckboxvalue(CHKAppendTasks, "iAppendtasks")
        IReportProjectTasksNotMatched = Getcheckboxvalue(CHKReportMissingProjectTasks, "iReportProjectTasksNotMatched")
        IRefreshOnlyVisibleTasks = Getcheckboxvalue(CHKRefreshOnlyVisible, "iRefreshOnlyVisibleTasks")
        RefreshAllColumns = Getcheckboxvalue(CHKRefreshAllColumns, "RefreshAllColumns")
        IRefreshSymbolText = Getcheckboxvalue(CHKRefreshSymbolText, "iRefreshSymbolText")
        AppendNewTasks = Getcheckboxvalue(CHKAppendTasks, "Refreshappendtasks")

        If ProjectInterfaceType = "refreshmulti" Or ProjectInterfaceType = "refreshmultipserver" Then AppendNewTasks = False
        iReportExceptions = Getcheckboxvalue(CHKReportExceptions, "iReportExceptions")
        highlightchangeddates = Getcheckboxvalue(CHKHighlightchangeddates, "highlightchangeddates")
        ResetDates = Getcheckboxvalue(CHKResetDates, "ResetDates")
        Refreshsymbolnotes = Getcheckboxvalue(CHKRefreshNotes, "refreshnotes")

        With CBPercentCompleteField
            PercentCompleteField = FixedUpText(.Text)
        End With

        Saveregistrysetting("PercentCompleteField", "percentcomplete")

        Logthis("2", "Handlerefresh")
        If SetIndividualPercentComplete = 1 Then
            If sn = 1 Then
                t1.displaymessagebox("This schedule has status symbols which are tagged.  Please change tagged symbols to normal or baseline usage type.")
            End If

            t1.deleteallstatussymbols()
        End If

        Logthis("3", "Handlerefresh")
        If highlightchangeddates = 1 Then
            t1.setmiscproperty("HighlightMarkedSymbols", 1)
        Else
            t1.setmiscproperty("HighlightMarkedSymbols", 0)
        End If

        stsn = 0

        If CBFinishSymbolTextLine1.Text <> "none" Then
            stsn = stsn + 1
            refreshtextline(stsn) = CBFinishSymbolTextLine1.Text
        End If
        If CBFinishSymbolTextLine2.Text <> "none" Then
            stsn = stsn + 1
            refreshtextline(stsn) = CBFinishSymbolTextLine2.Text
        End If
        If CBFinishSymbolTextLine3.Text <> "none" Then
            stsn = stsn + 1
            refreshtextline(stsn) = CBFinishSymbolTextLine3.Text
        End If

        Logthis("5", "Handlerefresh")
        FinishSymbolTextLine1 = "none"
        FinishSymbolTextLine2 = "none"
        FinishSymbolTextLine3 = "none"

        If stsn > 0 Then
            FinishSymbolTextLine1 = refreshtextline(1)
        End If
        If stsn > 1 Then
            FinishSymbolTextLine2 = refreshtextline(2)
        End If
        If stsn > 2 Then
            FinishSymbolTextLine3 = refreshtextline(3)
        End If

        stsn = 0
        If CBStartSymbolTextLine1.Text <> "none" Then
            stsn = stsn + 1
            startsymboltextline(stsn) = CBStartSymbolTextLine1.Text
        End If
        If CBStartSymbolTextLine2.Text <> "none" Then
            stsn = stsn + 1
            startsymboltextline(stsn) = CBStartSymbolTextLine2.Text
        End If
        If CBStartSymbolTextLine3.Text <> "none" Then
            stsn = stsn + 1
            startsymboltextline(stsn) = CBStartSymbolTextLine3.Text
        End If
        ' The note fields are taken directly from the combo text, without the "none" compaction
        ' used for the text lines.
        StartSymbolNoteField = CBStartSymbolNote.Text
        FinishSymbolNoteField = CBFinishSymbolNote.Text

        StartSymbolTextLine1 = "none"
        StartSymbolTextLine2 = "none"
        StartSymbolTextLine3 = "none"
        Logthis("6", "Handlerefresh")
        If stsn > 0 Then
            StartSymbolTextLine1 = startsymboltextline(1)
        End If
        If stsn > 1 Then
            StartSymbolTextLine2 = startsymboltextline(2)
        End If
        If stsn > 2 Then
            StartSymbolTextLine3 = startsymboltextline(3)
        End If

        Saveregistrysetting("StartSymbolNoteField", StartSymbolNoteField)

        Saveregistrysetting("FinishSymbolNoteField", FinishSymbolNoteField)


        Saveregistrysetting("refreshSymbolTexttype", RefreshSymbolTexttype)
        Saveregistrysetting("StartsymbolTextLine1", StartSymbolTextLine1)
        Saveregistrysetting("StartsymbolTextLine2", StartSymbolTextLine2)
        Saveregistrysetting("StartsymbolTextLine3", StartSymbolTextLine3)
        Saveregistrysetting("FinishsymbolTextLine1", FinishSymbolTextLine1)
        Saveregistrysetting("FinishsymbolTextLine2", FinishSymbolTextLine2)
        Saveregistrysetting("FinishsymbolTextLine3", FinishSymbolTextLine3)
        Saveregistrysetting("PercentCompleteField", PercentCompleteField)

        projectrefreshvariable = CBRefreshwith.Text
        Setcommonuniqueid(projectrefreshvariable)
        Logthis("7", "Handlerefresh")

        ConstraintVar = CBConstraintField.Text
        With CConstraintDateFieldDateField
            ConstraintDateDate = FixedUpText(.Text)
        End With

        ConstraintType = CBConstraintType.SelectedIndex

        ConstraintVar = LCase(CBConstraintField.Text)
        ' The constraint settings are stored as empty strings on every run, so they are never
        ' carried into the next session. The chosen values exist only in the shared variables.
        Saveregistrysetting("ConstraintVar", "")
        Saveregistrysetting("ConstraintDateDate", "")
        Saveregistrysetting("ConstraintType", "")

        Saveregistrysetting("RefreshDependentSymbols", RefreshDependentSymbols)
        Logthis("8", "Handlerefresh")
        ' The form is hidden and the dialog flag cleared before the refresh starts, so the
        ' long-running work happens with no dialog on screen.
        Call Me.Hide()
        bIsADialogBoxShown = False
        Call Setcommonuniqueid(projectrefreshvariable)
        Logthis("8", "Handlerefresh")
        ' InStr returning 0 means the substring is absent. The single-file path is taken only when
        ' the mode contains neither "multi" nor "psrefresh", and it also needs a stored file name
        ' longer than 5 characters. For example, "plan.mpp" (8 characters) refreshes, while an
        ' empty name runs cleanup.
        If InStr(ProjectInterfaceType, "multi") = 0 And InStr(ProjectInterfaceType, "psrefresh") = 0 Then
            MSProjectFileName = Getregistrysetting("msprojectfilename", "")
            If Len(MSProjectFileName) > 5 Then
                Call HandlerefreshMain(OBJProject, OBJMilestonesTemp)
            Else
                Call cleanupandend()
            End If

        Else
            Call HandlerefreshMulti(MicrosoftProjectObject, OBJProject, OBJMilestonesTemp)
        End If

        t1 = Nothing
    End Sub

    ''' <summary>
    ''' The routine that the Finish button runs. Unlike the variant above, it writes the normalized
    ''' text back into the percent-complete and constraint date combos, saves the note fields under
    ''' the keys that Load reads, handles "psrefreshmenu" separately, and opens a report when it is
    ''' done.
    ''' </summary>
    Private Sub HANDLEREFRESH()
        Dim CBRefreshReportInactive, CBRefreshHighlightInactive, leaveschedulesopen
        Dim stsn As Integer
        Dim f As Integer
        Dim refreshtextline(4) As String
        Dim startsymboltextline(4) As String
        Dim refreshnoteline(4) As String
        Call GetCustomEnterpriseFieldsFromRegistry()
        Call MoveTheForm(Me)
        Dim sn As Integer
        Dim r As Integer

        Dim t1 = OBJMilestonesTemp
        Logthis("1", "Handlerefresh")
        iReportInactiveTasks = Getcheckboxvalue(CHKReportInactive, "iReportInactiveTasks")
        CBRefreshHighlightInactive = Getcheckboxvalue(CHKHighlightInactive, "iHighlightInactiveTasks")
        leaveschedulesopen = Getcheckboxvalue(LeavescheduleOpen, "iLeaveSchedulesOpen")
        Saveregistrysetting("refreshsymbolnotetype", Refreshsymbolnotetype)

        IReportTasksNotTagged = Getcheckboxvalue(CHKReportTasksNotTagged, "iReportRasksNotTagged")
        SetIndividualPercentComplete = Getcheckboxvalue(CHKSetIndividualPercentComplete, "SetIndividualPercentComplete")
        highlightchangeddates = Getcheckboxvalue(CHKHighlightchangeddates, "highlightchangeddates")
        HighlightObsoleteMilestones = Getcheckboxvalue(CHKHighlightObsoleteMilestones, "highlightobsoletemilestones")
        RefreshPC = Getcheckboxvalue(CHKRefreshPC, "refreshPC")
        IgnoreTimes = Getcheckboxvalue(CHKIgnoreTimes, "Ignoretimes")
        iAppendtasks = Getcheckboxvalue(CHKAppendTasks, "iAppendtasks")
        IReportProjectTasksNotMatched = Getcheckboxvalue(CHKReportMissingProjectTasks, "iReportProjectTasksNotMatched")
        IRefreshOnlyVisibleTasks = Getcheckboxvalue(CHKRefreshOnlyVisible, "iRefreshOnlyVisibleTasks")
        RefreshAllColumns = Getcheckboxvalue(CHKRefreshAllColumns, "RefreshAllColumns")
        IRefreshSymbolText = Getcheckboxvalue(CHKRefreshSymbolText, "iRefreshSymbolText")
        AppendNewTasks = Getcheckboxvalue(CHKAppendTasks, "Refreshappendtasks")

        If ProjectInterfaceType = "refreshmulti" Or ProjectInterfaceType = "refreshmultipserver" Then AppendNewTasks = False
        iReportExceptions = Getcheckboxvalue(CHKReportExceptions, "iReportExceptions")
        highlightchangeddates = Getcheckboxvalue(CHKHighlightchangeddates, "highlightchangeddates")
        ResetDates = Getcheckboxvalue(CHKResetDates, "ResetDates")
        Refreshsymbolnotes = Getcheckboxvalue(CHKRefreshNotes, "refreshnotes")

        With CBPercentCompleteField
            ' The normalized text is written back into the combo, so the box shows exactly the
            ' field name that will be used.
            .Text = FixedUpText(.Text)
            PercentCompleteField = .Text
        End With

        Saveregistrysetting("PercentCompleteField", "percentcomplete")

        Logthis("2", "Handlerefresh")
        If SetIndividualPercentComplete = 1 Then
            If sn = 1 Then
                t1.displaymessagebox("This schedule has status symbols which are tagged.  Please change tagged symbols to normal or baseline usage type.")
            End If

            t1.deleteallstatussymbols()
        End If

        Logthis("3", "Handlerefresh")
        If highlightchangeddates = 1 Then
            t1.setmiscproperty("HighlightMarkedSymbols", 1)
        Else
            t1.setmiscproperty("HighlightMarkedSymbols", 0)
        End If

        stsn = 0
        Logthis("4", "Handlerefresh")

        If CBFinishSymbolTextLine1.Text <> "none" Then
            stsn = stsn + 1
            refreshtextline(stsn) = CBFinishSymbolTextLine1.Text
        End If
        If CBFinishSymbolTextLine2.Text <> "none" Then
            stsn = stsn + 1
            refreshtextline(stsn) = CBFinishSymbolTextLine2.Text
        End If
        If CBFinishSymbolTextLine3.Text <> "none" Then
            stsn = stsn + 1
            refreshtextline(stsn) = CBFinishSymbolTextLine3.Text
        End If

        Logthis("5", "Handlerefresh")
        FinishSymbolTextLine1 = "none"
        FinishSymbolTextLine2 = "none"
        FinishSymbolTextLine3 = "none"

        If stsn > 0 Then
            FinishSymbolTextLine1 = refreshtextline(1)
        End If
        If stsn > 1 Then
            FinishSymbolTextLine2 = refreshtextline(2)
        End If
        If stsn > 2 Then
            FinishSymbolTextLine3 = refreshtextline(3)
        End If

        stsn = 0
        If CBStartSymbolTextLine1.Text <> "none" Then
            stsn = stsn + 1
            startsymboltextline(stsn) = CBStartSymbolTextLine1.Text
        End If
        If CBStartSymbolTextLine2.Text <> "none" Then
            stsn = stsn + 1
            startsymboltextline(stsn) = CBStartSymbolTextLine2.Text
        End If
        If CBStartSymbolTextLine3.Text <> "none" Then
            stsn = stsn + 1
            startsymboltextline(stsn) = CBStartSymbolTextLine3.Text
        End If
        StartSymbolNoteField = CBStartSymbolNote.Text
        FinishSymbolNoteField = CBFinishSymbolNote.Text

        StartSymbolTextLine1 = "none"
        StartSymbolTextLine2 = "none"
        StartSymbolTextLine3 = "none"
        Logthis("6", "Handlerefresh")
        If stsn > 0 Then
            StartSymbolTextLine1 = startsymboltextline(1)
        End If
        If stsn > 1 Then
            StartSymbolTextLine2 = startsymboltextline(2)
        End If
        If stsn > 2 Then
            StartSymbolTextLine3 = startsymboltextline(3)
        End If

        Saveregistrysetting("StartSymbolNoteField", StartSymbolNoteField)

        Saveregistrysetting("FinishSymbolNoteField", FinishSymbolNoteField)

        ' Also saved under StartSymbolNote and FinishSymbolNote, the keys that Load reads, so the
        ' note choices reappear the next time the form opens.
        Saveregistrysetting("StartSymbolNote", StartSymbolNoteField)
        Saveregistrysetting("FinishSymbolNote", FinishSymbolNoteField)

        Saveregistrysetting("refreshSymbolTexttype", RefreshSymbolTexttype)
        Saveregistrysetting("StartsymbolTextLine1", StartSymbolTextLine1)
        Saveregistrysetting("StartsymbolTextLine2", StartSymbolTextLine2)
        Saveregistrysetting("StartsymbolTextLine3", StartSymbolTextLine3)
        Saveregistrysetting("FinishsymbolTextLine1", FinishSymbolTextLine1)
        Saveregistrysetting("FinishsymbolTextLine2", FinishSymbolTextLine2)
        Saveregistrysetting("FinishsymbolTextLine3", FinishSymbolTextLine3)
        Saveregistrysetting("PercentCompleteField", PercentCompleteField)

        projectrefreshvariable = CBRefreshwith.Text
        Setcommonuniqueid(projectrefreshvariable)
        Logthis("7", "Handlerefresh")

        ConstraintVar = CBConstraintField.Text
        With CConstraintDateFieldDateField
            .Text = FixedUpText(.Text)
            ConstraintDateDate = .Text
        End With

        ConstraintType = CBConstraintType.SelectedIndex

        ConstraintVar = LCase(CBConstraintField.Text)
        Saveregistrysetting("ConstraintVar", "")
        Saveregistrysetting("ConstraintDateDate", "")
        Saveregistrysetting("ConstraintType", "")

        Saveregistrysetting("RefreshDependentSymbols", RefreshDependentSymbols)
        Logthis("8", "Handlerefresh")
        Call Me.Hide()
        bIsADialogBoxShown = False
        Call Setcommonuniqueid(projectrefreshvariable)
        Logthis("8", "Handlerefresh")
        ' This test must come first: "psrefreshmenu" contains "psrefresh", so the substring test
        ' below would otherwise send it down the multi-file path.
        If ProjectInterfaceType = "psrefreshmenu" Then
            Call HandlerefreshMain(OBJProject, OBJMilestonesTemp)
        Else
            If InStr(ProjectInterfaceType, "multi") = 0 And InStr(ProjectInterfaceType, "psrefresh") = 0 Then
                MSProjectFileName = Getregistrysetting("msprojectfilename", "")
                If Len(MSProjectFileName) > 5 Then
                    Mpmain.RefreshSingle(MicrosoftProjectObject, OBJProject, OBJMilestonesTemp)
                Else
                    Call cleanupandend()
                End If
            Else
                Mpmain.Refreshmulti(MicrosoftProjectObject, OBJProject, OBJMilestonesTemp)
            End If
        End If

        ' The report text comes from the "refreshreportstring" setting, with "refresh complete" as
        ' the default. MaxLength is set to the text's own length, for example 16 for the default,
        ' so the box holds exactly that text. The window opens modelessly after the refresh call
        ' returns.
        Dim RRS As New FormRefreshReport
        Dim reportstring As String
        Dim r2
        reportstring = Getregistrysetting("refreshreportstring", "refresh complete")
        r2 = Len(reportstring)
        RRS.RefreshReportRTB.MaxLength = r2
        RRS.RefreshReportRTB.Text = reportstring
        RRS.Show()
        t1 = Nothing
    End Sub


    ''' <summary>
    ''' Stores "milestones" as the caller setting before starting the multi-file refresh driven from
    ''' the host side. Any exception raised by that call runs cleanup and leaves the routine.
    ''' </summary>
    Sub HandlerefreshMultiFromMilesPCxxx(ByVal xobjprojectapp As Microsoft.Office.Interop.MSProject.Application, ByVal xobjmilestones As Object)
        Dim lookfor
        Dim i As Integer
        Dim T As Integer
        Dim F As Integer
        Dim pjtfieldarrayout
        Try
            Saveregistrysetting("caller", "milestones")
            Call Mpmain.RefreshmultiFromMilespc(xobjprojectapp, xobjmilestones)
        Catch ex As Exception
            Call cleanupandend()
            Exit Sub
        End Try
        Return
    End Sub

    ''' <summary>
    ''' The cancel path clears the dialog flag, hides the form and then hands control to the shared
    ''' user-cancel routine.
    ''' </summary>
    Private Sub HANDLECANCEL()
        bIsADialogBoxShown = False
        Call Me.Hide()
        Call HandleUserCancel()
        Try
            Return
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the same refresh help page as the plain help button, through the common help routine.
    ''' </summary>
    Private Sub HANDLEHELP()
        HelpTopicName = "Microsoft_Project_Refresh_-_Refresh_a_Milestones_schedule.htm"
        Call Showthehelp(Me)
        Return
    End Sub


    Private Sub CHKReportTasksNotTagged_CheckedChanged(sender As Object, e As EventArgs) Handles CHKReportTasksNotTagged.CheckedChanged

    End Sub


    ''' <summary>
    ''' The wizard-style buttons route through the HANDLE routines, so the cancel, finish and help
    ''' logic lives in one place for each.
    ''' </summary>
    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        bIsADialogBoxShown = False
        Call HANDLECANCEL()
    End Sub


    ''' <summary>
    ''' The dialog flag is cleared before the refresh routine starts, and that routine clears it
    ''' again after hiding the form.
    ''' </summary>
    Private Sub WIZFINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click
        bIsADialogBoxShown = False
        Call HANDLEREFRESH()
    End Sub

    Private Sub WIZHELPBUTTON_Click(sender As Object, e As EventArgs) Handles WIZHELPBUTTON.Click
        Call HANDLEHELP()
    End Sub

    Private Sub FormRefreshScreen_GotFocus(sender As Object, e As EventArgs) Handles MyBase.GotFocus

    End Sub

    ''' <summary>
    ''' Every move of the form is passed to formmoved. Load and the refresh routines call
    ''' MoveTheForm on the same form.
    ''' </summary>
    Private Sub FormRefreshScreen_Move(sender As Object, e As EventArgs) Handles Me.Move
        Call formmoved(Me)
    End Sub

    ''' <summary>
    ''' Runs the cancel path and hides the form. Not connected: focus leaving the help button, by
    ''' Tab or by clicking another control, must not cancel the refresh.
    ''' </summary>
    Private Sub WIZHELPBUTTON_Leave(sender As Object, e As EventArgs)
        Call HANDLECANCEL()
    End Sub

End Class
