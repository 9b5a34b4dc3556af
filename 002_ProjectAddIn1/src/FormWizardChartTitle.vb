''' <summary>
''' Lets the user head the chart with either three typed title lines or the active project's title
''' and subject, and pushes that choice into the milestones object held in OBJMilestonesTemp and
''' into the preview picture. Load reads saved settings and project properties and fills the text
''' boxes. It then sets bFormWizardChartTitleInitialized so that UpdateTitle may run. After that,
''' radio, leave, move and activation events call UpdateTitle, which applies the titles and writes
''' them to the registry. Next, Back and Finish call GetTitleValues to store the typed lines before
''' another wizard form is shown or the wizard finishes. Title text and iOverrideTitle live in
''' shared fields that other wizard forms also use.
''' </summary>
Public Class FormWizardChartTitle


    Private Sub FormWizardChartTitle_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        bFormWizardChartTitleInitialized = False
        ' WhichMain must be known before UpdateTitle runs, because UpdateTitle and the Back button
        ' both branch on it.
        WhichMain = Getregistrysetting("whichmain", "builtin")
        OBJProject = Globals.MilestonesProjectAddIn.Application.ActiveProject
        projecttitle = OBJProject.Title
        projectsubject = OBJProject.Subject

        MoveTheForm(Me)

        ' With no stored setting, the default "1" selects the typed-title option.
        iOverrideTitle = Getregistrysettinginteger("ioverridetitle", "1")
        ' Setting Checked raises the CheckedChanged handlers, so UpdateTitle is called here before the
        ' text boxes are filled and returns at once while the flag is False. The UpdateTitle call
        ' below applies the filled values.
        If iOverrideTitle = 1 Then
            RBEntered.Checked = True
        Else
            RBFromProject.Checked = True
        End If

        TBtitle1override.Text = title1override
        TBtitle2override.Text = title2override
        TBtitle3override.Text = title3override
        TBFromProject1.Text = projecttitle
        TBFromProject2.Text = projectsubject

        bFormWizardChartTitleInitialized = True
        UpdateTitle()

        updatepic(Me)
        Exit Sub

    End Sub


    ''' <summary>
    ''' iOverrideTitle is first reset to 0 and set back to 1 only when this button has become
    ''' checked. When this button loses its check, nothing is written to the registry here.
    ''' </summary>
    Private Sub RBEntered_CheckedChanged(sender As Object, e As EventArgs) Handles RBEntered.CheckedChanged
        iOverrideTitle = 0
        If RBEntered.Checked = True Then
            iOverrideTitle = 1
            RBFromProject.Checked = False
            iOverrideTitle = 1
            ' Only non-empty stored lines are copied back, so an empty stored line leaves the
            ' box's current text in place.
            If title1override IsNot Nothing And title1override <> "" Then TBtitle1override.Text = title1override
            If title2override IsNot Nothing And title2override <> "" Then TBtitle2override.Text = title2override
            If title3override IsNot Nothing And title3override <> "" Then TBtitle3override.Text = title3override

            Saveregistrysetting("ioverridetitle", CStr(iOverrideTitle))
        End If
        UpdateTitle()
        updatepic(Me)

    End Sub

    ''' <summary>
    ''' Copies the typed lines into the shared fields and saves them, but only while typed titles
    ''' are selected. Unlike UpdateTitle, it writes only non-empty lines, so an empty box keeps the
    ''' previously stored registry value.
    ''' </summary>
    Sub GetTitleValues()
        WhichMain = Getregistrysetting("whichmain", "builtin")

        ' WhichMain is read again here, so a custom template skips all saving even if the setting
        ' changed after Load.
        If WhichMain = "customtemplate" Then Exit Sub

        title1override = TBtitle1override.Text

        If RBEntered.Checked = True Then
            title1override = TBtitle1override.Text
            title2override = TBtitle2override.Text
            title3override = TBtitle3override.Text
            If title1override IsNot Nothing And title1override <> "" Then Saveregistrysetting("title1override", title1override)

            Saveregistrysetting("iOverrideTitle", CStr(iOverrideTitle))

            If title2override IsNot Nothing And title2override <> "" Then Saveregistrysetting("title2override", title2override)
            If title3override IsNot Nothing And title3override <> "" Then Saveregistrysetting("title3override", title3override)

        End If

    End Sub

    ''' <summary>
    ''' Leaving a box reapplies the titles. The TextChanged handler is empty, so typing alone does
    ''' not refresh the preview.
    ''' </summary>
    Private Sub TBtitle1override_Leave(eventSender As Object, eventArgs As EventArgs) Handles TBtitle1override.Leave
        UpdateTitle()
    End Sub

    Private Sub TBTitle2override_Leave(eventSender As Object, eventArgs As EventArgs) Handles TBtitle2override.Leave
        UpdateTitle()
    End Sub

    Private Sub TBTitle3override_Leave(eventSender As Object, eventArgs As EventArgs) Handles TBtitle3override.Leave
        UpdateTitle()
    End Sub

    Private Sub WIZNEXTBUTTON_Click(sender As Object, e As EventArgs) Handles WIZNEXTBUTTON.Click

        ' Once the final options form has been initialized, its legend checkbox is enabled exactly
        ' when bformatshowlegend is True.
        If bFinalOptionsInitialized = True Then

            If bformatshowlegend = False Then
                FormWizardScheduleLayoutOptionsx.CHKLegend.Enabled = False
            Else
                FormWizardScheduleLayoutOptionsx.CHKLegend.Enabled = True
            End If
        End If

        ' Titles are stored before this form hides, so the next step reads current values.
        GetTitleValues()
        updateposition(Me)
        ' The two custom-symbology types go to the layout options step, and every other type goes
        ' to the add-text step. Each target form is created on first use and then reused.
        If WizardSymbologyType = "ganttbars-customsymbology" Or WizardSymbologyType = "ganttbars-customsymbology2" Then
            If FormWizardScheduleLayoutOptionsx Is Nothing Then FormWizardScheduleLayoutOptionsx = New FormWizardScheduleLayoutOptions
            Shownewform(FormWizardScheduleLayoutOptionsx, Me)
        Else
            If FormWizardAddTextx Is Nothing Then FormWizardAddTextx = New FormWizardAddText
            Shownewform(FormWizardAddTextx, Me)
        End If

        Me.Hide()

        Exit Sub
    End Sub

    ''' <summary>
    ''' Cancel records the window position but does not store the typed titles.
    ''' </summary>
    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        updateposition(Me)
        Me.Hide()
        HandleUserCancel()
        Exit Sub
    End Sub

    ''' <summary>
    ''' The target depends on WhichMain, as last read from the registry in GetTitleValues. "builtin"
    ''' goes to symbology options when bShowSymbologyOptionsDialog is set and otherwise to chart
    ''' types. "wizard" goes to stoplights. "coded" and "customtemplate" go to chart types.
    ''' </summary>
    Private Sub WIZBACKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZBACKBUTTON.Click
        GetTitleValues()
        updateposition(Me)
        Select Case WhichMain
            Case "builtin"
                If bShowSymbologyOptionsDialog Then
                    If FormWizardSymbologyOptionsx Is Nothing Then FormWizardSymbologyOptionsx = New FormWizardSymbologyOptions
                    Shownewform(FormWizardSymbologyOptionsx, Me)
                Else
                    If FormWizardChartTypesx Is Nothing Then FormWizardChartTypesx = New FormWizardChartTypes
                    Shownewform(FormWizardChartTypesx, Me)
                End If
            Case "wizard"
                If FormWizardStoplightsx Is Nothing Then FormWizardStoplightsx = New FormWizardStoplights
                Shownewform(FormWizardStoplightsx, Me)
            Case "coded"
                If FormWizardChartTypesx Is Nothing Then FormWizardChartTypesx = New FormWizardChartTypes
                Shownewform(FormWizardChartTypesx, Me)
            Case "customtemplate"
                If FormWizardChartTypesx Is Nothing Then FormWizardChartTypesx = New FormWizardChartTypes
                Shownewform(FormWizardChartTypesx, Me)
        End Select

        Me.Hide()
        Exit Sub

    End Sub

    Sub UpdateTitle() 'updates the title based on values in the textboxes and what if any option the user has selected
        fnname = "UpdateTitle"
        ' Declared without a type, so the settitle and settitleproperty calls are bound at run
        ' time against the object in OBJMilestonesTemp. Setting this local to Nothing at the end
        ' clears only the local reference.
        Dim OBJMilestones
        OBJMilestones = OBJMilestonesTemp

        ' Until Load has filled the text boxes there is nothing to apply.
        If Not bFormWizardChartTitleInitialized Then Exit Sub

        ' Under a custom template, titles are neither applied nor saved.
        If WhichMain = "customtemplate" Then Exit Sub

        Try
            title1override = TBtitle1override.Text

            ' In typed mode all three lines are applied and saved, empty ones included, so
            ' clearing a box also clears its stored value.
            If RBEntered.Checked = True Then

                title1override = TBtitle1override.Text
                title2override = TBtitle2override.Text
                title3override = TBtitle3override.Text

                With TBtitle1override
                    OBJMilestones.settitle1(.Text)
                End With
                Saveregistrysetting("title1override", title1override)

                With TBtitle2override
                    OBJMilestones.settitle2(.Text)
                End With
                Saveregistrysetting("title2override", title2override)

                With TBtitle3override
                    OBJMilestones.settitle3(.Text)
                End With
                Saveregistrysetting("title3override", title3override)

            Else
                ' This branch runs when RBEntered is unchecked. If RBFromProject was not yet
                ' checked, setting it raises RBFromProject_CheckedChanged, which calls UpdateTitle
                ' again.
                RBFromProject.Checked = True
                With TBFromProject1
                    OBJMilestones.settitle1(.Text)
                End With

                With TBFromProject2
                    OBJMilestones.settitle2(.Text)
                End With

                ' The project supplies only a title and a subject, so the third line is cleared.
                OBJMilestones.settitle3("")
            End If

            bNeedToShowPreview = True
            OBJMilestones.settitleproperty("ExtraSpaceBelow", 1)

        Catch ex As Exception
            ' Errors are logged and not rethrown. The preview flag is still set and the picture
            ' refreshed afterwards.
            Logerrormessage("E1", "UpdateTitle")
        End Try
        bNeedToUpdatePreview = True
        updatepic(Me)

        OBJMilestones = Nothing

        Exit Sub

    End Sub

    ''' <summary>
    ''' Finish stores the titles but, unlike Next and Back, does not record the window position.
    ''' </summary>
    Private Sub WIZFINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click

        GetTitleValues()
        Me.Hide()

        HandleFinish()

        Exit Sub

    End Sub

    Private Sub FormWizardChartTitle_GotFocus(sender As Object, e As EventArgs) Handles MyBase.GotFocus
        updatepic(Me)
        MoveTheForm(Me)
        Exit Sub

    End Sub

    Private Sub RBFromProject_CheckedChanged(sender As Object, e As EventArgs) Handles RBFromProject.CheckedChanged

        ' iOverrideTitle changes here only while RBEntered still reads as checked. Otherwise the
        ' value already held is what gets saved.
        If RBEntered.Checked = True Then
            If RBFromProject.Checked = True Then
                RBEntered.Checked = False
                iOverrideTitle = 0
            Else
                iOverrideTitle = 1
            End If
        End If
        Saveregistrysetting("iOverrideTitle", CStr(iOverrideTitle))
        UpdateTitle()
        updatepic(Me)
        Exit Sub

    End Sub

    ''' <summary>
    ''' Each move reapplies the titles and then passes the new position to formmoved.
    ''' </summary>
    Private Sub FormWizardChartTitle_Move(sender As Object, e As EventArgs) Handles MyBase.Move
        UpdateTitle()
        formmoved(Me)
        Exit Sub

    End Sub
    Private Sub FormWizardChartTitle_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        updatepic(Me)
        Exit Sub
    End Sub

    Private Sub TBtitle1override_TextChanged(sender As Object, e As EventArgs) Handles TBtitle1override.TextChanged

    End Sub

    ''' <summary>
    ''' Activation reapplies the titles so that returning from another wizard step refreshes the
    ''' preview.
    ''' </summary>
    Private Sub FormWizardChartTitle_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        UpdateTitle()
        updatepic(Me)
        Exit Sub
    End Sub
End Class
