' Runs one wizard step where the user picks, from a shared field list, the text for up to three
' lines at a bar's start and finish and a note for each end. On load it fills the eight combo
' boxes, enables them by wizard mode (WhichMain) and symbology type, and shows the values stored
' under the setting keys. Getcharttextoptions writes the combo text back into shared variables and
' saves it under those same keys. Next and Finish call it before they leave the step. Back and
' Next choose the next form by mode and create each shared form instance on first use.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.MSProject
Imports system.IO
Public Class FormWizardAddText

    Private Sub FormWizardAddText_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Cleared first and set True only after every combo box has been filled and given its
        ' saved text. If an exception escapes the handler partway, the flag stays False.
        bFormWizardChartTextInitialized = False
        Dim templatename As String
        WhichMain = Getregistrysetting("whichmain", "builtin")
        WizardSymbologyType = Getregistrysetting("WizardSymbologyType", "ganttbars-current")
        ' All eight combo boxes are filled from the same FieldArrayList, so they all offer the
        ' same choices.
        setupcombobox(CBStartSymbolTextLine1, FieldArrayList)
        setupcombobox(CBStartSymbolTextLine2, FieldArrayList)
        setupcombobox(CBStartSymbolTextLine3, FieldArrayList)
        setupcombobox(CBFinishSymbolTextLine1, FieldArrayList)
        setupcombobox(CBFinishSymbolTextLine2, FieldArrayList)
        setupcombobox(CBFinishSymbolTextLine3, FieldArrayList)

        setupcombobox(CBStartSymbolNote, FieldArrayList)

        setupcombobox(CBSymbolNoteFinish, FieldArrayList)

        MoveTheForm(Me)
        ' The mode is lowercased before matching. Modes with no case here, such as "coded", leave
        ' each combo box in its designer Enabled state.
        Select Case LCase(WhichMain)
            ' All eight are enabled first, and the symbology type then disables a subset. A type
            ' with no matching case keeps all eight enabled.
            Case "wizard", "customtemplate"
                CBStartSymbolTextLine1.Enabled = True
                CBStartSymbolTextLine2.Enabled = True
                CBStartSymbolTextLine3.Enabled = True
                CBFinishSymbolTextLine1.Enabled = True
                CBFinishSymbolTextLine2.Enabled = True
                CBFinishSymbolTextLine3.Enabled = True
                CBStartSymbolNote.Enabled = True
                CBSymbolNoteFinish.Enabled = True
                Select Case WizardSymbologyType
                    Case "ganttbars-current", "ganttbars-currentandbaseline", "ganttbars-customsymbology2"
                    Case "ganttbars-compactsequential", "compactsequential"
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine1.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False
                    Case "ganttbars-spacesaver", "spacesaver"
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine1.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False
                    Case "milestones-condensedfinishdates"
                        CBStartSymbolTextLine1.Enabled = False
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False
                    Case "milestones-finishdates", "finishdates"
                        CBStartSymbolTextLine1.Enabled = False
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False
                    Case "milestones-finishandbaseline"
                        CBStartSymbolTextLine1.Enabled = False
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False
                    Case "milestones-finishdatesrolleduptosummarylevel"
                        CBStartSymbolTextLine1.Enabled = False
                        CBStartSymbolTextLine2.Enabled = False
                        CBStartSymbolTextLine3.Enabled = False
                        CBFinishSymbolTextLine2.Enabled = False
                        CBFinishSymbolTextLine3.Enabled = False

                End Select
            Case "builtin"
                ' In built-in mode, the shared bShow... flags decide each control's state
                ' directly, with no symbology check.
                CBFinishSymbolTextLine1.Enabled = bShowFinishTextControl1
                CBFinishSymbolTextLine2.Enabled = bShowFinishTextControl2
                CBFinishSymbolTextLine3.Enabled = bShowFinishTextControl3
                CBStartSymbolTextLine1.Enabled = bShowStartTextControl1
                CBStartSymbolTextLine2.Enabled = bShowStartTextControl2
                CBStartSymbolTextLine3.Enabled = bShowStartTextControl3
                CBStartSymbolNote.Enabled = bShowStartNoteControl
                CBSymbolNoteFinish.Enabled = bShowFinishNoteControl
            Case Else
        End Select

        Dim retval As Integer
        ' Uses the same "iShowNotesOnSchedule" key that Getcharttextoptions saves, so the checkbox
        ' reflects the last saved choice.
        retval = SetCheckBoxValue(CHKShowNotesOnSchedule, "iShowNotesOnSchedule")

        templatename = Getregistrysetting("ptemplatename", "basicgantt")
        ' Moves the process's current directory to the add-in's own folder, so relative paths used
        ' afterwards resolve there.
        ChDir(My.Application.Info.DirectoryPath)
        Logthis("4", "frmChartText_Load")
        Logthis("5", "frmChartText_Load")
        ' The start note is read into a local here. The finish note goes into the shared
        ' FinishSymbolNoteField.
        Dim StartSymbolNote As Object = Getregistrysetting("StartSymbolNote", "none")
        ' Each key falls back to "none" when nothing has been stored. These are the keys
        ' Getcharttextoptions writes.
        StartSymbolTextLine1 = Getregistrysetting("StartSymbolTextLine1", "none")
        StartSymbolTextLine2 = Getregistrysetting("StartSymbolTextLine2", "none")
        StartSymbolTextLine3 = Getregistrysetting("StartSymbolTextLine3", "none")
        FinishSymbolTextLine1 = Getregistrysetting("FinishSymbolTextLine1", "none")
        FinishSymbolTextLine2 = Getregistrysetting("FinishSymbolTextLine2", "none")
        FinishSymbolTextLine3 = Getregistrysetting("FinishSymbolTextLine3", "none")
        ' The stored value is passed as both arguments for every combo box.
        CBStartSymbolNote.Text = GetFullUpperCaseText(StartSymbolNote, StartSymbolNote)
        FinishSymbolNoteField = Getregistrysetting("FinishSymbolNote", "none")
        CBSymbolNoteFinish.Text = GetFullUpperCaseText(FinishSymbolNoteField, FinishSymbolNoteField)
        CBStartSymbolTextLine1.Text = GetFullUpperCaseText(StartSymbolTextLine1, StartSymbolTextLine1)
        CBStartSymbolTextLine2.Text = GetFullUpperCaseText(StartSymbolTextLine2, StartSymbolTextLine2)
        CBStartSymbolTextLine3.Text = GetFullUpperCaseText(StartSymbolTextLine3, StartSymbolTextLine3)
        CBFinishSymbolTextLine1.Text = GetFullUpperCaseText(FinishSymbolTextLine1, FinishSymbolTextLine1)
        CBFinishSymbolTextLine2.Text = GetFullUpperCaseText(FinishSymbolTextLine2, FinishSymbolTextLine2)
        CBFinishSymbolTextLine3.Text = GetFullUpperCaseText(FinishSymbolTextLine3, FinishSymbolTextLine3)

        bFormWizardChartTextInitialized = True
        ' The preview-update flag is cleared just before updatepic redraws the preview for this
        ' step.
        bNeedToUpdatePreview = False
        updatepic(FormWizardAddTextx)

    End Sub

    Sub Checkcharttextfields()
        Logthis("1", "checkcharttextfields")
        Try
            fnname = "checkcharttextfields"
            If Len(CBStartSymbolTextLine1.Text) < 3 Then
                If Len(StartSymbolTextLine1) > 3 Then
                    CBStartSymbolTextLine1.Text = GetFullUpperCaseText(StartSymbolTextLine1, StartSymbolTextLine1)
                Else
                    CBStartSymbolTextLine1.Text = "none"
                End If
            End If
            If Len(CBFinishSymbolTextLine1.Text) < 3 Then
                If Len(FinishSymbolTextLine1) > 3 Then
                    CBFinishSymbolTextLine1.Text = GetFullUpperCaseText(FinishSymbolTextLine1, FinishSymbolTextLine1)
                Else
                    CBFinishSymbolTextLine1.Text = "none"
                End If
            End If
        Catch ex As Exception
            Logerrormessage("E1", "checkcharttextfields")
        End Try
    End Sub
    ''' <summary>
    ''' Copies each combo box's text, passed through FixedUpText, into the shared variables and
    ''' saves it. Load reads these keys back on the next visit.
    ''' </summary>
    Private Sub Getcharttextoptions()
        Logthis("1", "getcharttextoptions")
        Try
            ' The checkbox value is kept in a shared integer and saved as a string through CStr.
            iShowNotesOnSchedule = Getcheckboxvalue(CHKShowNotesOnSchedule, "iShowNotesOnSchedule")
            With CBSymbolNoteFinish
                FinishSymbolNoteField = FixedUpText(.Text)
            End With
            With CBStartSymbolNote
                StartSymbolNoteField = FixedUpText(.Text)
            End With
            With CBStartSymbolTextLine1
                StartSymbolTextLine1 = FixedUpText(.Text)
            End With
            With CBStartSymbolTextLine2
                StartSymbolTextLine2 = FixedUpText(.Text)
            End With
            With CBStartSymbolTextLine3
                StartSymbolTextLine3 = FixedUpText(.Text)
            End With

            With CBFinishSymbolTextLine1
                FinishSymbolTextLine1 = FixedUpText(.Text)
            End With

            With CBFinishSymbolTextLine2
                FinishSymbolTextLine2 = FixedUpText(.Text)
            End With

            With CBFinishSymbolTextLine3
                FinishSymbolTextLine3 = FixedUpText(.Text)
            End With

            Saveregistrysetting("StartSymbolTextLine1", StartSymbolTextLine1)
            Saveregistrysetting("StartSymbolTextLine2", StartSymbolTextLine2)
            Saveregistrysetting("StartSymbolTextLine3", StartSymbolTextLine3)

            Saveregistrysetting("FinishSymbolTextLine1", FinishSymbolTextLine1)
            Saveregistrysetting("FinishSymbolTextLine2", FinishSymbolTextLine2)
            Saveregistrysetting("FinishSymbolTextLine3", FinishSymbolTextLine3)
            ' Each note field is saved twice: under the key Load reads ("StartSymbolNote",
            ' "FinishSymbolNote") and under a second key ending in "Field".
            Saveregistrysetting("StartSymbolNote", StartSymbolNoteField)
            Saveregistrysetting("FinishSymbolNote", FinishSymbolNoteField)

            Saveregistrysetting("StartSymbolNoteField", StartSymbolNoteField)
            Saveregistrysetting("FinishSymbolNoteField", FinishSymbolNoteField)

            Saveregistrysetting("iShowNotesOnSchedule", CStr(iShowNotesOnSchedule))

        Catch ex As Exception
            Logerrormessage("E1", "getcharttextoptions")
        End Try
    End Sub

    ''' <summary>
    ''' The mode here is lowercased, so "Builtin" and "builtin" take the same branch.
    ''' </summary>
    Private Sub BACKBUTTON_Click(sender As Object, e As EventArgs) Handles BACKBUTTON.Click
        updateposition(Me)
        fnname = "frmChartTypes - Back_Click"
        Logthis("1", "frmcharttext_Back")
        Try
            fnname = "charttext_Custom_Back_Click"
            Select Case LCase(WhichMain)
                ' Built-in and wizard modes both step back to the chart title form, and coded mode
                ' goes to the coded main form.
                Case "builtin"
                    If FormWizardChartTitlex Is Nothing Then FormWizardChartTitlex = New FormWizardChartTitle
                    Shownewform(FormWizardChartTitlex, Me)
                Case "wizard"
                    If FormWizardChartTitlex Is Nothing Then FormWizardChartTitlex = New FormWizardChartTitle
                    Shownewform(FormWizardChartTitlex, Me)
                Case "coded"

                    If FormWizardCodedMainx Is Nothing Then FormWizardCodedMainx = New FormWizardCodedMain
                    Shownewform(FormWizardCodedMainx, Me)
                ' Any mode with no matching case, such as "customtemplate", reaches this branch.
                Case Else
                    If FormWizardChartTypesx Is Nothing Then FormWizardChartTypesx = New FormWizardChartTypes
                    Shownewform(FormWizardChartTypesx, Me)
                    ' This branch hides the form and exits at once. The matched branches fall
                    ' through to the Hide after the Try block, which also runs when an exception
                    ' has been logged.
                    Me.Hide()
                    Exit Sub
            End Select
        Catch ex As Exception
            Logerrormessage("E1", "charttext_Custom_Back_Click")
        End Try
        Me.Hide()

    End Sub

    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        ' HandleUserCancel runs before the form hides, while the controls are still in place.
        HandleUserCancel()
        Me.Hide()
    End Sub


    Private Sub NEXTBUTTON_Click(sender As Object, e As EventArgs) Handles NEXTBUTTON.Click
        ' Options are collected and saved before the position update and again inside the Try, so
        ' the saved values come from the current combo text on each path.
        Getcharttextoptions()
        updateposition(Me)
        Try
            Getcharttextoptions()
            Select Case LCase(WhichMain)
                Case "coded"
                    ' ptemplatename is matched exactly as stored, with no lowercasing.
                    Select Case ptemplatename
                        Case "codedsymbols"
                            If FormWizardCodedSymbolsNewx Is Nothing Then FormWizardCodedSymbolsNewx = New FormWizardCodedSymbolsNew
                            Shownewform(FormWizardCodedSymbolsNewx, Me)
                        Case "codedsymbolsandbars", "codedsymbolsandbars2", "codedoutlined"
                            ' With a custom coded template in use, the handler returns without
                            ' showing another form or hiding this one.
                            If IusingCustomCodedTemplate = 1 Then
                                Exit Sub
                            End If
                            If FormWizardScheduleLayoutOptionsx Is Nothing Then FormWizardScheduleLayoutOptionsx = New FormWizardScheduleLayoutOptions
                            Shownewform(FormWizardScheduleLayoutOptionsx, Me)
                        Case Else
                            If FormWizardScheduleLayoutOptionsx Is Nothing Then FormWizardScheduleLayoutOptionsx = New FormWizardScheduleLayoutOptions
                            Shownewform(FormWizardScheduleLayoutOptionsx, Me)

                    End Select
                Case Else
                    ' The legend checkbox is adjusted only after the final options form has been
                    ' initialized. When legends are off, only Enabled is cleared and Visible is
                    ' left unchanged.
                    If bFinalOptionsInitialized Then
                        If bformatshowlegend = False Then
                            FormWizardScheduleLayoutOptionsx.CHKLegend.Enabled = False
                        Else
                            FormWizardScheduleLayoutOptionsx.CHKLegend.Visible = True
                            FormWizardScheduleLayoutOptionsx.CHKLegend.Enabled = True
                        End If
                    End If
                    ' Compared without LCase, unlike the Select above. Any other mode, such as
                    ' "customtemplate", shows no next form from this branch.
                    If WhichMain = "wizard" Or WhichMain = "builtin" Then
                        If FormWizardScheduleLayoutOptionsx Is Nothing Then FormWizardScheduleLayoutOptionsx = New FormWizardScheduleLayoutOptions
                        Shownewform(FormWizardScheduleLayoutOptionsx, Me)
                    End If
            End Select
        Catch ex As Exception
            Logerrormessage("E1", "charttext_NextButton_Click")
        End Try
    End Sub

    Private Sub WIZFINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click
        ' Choices are saved before the form hides and before HandleFinish runs, so the finish step
        ' sees the current selections.
        Getcharttextoptions()
        Me.Hide()
        HandleFinish()
    End Sub

    Private Sub CHKShowNotesOnSchedule_CheckedChanged(sender As Object, e As EventArgs) Handles CHKShowNotesOnSchedule.CheckedChanged

    End Sub

    Private Sub FormWizardAddText_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        ' Each time the form gets focus, it reapplies the wizard control setup, refreshes the
        ' preview and repositions itself.
        SetControlsForWizard()
        updatepic(FormWizardAddTextx)
        MoveTheForm(Me)

    End Sub

    Private Sub FormWizardAddText_Move(sender As Object, e As EventArgs) Handles Me.Move

        ' Every move is passed to formmoved, so the form's position is tracked as it changes.
        formmoved(Me)
    End Sub

    Private Sub FormWizardAddText_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Runs on first display and again on every activation, so the built-in control setup is
        ' reapplied whenever the form comes to the front.
        SetControlsForBuiltIn()
        updatepic(FormWizardAddTextx)
    End Sub

    Private Sub FormWizardAddText_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        SetControlsForBuiltIn()
    End Sub

End Class
