''' <summary>
''' Wizard page where the user picks a color theme, schedule shading, toolbox colors and gridline
''' options. Each change is applied at once to the OBJMilestonesTemp object through
''' Reapplycolortheme, and then the preview picture is refreshed. Load fills the theme combo from a
''' "|"-separated list that this object returns and sets the defaults. Only after that does it set
''' the initialized flag, so control events raised while the defaults are set do nothing. The Back,
''' Cancel and Finish buttons all record the form position, and Finish also saves the paper size and
''' bar settings before it hands off.
''' </summary>
Public Class FormWizardColorTheme
    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByRef dwData As Double) As Integer
    Const HH_DISPLAY_TOPIC = &H0
    Const HH_HELP_CONTEXT = &HF
    Public updateneeded As Boolean
    ''' <summary>
    ''' Closing the form by any means ends the wizard through MPCWizMain.cleanupandend. The button
    ''' handlers hide the form instead, and hiding does not raise this event.
    ''' </summary>
    Private Sub FormFinalOptions2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        MPCWizMain.cleanupandend()

    End Sub

    Private Sub FormFinalOptions2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        MoveTheForm(Me)


        ' While this flag is False, Reapplycolortheme exits at once, so the CheckState and Text
        ' assignments below cannot apply a theme halfway through setup.
        MPCWizMain.bFinalOptions2Initialized = False


        MPCWizMain.applyshadowsandhighlights = SetCheckBoxValue(CHKHighlights, "applyshadowsandhighlights")
        updateneeded = True

        ' Only the "codedsymbols" template runs the extra field-list setup.
        Select Case ptemplatename

            Case "codedsymbols"

                Setupoptfieldlist()

            Case Else

        End Select
        Dim s1 As String
        Dim slist() As String
        Dim imax As Integer
        Dim i As Integer
        s1 = OBJMilestonesTemp.getcolorthemelist
        ' For example, "Aqua|Ocean" splits into two entries with imax 1, and the loop below then
        ' adds only index 0.
        slist = Split(s1, "|")
        imax = UBound(slist)


        bLeaveOutGridlines = False
        bIncludeToolboxColors = True
        CHKToolBoxColors.CheckState = CheckState.Checked
        CHKLeaveOutGridlines.CheckState = CheckState.Unchecked

        CBcolortheme.Items.Add("none")
        For i = 0 To imax - 1
            ' The name is lowercased before comparing, so the toolbar theme is left out in any
            ' casing.
            If LCase(slist(i)) <> "mlscurrentthemetoolbar" Then                                  'exclude current theme toolbar
                CBcolortheme.Items.Add(slist(i))
            End If
        Next i
        CBColorThemeShading.Text = "Use Schedule Shading"   ' use schedule shading as the default

        ' The starting selection is "none", so the call below applies no theme but still refreshes
        ' the preview.
        CBcolortheme.Text = "none"

        bFinalOptions2Initialized = True

        ' This is the one explicit apply after setup, now that the flag allows it.
        Reapplycolortheme()


    End Sub
    ''' <summary>
    ''' Logs entry under its own name and logs any exception with code E1 instead of raising it.
    ''' </summary>
    Sub Setupoptfieldlist()
        Dim i As Integer
        fnname = "setupoptfieldlist"
        Logthis("1", "setupoptfieldlist")
        Try
            For i = 1 To 900

            Next i
        Catch ex As Exception
            Logerrormessage("E1", "setupoptfieldlist")
        End Try
    End Sub

    Sub Reapplycolortheme()
        If bFinalOptions2Initialized = False Then Exit Sub
        Dim sleavegridlines, sincludetoolbox As String

        Dim sColorTheme As String
        Dim varx As Object
        ' The object is held as Object, so applycolorthemeex and the toolbox setters are bound
        ' late, at run time.
        varx = OBJMilestonesTemp
        sColorTheme = CBcolortheme.Text
        showmessage("theme: " & sColorTheme)
        ' Text shorter than three characters, such as an empty combo, falls back to the aqua
        ' theme.
        If Len(sColorTheme) < 3 Then
            sColorTheme = "aqua"
            CBcolortheme.Text = "Aqua"
        End If

        If sColorTheme <> "none" Then
            showmessage("theme: 2" & sColorTheme)

            If CHKToolBoxColors.CheckState = CheckState.Checked Then
                bIncludeToolboxColors = True
            Else
                bIncludeToolboxColors = False
            End If


            ' The flags are passed to applycolorthemeex as the strings "True" and "False", not as
            ' Booleans.
            If bIncludeToolboxColors = True Then
                sincludetoolbox = "True"
            Else
                sincludetoolbox = "False"
            End If
            If bLeaveOutGridlines = True Then
                sleavegridlines = "True"
            Else
                sleavegridlines = "False"
            End If
            showmessage("theme: 3" & sColorTheme)

            varx.applycolorthemeex(sColorTheme, shadingtype, sincludetoolbox, sleavegridlines)

            showmessage("theme:4 " & sColorTheme)
            ' When critical tasks are flagged red, toolbox connector 8 and symbols 15 and 16 are
            ' filled red. Otherwise they are filled grey (192,192,192) with errors ignored, and
            ' only that branch saves the theme to the registry.
            If icriticaltasksRed = 1 Then
                showmessage("theme:5 " & sColorTheme)
                varx.SetToolboxHorizontalConnectorProperty(8, "FillColor", RGB(255, 0, 0))
                varx.SetToolboxSymbolProperty(15, "FillColor", RGB(255, 0, 0))
                varx.SetToolboxSymbolProperty(16, "FillColor", RGB(255, 0, 0))
            Else
                showmessage("theme:6 " & sColorTheme)
                Try
                    varx.SetToolboxHorizontalConnectorProperty(8, "FillColor", RGB(192, 192, 192))
                    varx.SetToolboxSymbolProperty(15, "FillColor", RGB(192, 192, 192))
                    varx.SetToolboxSymbolProperty(16, "FillColor", RGB(192, 192, 192))
                Catch ex As Exception

                End Try


                Saveregistrysetting("colortheme", sColorTheme)
            End If
        End If
        showmessage("theme:7 " & sColorTheme)
        ' The preview is refreshed even when the theme is "none".
        bNeedToUpdatePreview = True
        updatepic(FormWizardColorThemex)
        varx = Nothing

    End Sub

    Private Sub CBColorThemeShading_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBColorThemeShading.SelectedIndexChanged
        Dim selected As Integer
        ' The index is 0-based, so it is shifted to a 1-based shading type and 3 is replaced by 4.
        ' For example, index 2 gives 3, which becomes 4, while index 0 gives 1.
        selected = CBColorThemeShading.SelectedIndex + 1
        If selected = 3 Then selected = 4                                                       ' this skip 3 which is not used now. we replaced it with no task shading
        shadingtype = selected
        Reapplycolortheme()
    End Sub
    Private Sub Getthemesettings()

        ' Reads from the layout options form, so that form must already exist.
        papersizestring = FormWizardScheduleLayoutOptionsx.CBPaperSizes.Text            ' store paper size for saving in registry

        Saveregistrysetting("spibarstring", spibarstring)

    End Sub

    Private Sub CHKLeaveOutGridlines_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKLeaveOutGridlines.CheckedChanged
        bLeaveOutGridlines = CBool(Getcheckboxvalue(CHKLeaveOutGridlines, "bLeaveOutGridlines"))
        Reapplycolortheme()
    End Sub
    Private Sub ToolBoxColors_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHKToolBoxColors.CheckedChanged
        bIncludeToolboxColors = CBool(Getcheckboxvalue(CHKToolBoxColors, "bIncludeToolboxColors"))
        Reapplycolortheme()
    End Sub
    Private Sub Highlights_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHKHighlights.CheckedChanged
        ' Only stores the setting; unlike the other checkboxes, it does not reapply the theme.
        applyshadowsandhighlights = Getcheckboxvalue(CHKHighlights, "applyshadowsandhighlights")

    End Sub

    Private Sub CBcolortheme_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcolortheme.SelectedIndexChanged
        Reapplycolortheme()
    End Sub

    Private Sub HandleCancel()

        Me.Hide()
        cleanupandend()


    End Sub

    ''' <summary>
    ''' Next only saves the settings and does not change forms.
    ''' </summary>
    Private Sub HandleNext()
        Getthemesettings()

    End Sub

    Private Sub TXTNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleNext()
    End Sub

    Private Sub BTNBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub TXTBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Shownewform(FormWizardScheduleLayoutOptionsx, Me)

    End Sub

    Private Sub TXTCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        HandleCancel()

    End Sub


    ''' <summary>
    ''' Records the position before hiding, so the next form can open in the same place.
    ''' </summary>
    Private Sub CANCELBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZCANCELBUTTON.Click
        updateposition(Me)
        Me.Hide()
        HandleUserCancel()

    End Sub

    ''' <summary>
    ''' Settings are saved after hiding and before HandleFinish runs.
    ''' </summary>
    Private Sub FINISHBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZFINISHBUTTON.Click

        updateposition(Me)
        Me.Hide()
        Getthemesettings()
        HandleFinish()

    End Sub

    Private Sub BACKBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZBACKBUTTON.Click
        updateposition(Me)

        ' In "coded" mode Back does nothing; otherwise it returns to the layout options page.
        Select Case WhichMain
            Case "coded"
                Exit Select

            Case Else
                Shownewform(FormWizardScheduleLayoutOptionsx, Me)

        End Select

    End Sub

    ''' <summary>
    ''' Focus redraws the preview and repositions the form.
    ''' </summary>
    Private Sub FormWizardColorTheme_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        updatepic(Me)
        MoveTheForm(Me)
    End Sub

    ''' <summary>
    ''' Each move is reported through formmoved.
    ''' </summary>
    Private Sub FormWizardColorTheme_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Move
        formmoved(Me)
    End Sub


    Private Sub FormWizardColorTheme_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        updatepic(Me)
    End Sub


End Class
