''' <summary>
''' A wizard page where the user sets chart symbology options: dependencies, critical tasks in red,
''' date-sensitive shading, the current-date and status lines, where summary dates come from, and
''' percent complete per bar. Load reads saved settings into shared variables, pushes them to the
''' late-bound chart object OBJMilestonesTemp, then sets and enables the controls. The flag
''' bSymbologyOptionsInitialized stays False while controls are filled, so checkbox handlers fired
''' during Load update the engine without redrawing the preview. Each handler keeps its shared
''' variable, the engine and usually the saved setting in step, and the navigation buttons collect
''' the choices through Getsymbologyvars before moving on.
''' </summary>
Public Class FormWizardSymbologyOptions
    Private Declare Sub Sleep Lib "kernel32.dll" (ByVal dwMilliseconds As UInt32)
    ''' <summary>
    ''' Collects the final choices into the shared variables before the form hides and handlefinish
    ''' runs, so the finish step sees what is on screen.
    ''' </summary>
    Private Sub WIZFINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click

        Call updateposition(Me)
        Call Getsymbologyvars()
        Me.Hide()

        Call handlefinish()
    End Sub

    Private Sub WIZNEXTBUTTON_Click(sender As Object, e As EventArgs) Handles WIZNEXTBUTTON.Click
        Call updateposition(Me)
        Call Getsymbologyvars()

        ' A WhichMain of exactly "builtin" skips column selection and goes to the chart title
        ' page; any other value, including a different case, goes to choose-columns.
        If WhichMain = "builtin" Then
            MPCWizFns.Shownewform(FormWizardChartTitlex, Me)
        Else
            MPCWizFns.Shownewform(FormWizardChooseColumnsx, Me)
        End If

        Me.Hide()
    End Sub

    Private Sub WIZBACKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZBACKBUTTON.Click
        Call updateposition(Me)
        Call Getsymbologyvars()
        Dim fixedupwhichmain As String
        ' Back compares the FixedUpText form of WhichMain, while Next compares the raw value, so
        ' the two buttons can treat the same WhichMain differently.
        fixedupwhichmain = FixedUpText(WhichMain)
        If fixedupwhichmain = "wizard" Then
            Call showmessage("whichmain is wizard, going to choosesymbology")
            Call Shownewform(FormWizardChooseSymbologyx, Me)
        Else
            Call Logthis("1", "WIZBACKBUTTON_Click SymbologyOptions")
            Call showmessage("whichmain is not wizard, going to charttypes")
            Call Shownewform(FormWizardChartTypesx, Me)
        End If

        Me.Hide()
    End Sub

    ''' <summary>
    ''' Unlike the other buttons, Cancel does not call Getsymbologyvars, so the summary-bar radio
    ''' choice is not written out; values already saved by checkbox handlers stay saved.
    ''' </summary>
    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        Call updateposition(Me)
        Me.Hide()
        Call handleusercancel()
    End Sub

    ''' <summary>
    ''' Reads each setting with a default of "1" and stores the result in the matching shared
    ''' variable, so every key, including ptemplatename and whichmain, becomes "1" when it has not
    ''' been saved before.
    ''' </summary>
    Private Sub getregistryvalues()
        Dim KeyName, defaultval, Test5 As String

        KeyName = "isdatesensitive"
        defaultval = "1"
        Test5 = Getregistrysetting(KeyName, defaultval)
        isDateSensitive = Test5
        KeyName = "ganttshowdependencies"
        defaultval = "1"
        Test5 = Getregistrysetting(KeyName, defaultval)
        ganttshowdependencies = Test5
        KeyName = "icriticaltasksRed"
        defaultval = "1"
        Test5 = Getregistrysetting(KeyName, defaultval)
        icriticaltasksRed = Test5
        KeyName = "iShowBaseline"
        defaultval = "1"
        Test5 = Getregistrysetting(KeyName, defaultval)
        iShowBaseline = Test5
        KeyName = "iAddProjectSummaryBars"
        defaultval = "1"
        Test5 = Getregistrysetting(KeyName, defaultval)
        iAddProjectSummaryBars = Test5
        KeyName = "setpercentcompleteforindividualbars"
        defaultval = "1"
        Test5 = Getregistrysetting(KeyName, defaultval)
        setpercentcompleteforindividualbars = Test5
        KeyName = "ganttshowstatusline"
        defaultval = "1"
        Test5 = Getregistrysetting(KeyName, defaultval)
        ganttshowstatusline = Test5
        KeyName = "ptemplatename"
        defaultval = "1"
        Test5 = Getregistrysetting(KeyName, defaultval)
        ptemplatename = Test5
        KeyName = "ganttshowcurrentdateline"
        defaultval = "1"
        Test5 = Getregistrysetting(KeyName, defaultval)
        ganttshowcurrentdateline = Test5
        KeyName = "whichmain"
        defaultval = "1"
        Test5 = Getregistrysetting(KeyName, defaultval)
        WhichMain = Test5
        KeyName = "shadetaskrowpercent"
        defaultval = "1"
        Test5 = Getregistrysetting(KeyName, defaultval)
        shadetaskrowpercent = Test5


    End Sub
    ''' <summary>
    ''' Maps the radio pair to iAddProjectSummaryBars, project summary dates to 1 and milestones to
    ''' 0, and saves it at once. The status line is not read here because the CHKStatusLine handler
    ''' keeps ganttshowstatusline current through Checkstatusline.
    ''' </summary>
    Private Sub Getsymbologyvars()
        Dim KeyName, NewSetting As String

        If RBProjectSummaryDates.Checked Then
            iAddProjectSummaryBars = 1
            KeyName = "iAddProjectSummaryBars"
            NewSetting = CStr("1")
            Call Saveregistrysetting(KeyName, NewSetting)
        Else
            KeyName = "iAddProjectSummaryBars"
            NewSetting = CStr("0")
            Call Saveregistrysetting(KeyName, NewSetting)
            iAddProjectSummaryBars = 0
        End If

        ganttshowdependencies = Getcheckboxvalue(CHKganttshowdependencies, "ganttshowdependencies")
        icriticaltasksRed = Getcheckboxvalue(CHKcriticaltasksRed, "icriticaltasksRed")
        isDateSensitive = Getcheckboxvalue(CHKShadeSymbolsAndBars, "isDateSensitive")
        ganttshowcurrentdateline = Getcheckboxvalue(CHKDateLine, "ganttshowcurrentdateline")
        setpercentcompleteforindividualbars = Getcheckboxvalue(CHKsetpercentcompleteforindividualbars, "setpercentcompleteforindividualbars")

    End Sub

    Private Sub FormWizardSymbologyOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim objms As Object
        Dim KeyName, Test5, NewSetting As String

        fnname = "frmSymbologyOptions_Load"

        Try
            ' objms is a late-bound Object, so members resolve at run time; a call that fails
            ' jumps to the outer Catch, skipping the remaining setup but still reaching the final
            ' flag set and updatepic.
            objms = OBJMilestonesTemp
            ' Held False while controls are filled so CheckedChanged handlers fired by the
            ' assignments below skip preview refreshes, and the percent-complete handler exits
            ' without saving.
            bSymbologyOptionsInitialized = False
            KeyName = "ishowbaseline"
            Test5 = "1"
            iShowBaseline = Getregistrysettinginteger(KeyName, Test5)
            KeyName = "iAddProjectSummaryBars"
            Test5 = "1"
            iAddProjectSummaryBars = Getregistrysettinginteger(KeyName, Test5)
            KeyName = "setpercentcompleteforindividualbars"
            ' On first run, percent complete per bar defaults to off, unlike baseline and summary
            ' bars, which default to 1.
            Test5 = "0" ' default for 1st run
            setpercentcompleteforindividualbars = Getregistrysettinginteger(KeyName, Test5)

            If setpercentcompleteforindividualbars = 1 Then
                CHKsetpercentcompleteforindividualbars.CheckState = CheckState.Checked
            Else
                CHKsetpercentcompleteforindividualbars.CheckState = CheckState.Unchecked
            End If

            ' With iAddProjectSummaryBars at 1 the project summary radio is checked; with 0, or
            ' any other value, the milestones radio is checked.
            If iAddProjectSummaryBars = 1 Then
                RBProjectSummaryDates.Checked = True
            Else
                RBMilestonesSummaryDates.Checked = True
            End If

            ' The "statusline" template forces the status date line on, both in the engine and in
            ' the saved setting, before CHKStatusLine is set below.
            If ptemplatename = "statusline" Then
                Call objms.setmiscproperty("ShowStatusDateLine", 1)
                KeyName = "ganttshowstatusline"
                NewSetting = ("1")
                Call Saveregistrysetting(KeyName, NewSetting)
                ganttshowstatusline = 1
            End If

            ' The values returned here drive the engine calls further down.
            isDateSensitive = SetCheckBoxValue(CHKShadeSymbolsAndBars, "isDateSensitive")

            ganttshowdependencies = SetCheckBoxValue(CHKganttshowdependencies, "ganttshowdependencies")
            ' Each change runs CHKcriticaltasksRed_CheckedChanged and so Setcriticalred;
            ' SetControlsOnorOff later unchecks this box.
            CHKcriticaltasksRed.Checked = True
            ganttshowcurrentdateline = SetCheckBoxValue(CHKDateLine, "ganttshowcurrentdateline")
            ganttshowstatusline = SetCheckBoxValue(CHKStatusLine, "ganttshowstatusline")

            setpercentcompleteforindividualbars = SetCheckBoxValue(CHKsetpercentcompleteforindividualbars, "setpercentcompleteforindividualbars")

            ' With the "statusline" template, the fill-to-status state of symbols and connectors
            ' is left as the engine already has it.
            If ptemplatename <> "statusline" Then

                If isDateSensitive = 1 Then
                    Call objms.setsymbolfilltostatus("on")
                    Call objms.setconnectorfilltostatus("on")

                Else

                    Call objms.setsymbolfilltostatus("off")
                    Call objms.setconnectorfilltostatus("off")

                End If

            End If
            If ganttshowdependencies = 1 Then
                Call objms.SetShowLinks("on")
            Else
                Call objms.SetShowLinks("off")
            End If

            Call Setcriticalred()
            If ganttshowcurrentdateline = 1 Then
                Call objms.setmiscproperty("ShowCurrentDateLine", 1)
            Else
                Call objms.setmiscproperty("ShowCurrentDateLine", 0)
            End If
            If ganttshowstatusline = 1 Then
                Call objms.setmiscproperty("ShowStatusDateLine", 1)
                ' When the status line is shown, it is also coloured pure red, RGB(255, 0, 0),
                ' which is 255.
                Call objms.setmiscproperty("CurrentDateStatusLineColor", RGB(255, 0, 0))
            Else
                Call objms.setmiscproperty("ShowStatusDateLine", 0)

            End If

            ' shadetaskrowpercent is not read in this method; it comes from the shared value. On,
            ' the gridlines use light grey (192,192,192) and white; off passes 0 as the first
            ' argument.
            If shadetaskrowpercent = 1 Then
                Call objms.SetPercentCompleteGridlines(1, RGB(192, 192, 192), RGB(255, 255, 255), 1, 0, 5)

            Else
                Call objms.SetPercentCompleteGridlines(0, RGB(0, 0, 0), RGB(255, 192, 192), 1, 0, 5)

            End If
            fnname = "load choosesymbology"

            ' Must be True before SetControlsOnorOff runs, because that method does nothing
            ' otherwise; from here on, checkbox changes refresh the preview.
            bSymbologyOptionsInitialized = True

            ' Any failure in SetControlsForWizard is swallowed so the control setup that follows
            ' still runs.
            Try
                If WhichMain = "wizard" Then
                    Call SetControlsForWizard()
                End If
            Catch ex As Exception
            End Try
            Call SetControlsOnorOff()
            ' Run again because SetControlsOnorOff has just unchecked the critical red box, so the
            ' engine colours match the final box state.
            Call Setcriticalred()

            Call MoveTheForm(Me)


            ' Runs after SetControlsOnorOff, so its per-symbology disabling overrides the
            ' enablement taken from the MPCWizMain flags.
            Call SetsymbologychoicesEnabledOrDisabled()


            objms = Nothing


        Catch ex As Exception
            Call logerrormessage("E1", "load choosesymbology")
        End Try

        ' Set again after the Catch so the flag is True even when the setup above failed partway.
        bSymbologyOptionsInitialized = True

        Call updatepic(Me)

    End Sub
    ''' <summary>
    ''' Reads the status line box into ganttshowstatusline, shows or hides the status date line in
    ''' the engine (red when shown) and saves the value as a string.
    ''' </summary>
    Sub Checkstatusline()
        Dim KeyName As String

        ganttshowstatusline = Getcheckboxvalue(CHKStatusLine, "ganttshowstatusline")

        Try
            Dim objms As Object
            objms = OBJMilestonesTemp

            If ganttshowstatusline = 1 Then
                Call objms.setmiscproperty("ShowStatusDateLine", 1)
                Call objms.setmiscproperty("CurrentDateStatusLineColor", RGB(255, 0, 0))
            Else
                Call objms.setmiscproperty("ShowStatusDateLine", 0)
            End If

            KeyName = "ganttshowstatusline"
            Call Saveregistrysetting(KeyName, CStr(ganttshowstatusline))


            objms = Nothing


        Catch ex As Exception
            Call logerrormessage("E1", "checkstatusline")

        End Try
    End Sub
    ''' <summary>
    ''' RGB packs the channels as R + G*256 + B*65536 and drops alpha; for example, a colour with R
    ''' 255, G 128, B 0 gives 255 + 32768 = 33023.
    ''' </summary>
    Function torgbint(inval As System.Drawing.Color) As Long
        Dim r, b, g As Integer

        b = inval.B
        r = inval.R
        g = inval.G

        torgbint = RGB(r, g, b)
    End Function
    ''' <summary>
    ''' Copies the shapes of connector 2 to horizontal connector 8, symbol 3 to 15 and symbol 4 to
    ''' 16, then colours slots 8, 15 and 16 red or restores them from icriticaltasksRed. The coded
    ''' templates are skipped entirely.
    ''' </summary>
    Sub Setcriticalred()
        Dim shapenumber As Integer
        Dim oldoutlinecolor, oldfillcolor, oldsymbolcolor, oldgraphsymbolcolor As Long

        ' LCase makes these template matches ignore case.
        If LCase(ptemplatename) = "codedsymbolsandbars" Then Exit Sub
        If LCase(ptemplatename) = "codedoutlined" Then Exit Sub
        If LCase(ptemplatename) = "codedsymbolsandbars2" Then Exit Sub

        Dim objms As Object
        objms = OBJMilestonesTemp
        ' The colours are read from slots 2 and 3, which this method never changes, so unchecking
        ' always restores the source colours however often the box is toggled. These reads sit
        ' outside any Try, so a failure here reaches the caller.
        oldoutlinecolor = objms.GetToolboxConnectorProperty(2, "OutlineColor")
        oldfillcolor = objms.GetToolboxConnectorProperty(2, "FillColor")
        oldsymbolcolor = objms.GetToolboxSymbolProperty(3, "FillColor")
        oldgraphsymbolcolor = objms.GetToolboxSymbolProperty(3, "OutlineColor")
        Try

            shapenumber = objms.GetToolboxConnectorProperty(2, "Shape")
            Call objms.SetToolboxHorizontalConnectorProperty(8, "Shape", shapenumber)
            shapenumber = objms.GetToolboxSymbolProperty(3, "Shape")
            ' Symbol 16 takes its shape from symbol 4, but on restore it gets symbol 3's colours,
            ' like symbol 15.
            Call objms.SetToolboxSymbolProperty(15, "Shape", shapenumber)
            shapenumber = objms.GetToolboxSymbolProperty(4, "Shape")
            Call objms.SetToolboxSymbolProperty(16, "Shape", shapenumber)

        Catch ex As Exception
            Call logerrormessage("E1", "setcriticalred")
        End Try

        ' A separate Try means a failed shape copy, logged as E1, does not stop the colouring
        ' step, logged as E2.
        Try
            If icriticaltasksRed = 1 Then
                Call objms.SetToolboxHorizontalConnectorProperty(8, "Fillcolor", RGB(255, 0, 0))
                Call objms.setToolboxsymbolproperty((15), "Fillcolor", RGB(255, 0, 0))
                Call objms.SetToolboxHorizontalConnectorProperty(8, "OutlineColor", RGB(255, 0, 0))
                Call objms.setToolboxsymbolproperty((15), "OutlineColor", RGB(255, 0, 0))

                Call objms.setToolboxsymbolproperty((15), "Fillcolor", RGB(255, 0, 0))
                Call objms.setToolboxsymbolproperty((16), "OutlineColor", RGB(255, 0, 0))
                Call objms.setToolboxsymbolproperty((16), "Fillcolor", RGB(255, 0, 0))
                Call objms.SetToolboxHorizontalConnectorProperty(8, "AfterStatusFillColor", RGB(255, 0, 0))
            Else
                Call objms.SetToolboxHorizontalConnectorProperty(8, "Fillcolor", oldfillcolor)
                ' When not red, the fill after the status date is reset to white, RGB(255, 255,
                ' 255) = 16777215.
                Call objms.SetToolboxHorizontalConnectorProperty(8, "AfterStatusFillColor", RGB(255, 255, 255))

                Call objms.SetToolboxHorizontalConnectorProperty(8, "OutlineColor", oldoutlinecolor)
                Call objms.setToolboxsymbolproperty((15), "Fillcolor", oldsymbolcolor)
                Call objms.setToolboxsymbolproperty((15), "FillColorAfterStatus", RGB(255, 255, 255))

                Call objms.setToolboxsymbolproperty((15), "OutlineColor", oldgraphsymbolcolor)
                Call objms.setToolboxsymbolproperty((16), "Fillcolor", oldsymbolcolor)
                Call objms.setToolboxsymbolproperty((16), "FillColorAfterStatus", RGB(255, 255, 255))

                Call objms.setToolboxsymbolproperty((16), "OutlineColor", oldgraphsymbolcolor)


            End If
        Catch ex As Exception
            Call logerrormessage("E2", "setcriticalred")
        End Try

        objms = Nothing
    End Sub

    ''' <summary>
    ''' Does nothing unless bSymbologyOptionsInitialized is True, so Load calls it only after
    ''' setting the flag. A Checked assignment here that changes a box fires its CheckedChanged
    ''' handler, which updates the engine, saves the registry value and refreshes the preview. The
    ''' boxes are set from the values just loaded, except critical red, which is turned off.
    ''' </summary>
    Sub SetControlsOnorOff()
        If bSymbologyOptionsInitialized Then
            CHKsetpercentcompleteforindividualbars.Enabled = MPCWizFns.bShowPercentControls
            CHKcriticaltasksRed.Enabled = MPCWizMain.bShowColorCriticalRedControl
            CHKganttshowdependencies.Enabled = MPCWizMain.bShowDependenciesControl
            CHKShadeSymbolsAndBars.Enabled = MPCWizMain.bShowShadeSymbolsAndBarsControl

            CHKDateLine.Enabled = MPCWizMain.bShowDateLineControl
            CHKStatusLine.Enabled = MPCWizMain.bShowStatusLineControl
            RBProjectSummaryDates.Enabled = MPCWizMain.bShowSummaryBarControls
            RBMilestonesSummaryDates.Enabled = MPCWizMain.bShowSummaryBarControls

            CHKcriticaltasksRed.Checked = False

            CHKDateLine.Checked = (ganttshowcurrentdateline = 1)

            CHKsetpercentcompleteforindividualbars.Checked = (setpercentcompleteforindividualbars = 1)


            CHKganttshowdependencies.Checked = (ganttshowdependencies = 1)

            CHKStatusLine.Checked = (ganttshowstatusline = 1)
            CHKShadeSymbolsAndBars.Checked = (isDateSensitive = 1)
            If ptemplatename = "basicgantt6" Then

                CHKganttshowdependencies.Enabled = MPCWizMain.bShowDependenciesControl

            End If


        End If
    End Sub

    ''' <summary>
    ''' For "builtin" it returns before touching anything, leaving the enablement from
    ''' SetControlsOnorOff. Otherwise it enables every control except the percent-complete box, then
    ''' disables by WizardSymbologyType. Types that match no case, and the two current-bar cases,
    ''' keep everything enabled, and matching is exact and case-sensitive.
    ''' </summary>
    Sub SetsymbologychoicesEnabledOrDisabled()


        fnname = "setsymbologychoicesEnabledOrDisabled"

        Call Logthis("1", "setsymbologychoicesEnabledOrDisabled")

        If WhichMain = "builtin" Then
            Exit Sub
        Else
            CHKcriticaltasksRed.Enabled = True
            CHKganttshowdependencies.Enabled = True
            CHKShadeSymbolsAndBars.Enabled = True
            CHKDateLine.Enabled = True
            CHKStatusLine.Enabled = True
            RBProjectSummaryDates.Enabled = True
            RBMilestonesSummaryDates.Enabled = True

        End If

        Select Case WizardSymbologyType
            Case "ganttbars-current"


            Case "ganttbars-currentandbaseline", "currentandbaseline"


            Case "ganttbars-customsymbology", "ganttbars-customsymbology2", "custom", "ganttbars-customsymbologywizard", "ganttbars-customsymbology2wizard"
                CHKcriticaltasksRed.Enabled = False
            Case "ganttbars-compactsequential", "compactsequential"

                RBProjectSummaryDates.Enabled = False
                RBMilestonesSummaryDates.Enabled = False
                CHKganttshowdependencies.Enabled = False
                CHKcriticaltasksRed.Enabled = False

                CHKStatusLine.Enabled = False
                ' Compact sequential also clears the shared status-line value, without changing
                ' the box, the engine or the saved setting.
                ganttshowstatusline = 0

            Case "ganttbars-spacesaver", "spacesaver"

                CHKganttshowdependencies.Enabled = False
                CHKShadeSymbolsAndBars.Enabled = False
                CHKDateLine.Enabled = True
                CHKStatusLine.Enabled = True
                RBProjectSummaryDates.Enabled = False
                RBMilestonesSummaryDates.Enabled = False
                CHKcriticaltasksRed.Enabled = False
            Case "milestones-condensedfinishdates", "condensedfinishdates"

                CHKganttshowdependencies.Enabled = False
                CHKShadeSymbolsAndBars.Enabled = False
                CHKDateLine.Enabled = True
                CHKStatusLine.Enabled = True
                RBProjectSummaryDates.Enabled = False
                RBMilestonesSummaryDates.Enabled = False
            Case "milestones-finishdates", "finishdates"

                CHKganttshowdependencies.Enabled = False
                CHKShadeSymbolsAndBars.Enabled = True
                CHKDateLine.Enabled = True
                CHKStatusLine.Enabled = True


            Case "milestones-finishandbaseline", "finishandbaseline"


                CHKganttshowdependencies.Enabled = False

                CHKDateLine.Enabled = True
                CHKStatusLine.Enabled = True

            Case "milestones-finishdatesrolleduptosummarylevel", "finishdatesrolleduptosummarylevel"

                CHKganttshowdependencies.Enabled = False
                CHKShadeSymbolsAndBars.Enabled = False

                CHKDateLine.Enabled = True
                CHKStatusLine.Enabled = True
                ' The milestones radio is forced before both radios are disabled, so
                ' Getsymbologyvars later saves iAddProjectSummaryBars as 0 for this type.
                RBMilestonesSummaryDates.Checked = True
                RBProjectSummaryDates.Enabled = False
                RBMilestonesSummaryDates.Enabled = False

        End Select
    End Sub


    ''' <summary>
    ''' Refreshes the preview through FormWizardSymbologyOptionsx rather than Me, then repositions
    ''' the form.
    ''' </summary>
    Private Sub FormWizardSymbologyOptions_GotFocus(sender As Object, e As EventArgs) Handles MyBase.GotFocus
        Call updatepic(FormWizardSymbologyOptionsx)
        Call MoveTheForm(Me)
    End Sub


    Private Sub CHKcriticaltasksRed_CheckedChanged(sender As Object, e As EventArgs) Handles CHKcriticaltasksRed.CheckedChanged

        ' The engine follows the box even during Load, because Setcriticalred runs whatever the
        ' flag; only the preview waits for initialization.
        icriticaltasksRed = Getcheckboxvalue(CHKcriticaltasksRed, "icriticaltasksRed")
        Call Setcriticalred()

        If bSymbologyOptionsInitialized Then
            bNeedToUpdatePreview = True
            Call updatepic(Me)
        End If
    End Sub

    Private Sub CHKDateLine_CheckedChanged(sender As Object, e As EventArgs) Handles CHKDateLine.CheckedChanged
        Dim KeyName As String

        Try
            Dim objms As Object
            objms = OBJMilestonesTemp

            ' Engine and saved value are both updated whatever the flag, so changes made by Load
            ' are saved too; the preview refresh comes before the save.
            ganttshowcurrentdateline = Getcheckboxvalue(CHKDateLine, "ganttshowcurrentdateline")
            If ganttshowcurrentdateline = 1 Then
                Call objms.setmiscproperty("ShowCurrentDateLine", 1)
            Else
                Call objms.setmiscproperty("ShowCurrentDateLine", 0)
            End If



            If bSymbologyOptionsInitialized Then
                bNeedtoShowPreview = True
                bNeedToUpdatePreview = True
                Call updatepic(FormWizardSymbologyOptionsx)

            End If
            KeyName = "ganttshowcurrentdateline"
            Call Saveregistrysetting(KeyName, CStr(ganttshowcurrentdateline))

            objms = Nothing
        Catch ex As Exception
            Call logerrormessage("E1", "SymbologyOptions_DateLine_CheckedChanged")

        End Try

    End Sub

    Private Sub CHKStatusLine_CheckedChanged(sender As Object, e As EventArgs) Handles CHKStatusLine.CheckedChanged
        Dim KeyName As String

        ' Checkstatusline already updates the engine and saves ganttshowstatusline, so this
        ' handler adds only the preview refresh.
        Call Checkstatusline()

        If bSymbologyOptionsInitialized Then
            bNeedtoShowPreview = True
            bNeedToUpdatePreview = True
            Call updatepic(Me)

        End If
        KeyName = "bSymbologyOptionsInitialized"
        ' CStr of a Boolean stores the text "True" or "False" under this key.
        Call Saveregistrysetting(KeyName, CStr(bSymbologyOptionsInitialized))
    End Sub

    ''' <summary>
    ''' There is no Try here, so a failing engine call reaches whatever changed the box, including
    ''' Load's outer Catch.
    ''' </summary>
    Private Sub CHKganttshowdependencies_CheckedChanged(sender As Object, e As EventArgs) Handles CHKganttshowdependencies.CheckedChanged
        Dim KeyName As String

        ganttshowdependencies = Getcheckboxvalue(CHKganttshowdependencies, "ganttshowdependencies")
        Dim objms As Object
        objms = OBJMilestonesTemp
        If ganttshowdependencies = 1 Then
            Call objms.SetShowLinks("on")

        Else
            Call objms.SetShowLinks("off")
        End If
        If bSymbologyOptionsInitialized Then
            bNeedtoShowPreview = True
            bNeedToUpdatePreview = True
            Call updatepic(Me)

        End If
        objms = Nothing
        KeyName = "ganttshowdependencies"
        Call Saveregistrysetting(KeyName, CStr(ganttshowdependencies))
    End Sub

    Private Sub CHKsetpercentcompleteforindividualbars_CheckedChanged(sender As Object, e As EventArgs) Handles CHKsetpercentcompleteforindividualbars.CheckedChanged
        Dim KeyName As String

        ' Returns while the form is loading, so filling the box in Load neither saves the setting
        ' nor refreshes the preview; once past this check, the later flag test is always True.
        If Not bSymbologyOptionsInitialized Then
            Exit Sub
        End If

        ' Reads CheckState directly instead of using Getcheckboxvalue: Checked gives 1 and
        ' anything else gives 0.
        If CHKsetpercentcompleteforindividualbars.CheckState = CheckState.Checked Then
            setpercentcompleteforindividualbars = 1
        Else
            setpercentcompleteforindividualbars = 0

        End If

        KeyName = "setpercentcompleteforindividualbars"
        Call Saveregistrysetting(KeyName, CStr(setpercentcompleteforindividualbars))

        If bSymbologyOptionsInitialized Then
            bNeedtoShowPreview = True
            bNeedToUpdatePreview = True
            Call updatepic(Me)


        End If

    End Sub

    Private Sub CHKShadeSymbolsAndBars_CheckedChanged(sender As Object, e As EventArgs) Handles CHKShadeSymbolsAndBars.CheckedChanged
        Dim KeyName As String


        Try
            Dim objms As Object
            objms = OBJMilestonesTemp

            isDateSensitive = Getcheckboxvalue(CHKShadeSymbolsAndBars, "isDateSensitive")
            If isDateSensitive = 1 Then
                Call objms.setsymbolfilltostatus("on")
                Call objms.setconnectorfilltostatus("on")


            Else
                Call objms.setsymbolfilltostatus("off")
                Call objms.setconnectorfilltostatus("off")
                ' Switching shading off here also deletes all status symbols, which the off path
                ' in Load does not do.
                Call objms.DeleteAllStatusSymbols()


            End If


            KeyName = "isDateSensitive"
            Call Saveregistrysetting(KeyName, CStr(isDateSensitive))

            If bSymbologyOptionsInitialized Then

                ' This refresh sets only bNeedToUpdatePreview and leaves bNeedtoShowPreview as it
                ' was.
                bNeedToUpdatePreview = True
                bNeedToUpdatePreview = True
                Call updatepic(Me)


            End If

            objms = Nothing
        Catch ex As Exception
            Call logerrormessage("E1", "SymbologyOptions_ShadeSymbolsAndBars_CheckedChanged")

        End Try
    End Sub

    Private Sub FormWizardSymbologyOptions_Move(sender As Object, e As EventArgs) Handles Me.Move
        ' Passes the form to formmoved on every move so its position can be tracked.
        Call formmoved(Me)
    End Sub

    Private Sub FormWizardSymbologyOptions_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Refreshes the preview once the form is actually on screen.
        Call updatepic(Me)

    End Sub

    ''' <summary>
    ''' Changing the radios has no immediate effect; the choice is read only when Getsymbologyvars
    ''' runs from the Finish, Next or Back button.
    ''' </summary>
    Private Sub RBProjectSummaryDates_CheckedChanged(sender As Object, e As EventArgs) Handles RBProjectSummaryDates.CheckedChanged

    End Sub
End Class
