' Runs the wizard page where the user picks final layout options: legend, best fit, row reduction,
' lines per page and paper size. On load, initfinaloptions fills the controls from registry values
' and shared globals. The change handlers return early until bFinalOptionsInitialized is True, so
' control changes made during setup are ignored. After setup, changes push values into
' OBJMilestonesTemp and call showfinal to redraw the preview. Back, Next and Finish first call
' getfinalsettings to copy the controls into globals and the registry, then navigate; Back picks
' the previous page from WhichMain and ptemplatename.
Option Explicit On

Public Class FormWizardScheduleLayoutOptions

    Private Sub UpdownLinesPerPage_ValueChanged(sender As Object, e As EventArgs) Handles UpdownLinesPerPage.ValueChanged
        ' While the form is hidden, for example during Load when initfinaloptions sets the value,
        ' the change is ignored and no preview is drawn.
        If Not (Me.Visible) Then
            Exit Sub
        End If
        ' The up-down holds a Decimal; it is converted before being stored and pushed to the
        ' preview through showfinal.
        LinesPerPage = Convert.ToInt32(Me.UpdownLinesPerPage.Value)
        Showfinal()
    End Sub


    Private Sub WIZBACKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZBACKBUTTON.Click
        Call updateposition(Me)
        ' Saves the current choices before leaving, so they are restored when this page is reached
        ' again.
        getfinalsettings()
        ' Lowercasing makes the path match here case-insensitive.
        wizardpath = LCase(WhichMain)

        Select Case wizardpath
            Case "wizard"
                ' Both custom Gantt symbology variants go back to the chart title page; every
                ' other wizard symbology goes back to the add-text page.
                If WizardSymbologyType = "ganttbars-customsymbology" Or WizardSymbologyType = "ganttbars-customsymbology2" Then
                    Call shownewform(FormWizardChartTitlex, Me)

                Else
                    Call shownewform(FormWizardAddTextx, Me)
                End If
            Case "builtin"
                ' These five built-in templates go back to the chart title page; any other
                ' built-in template goes back to the add-text page.
                If ptemplatename = "presentationtimeline" Or ptemplatename = "spacesaver" Or ptemplatename = "condensedfinishdates" Or ptemplatename = "scatterchart" Or ptemplatename = "presentationtimeline-angledtext" Then
                    Select Case ptemplatename
                        Case "presentationtimeline"
                        Case "condensedfinishdates"
                        Case "scatterchart"
                        Case "presentationtimeline-angledtext"

                    End Select
                    Call shownewform(FormWizardChartTitlex, Me)

                Else
                    Call shownewform(FormWizardAddTextx, Me)
                End If

            Case "coded"
                ' Among coded templates, plain coded symbols and the listed bar and finish-date
                ' variants have their own previous pages; any other coded template returns to the
                ' coded main page.
                Select Case ptemplatename
                    Case "codedsymbols"
                        Call shownewform(FormWizardCodedSymbolsNewx, Me)
                    Case "codedsymbolsandbars", "codedsymbolsandbars2", "codedoutlined", "codedfinishdates", "codedganttbars", "codedganttchart", "codedsymbolswithslips"
                        Call shownewform(FormWizardAddTextx, Me)
                    Case Else
                        Call shownewform(FormWizardCodedMainx, Me)
                End Select
            Case "customtemplate"
                Call shownewform(FormWizardCustomTemplatex, Me)
        End Select
        Call getfinalsettings()
    End Sub


    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        ' Cancel stores the window position but not the settings, so changes made on this page are
        ' not saved.
        Call updateposition(Me)
        Me.Hide()
        Call HandleUserCancel()
    End Sub

    Private Sub WIZNEXTBUTTON_Click(sender As Object, e As EventArgs) Handles WIZNEXTBUTTON.Click
        Call updateposition(Me)
        Call getfinalsettings()
        ' Only non-coded paths advance to the color theme page; on the "coded" path, clicking Next
        ' does nothing.
        If WhichMain <> "coded" Then
            Call shownewform(FormWizardColorThemex, Me)
            Exit Sub
        End If
    End Sub


    Private Sub FormWizardScheduleLayoutOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call logthis("-------------------------------------", "------------------------------------------")
        Call MoveTheForm(Me)
        ' These two values must be loaded before initfinaloptions, because it branches on both.
        ' The defaults "builtin" and "basicgantt" apply when nothing is saved.
        WhichMain = getregistrysetting("whichmain", "builtin")
        ptemplatename = getregistrysetting("ptemplatename", "basicgantt")
        Call initfinaloptions()
        bFinalOptionsInitialized = True
        Call updatepic(Me)
    End Sub

    Private Sub WIZFINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click
        Call updateposition(Me)
        Me.Hide()
        Call getfinalsettings()
        Call HandleFinish()
    End Sub
    ''' <summary>
    ''' Copies the control states into the shared globals and saves them to the registry under the
    ''' keys that initfinaloptions reads back.
    ''' </summary>
    Private Sub getfinalsettings()

        iShowLegend = getcheckboxvalue(CHKLegend, "showlegend")
        iSetBestFit = getcheckboxvalue(CHKSetBestFit, "SetBestFit")
        iReduceRows = getcheckboxvalue(CHKreducerows, "reducerows")
        Call logthis("1", "getfinalsettings iShowLegend = " & iShowLegend & " iSetbestfit = " & iSetBestFit)

        papersizestring = CBPaperSizes.Text
        Dim linesPerPageText As String = UpdownLinesPerPage.Text
        ' The up-down's displayed text, not its Value, is converted implicitly to LinesPerPage.
        LinesPerPage = linesPerPageText
        OBJMilestonesTemp.setlinesperpage(LinesPerPage)
        ' The text boxes may hold a preset size, a custom entry, or a width that
        ' CBPaperSizes_SelectedIndexChanged widened to fit the columns.
        pagesizex = smartstringtodouble(TBpagesizex.Text)
        pagesizey = smartstringtodouble(TBpagesizey.Text)
        ' The paper name is saved so that the next load can refill the size boxes from it.
        pagedimensions = CBPaperSizes.Text
        Call saveregistrysetting("iShowLegend", CStr(iShowLegend))
        Call saveregistrysetting("pagedimensions", pagedimensions)
        Call saveregistrysetting("pagesizex", CStr(pagesizex))
        Call saveregistrysetting("pagesizey", CStr(pagesizey))
        Call saveregistrysetting("linesperpage", CStr(LinesPerPage))
        Call saveregistrysetting("reducerows", CStr(iReduceRows))
        Call saveregistrysetting("iBestFit", CStr(iSetBestFit))

    End Sub

    ''' <summary>
    ''' Maps a paper name to width by height in inches, in landscape order; metric sizes are
    ''' converted, for example A4 29.7 cm / 2.54 = 11.69.
    ''' </summary>
    Public Sub getpagesizesfrompagedimensions(pagedimensions As String)
        ' For "custom", it returns before the globals are reread, so pagesizex and pagesizey keep
        ' their earlier values.
        If LCase(pagedimensions) = "custom" Then
            'use the custom values
            Exit Sub
        Else
            Select Case pagedimensions
                Case "Letter Size(11 by 8.5 in)"
                    TBpagesizex.Text = "11.0"
                    TBpagesizey.Text = "8.5"
                Case "Legal Size(14 by 8.5 in)"
                    TBpagesizex.Text = "14.0"
                    TBpagesizey.Text = "8.5"
                Case "Ansi B(17 by 11 in)"
                    TBpagesizex.Text = "17.0"
                    TBpagesizey.Text = "11.0"
                ' Two spellings of the same name map to one size.
                Case "Ansi C(22 by 17 in)", "Ansi C(22 by 27 in)"
                    TBpagesizex.Text = "22.0"
                    TBpagesizey.Text = "17.0"
                Case "Ansi D(34 by 22 in)"
                    TBpagesizex.Text = "34.0"
                    TBpagesizey.Text = "22.0"
                Case "Ansi E(44 by 34 in)"
                    TBpagesizex.Text = "44.0"
                    TBpagesizey.Text = "34.0"
                Case "A4(29.7 by 21 cm)"
                    TBpagesizex.Text = "11.69"
                    TBpagesizey.Text = "8.27"
                Case "A3(42 by 29.7 cm)"
                    TBpagesizex.Text = "16.53"
                    TBpagesizey.Text = "11.69"
                Case "A2(59.4 by 42 cm)", "A2(59.4 by 43 cm)"
                    TBpagesizex.Text = "23.38"
                    TBpagesizey.Text = "16.53"
                Case "A1(84.1 by 59.4 cm)"
                    TBpagesizex.Text = "33.11"
                    TBpagesizey.Text = "23.38"
                Case "A0(118 by 84.1 cm)"
                    TBpagesizex.Text = "46.46"
                    TBpagesizey.Text = "33.11"
                Case "Executive Size(10.75 by 7.25 in)"
                    TBpagesizex.Text = "10.75"
                    TBpagesizey.Text = "7.25"

            End Select
        End If

        ' Any name not listed leaves the text boxes unchanged, and the globals are reread from
        ' whatever they hold.
        pagesizex = smartstringtodouble(TBpagesizex.Text)
        pagesizey = smartstringtodouble(TBpagesizey.Text)


    End Sub
    ''' <summary>
    ''' Sets up navigation buttons and option controls from the registry and globals, then marks the
    ''' page as initialized.
    ''' </summary>
    Public Sub initfinaloptions()
        Dim transparentcolor As Color
        ' The alpha value of 11 makes the Next caption nearly invisible on the wizard and builtin
        ' paths while the button stays enabled.
        transparentcolor = Color.FromArgb(11, 11, 11, 11)

        WIZNEXTBUTTON.Enabled = True
        WIZNEXTBUTTON.Visible = True
        WIZNEXTBUTTON.ForeColor = SystemColors.ControlText
        If WhichMain = "wizard" Or WhichMain = "builtin" Then
            Me.WIZNEXTBUTTON.ForeColor = transparentcolor
        End If
        ' The basicgantt3 template has no Next step, so the button is removed.
        If ptemplatename = "basicgantt3" Then
            WIZNEXTBUTTON.Enabled = False
            WIZNEXTBUTTON.Visible = False
        End If


        ' Each setting falls back to the given default when no registry value exists.
        iSetBestFit = getregistrysettinginteger("iBestFit", "1")
        applyshadowsandhighlights = getregistrysettinginteger("applyshadowsandhighlights", "1")
        LinesPerPage = getregistrysettinginteger("linesperpage", "10")
        iAddProjectSummaryBars = getregistrysettinginteger("iAddProjectSummaryBars", "1")
        iShowLegend = getregistrysettinginteger("iShowLegend", "1")
        icriticaltasksRed = getregistrysettinginteger("icriticaltasksRed", "1")
        pagedimensions = getregistrysetting("pagedimensions", "Letter Size(11 by 8.5 in)")

        If pagedimensions <> "" Then

            ' Setting Text can raise SelectedIndexChanged, which returns early while
            ' bFinalOptionsInitialized is still False.
            CBPaperSizes.Text = pagedimensions

            Call getpagesizesfrompagedimensions(pagedimensions)
        End If


        ' For "custom" or an empty name, these boxes show whatever pagesizex and pagesizey held
        ' before.
        TBpagesizex.Text = pagesizex
        TBpagesizey.Text = pagesizey

        CHKSetBestFit.Enabled = True
        CHKSetBestFit.CheckState = CheckState.Unchecked
        ' The two coded symbols-and-bars templates lock every option and force the legend off.
        If ptemplatename <> "codedsymbolsandbars" And ptemplatename <> "codedsymbolsandbars2" Then
            ' With best fit on, lines per page is decided automatically, so its controls are
            ' disabled and row reduction becomes available.
            If iSetBestFit = 1 Then
                CHKSetBestFit.CheckState = CheckState.Checked
                UpdownLinesPerPage.Enabled = False
                CHKreducerows.Enabled = True
                Li.Enabled = False
                ' iReduceRows comes from the global's current value; it is not reread from the
                ' registry here.
                If iReduceRows = 1 Then
                    CHKreducerows.CheckState = CheckState.Checked
                End If
            Else
                CHKSetBestFit.CheckState = CheckState.Unchecked
                CHKreducerows.Enabled = False
                UpdownLinesPerPage.Enabled = True
                Li.Enabled = True
            End If

            ' A NumericUpDown throws if the assigned value is outside its Minimum and Maximum.
            UpdownLinesPerPage.Value = LinesPerPage
            CHKLegend.Enabled = True
            CHKSetBestFit.Enabled = True
            Call logthis("1", "initfinaloptions - iShowLegend = " & iShowLegend)
            If iShowLegend = 1 Then
                Call logthis("2", "initfinaloptions - setting checkbox to Checked")
                CHKLegend.CheckState = CheckState.Checked
            Else
                CHKLegend.CheckState = CheckState.Unchecked
            End If

        Else
            'must be codedsymbolsandbars
            UpdownLinesPerPage.Value = LinesPerPage
            CHKSetBestFit.Enabled = False
            CHKLegend.CheckState = CheckState.Unchecked
            CHKreducerows.Enabled = False
            UpdownLinesPerPage.Enabled = False
            Li.Enabled = False
            CHKLegend.Enabled = False
            ' The forced legend-off value reaches the registry only when getfinalsettings runs.
            iShowLegend = 0
        End If

        ' Keeps the up-down's enabled state in line with the Li control on every branch.
        UpdownLinesPerPage.Enabled = Li.Enabled
        bFinalOptionsInitialized = True


    End Sub

    Private Sub FormWizardScheduleLayoutOptions_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        ' Refreshes the preview picture and repositions the form whenever it regains focus.
        Call updatepic(FormWizardScheduleLayoutOptionsx)
        Call MoveTheForm(Me)
    End Sub

    ''' <summary>
    ''' Fills the size boxes for the chosen paper, widens the page if the table columns do not fit,
    ''' saves the size and redraws.
    ''' </summary>
    Private Sub CBPaperSizes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBPaperSizes.SelectedIndexChanged

        Dim iIndex As Integer
        Dim totcolwidth As Double
        Dim tempwidth As Double
        Dim itempwidth As Integer

        If Not bFinalOptionsInitialized Then
            'don't try to do stuff unless everything is initialized
            Exit Sub
        End If

        ' Uses the same table as getpagesizesfrompagedimensions. "custom" is not listed, so typed
        ' sizes stay as they are.
        Select Case CBPaperSizes.Text
            Case "Letter Size(11 by 8.5 in)"
                TBpagesizex.Text = "11.0"
                TBpagesizey.Text = "8.5"
            Case "Legal Size(14 by 8.5 in)"
                TBpagesizex.Text = "14.0"
                TBpagesizey.Text = "8.5"
            Case "Ansi B(17 by 11 in)"
                TBpagesizex.Text = "17.0"
                TBpagesizey.Text = "11.0"
            Case "Ansi C(22 by 17 in)", "Ansi C(22 by 27 in)"
                TBpagesizex.Text = "22.0"
                TBpagesizey.Text = "17.0"
            Case "Ansi D(34 by 22 in)"
                TBpagesizex.Text = "34.0"
                TBpagesizey.Text = "22.0"
            Case "Ansi E(44 by 34 in)"
                TBpagesizex.Text = "44.0"
                TBpagesizey.Text = "34.0"
            Case "A4(29.7 by 21 cm)"
                TBpagesizex.Text = "11.69"
                TBpagesizey.Text = "8.27"
            Case "A3(42 by 29.7 cm)"
                TBpagesizex.Text = "16.53"
                TBpagesizey.Text = "11.69"
            Case "A2(59.4 by 42 cm)", "A2(59.4 by 43 cm)"
                TBpagesizex.Text = "23.38"
                TBpagesizey.Text = "16.53"
            Case "A1(84.1 by 59.4 cm)"
                TBpagesizex.Text = "33.11"
                TBpagesizey.Text = "23.38"
            Case "A0(118 by 84.1 cm)"
                TBpagesizex.Text = "46.46"
                TBpagesizey.Text = "33.11"
            Case "Executive Size(10.75 by 7.25 in)"
                TBpagesizex.Text = "10.75"
                TBpagesizey.Text = "7.25"
        End Select


        Dim pagesizexraw As Double
        Dim pagesizeyraw As Double
        totcolwidth = 0
        pagesizexraw = smartstringtodouble(TBpagesizex.Text)
        pagesizeyraw = smartstringtodouble(TBpagesizey.Text)
        ' A width outside 5 to 300, such as 0 from unparsable text, is treated as 11 for the fit
        ' check. The height is not range-checked.
        If pagesizexraw < 5 Or pagesizexraw > 300 Then
            pagesizexraw = 11
        End If

        'loop thru columns in table and add up the total width
        For iIndex = 1 To 5
            tempwidth = smartstringtodouble(OBJMilestonesTemp.getcolumnproperty(iIndex, "width"))
            totcolwidth = totcolwidth + tempwidth
        Next

        For iIndex = 11 To 15
            tempwidth = smartstringtodouble(OBJMilestonesTemp.getcolumnproperty(iIndex, "width"))
            totcolwidth = totcolwidth + tempwidth
        Next

        ' Widens the page when the ten column widths plus 3 do not fit. For example, columns
        ' totalling 9.6 on Letter give 12.6 > 11, so the width becomes 10 + 3 = 13. The total
        ' is rounded up, so 8.5 becomes 9.
        If totcolwidth + 3 > pagesizexraw Then
            itempwidth = CInt(Math.Ceiling(totcolwidth)) + 3
            ' The integer width is written back so the box shows the widened page.
            TBpagesizex.Text = itempwidth
            pagesizexraw = itempwidth
        End If
        Call saveregistrysetting("pagesizex", CStr(pagesizexraw))
        Call saveregistrysetting("pagesizey", CStr(pagesizeyraw))


        pagesizex = pagesizexraw
        pagesizey = pagesizeyraw

        Call showfinal()
    End Sub

    ''' <summary>
    ''' A shown legend reserves a height of 0.8 in the preview; a hidden legend reserves none.
    ''' </summary>
    Private Sub CHKLegend_CheckedChanged(sender As Object, e As EventArgs) Handles CHKLegend.CheckedChanged
        If Not bFinalOptionsInitialized Then
            'don't try to do stuff unless everything is initialized
            Exit Sub
        End If
        ' A value of 1 is treated as the checked, legend-shown state.
        iShowLegend = getcheckboxvalue(CHKLegend, "showlegend")
        If iShowLegend = 1 Then
            OBJMilestonesTemp.SetLegendHeight(0.8)
        Else
            OBJMilestonesTemp.SetLegendHeight(0)
        End If
        Call showfinal()

    End Sub

    ''' <summary>
    ''' Pushes the page size and lines per page into OBJMilestonesTemp and redraws the preview
    ''' picture.
    ''' </summary>
    Public Sub showfinal()
        fnname = "showfinal"
        Try
            ' This flag is set before the visibility check, so a preview pending while the form is
            ' hidden is still recorded.
            bNeedtoShowPreview = True

            If Not (Me.Visible) Then
                Exit Sub
            End If
            If bFinalOptionsInitialized Then
                Dim pagesizexraw As Double
                Dim pagesizeyraw As Double
                pagesizexraw = smartstringtodouble(TBpagesizex.Text)
                pagesizeyraw = smartstringtodouble(TBpagesizey.Text)

                ' A size of 100 or more on either axis is not applied to the preview, though the
                ' paper handler accepts widths up to 300.
                If pagesizeyraw < 100 And pagesizexraw < 100 Then
                    OBJMilestonesTemp.setpagesize(pagesizexraw, pagesizeyraw)
                End If

            End If
            ' The up-down's text is passed even before initialization, once the form is visible.
            OBJMilestonesTemp.setlinesperpage(UpdownLinesPerPage.Text)

            bNeedToUpdatePreview = True
            Call updatepic(Me)
        Catch ex As Exception
            ' Errors are logged and swallowed, so a failed redraw does not stop the wizard.
            Call logerrormessage("E1", "showfinal")
        End Try
    End Sub

    ''' <summary>
    ''' Toggling best fit switches which controls are usable. It does not redraw the preview, and
    ''' the value is saved only on navigation.
    ''' </summary>
    Private Sub CHKSetBestFit_CheckedChanged(sender As Object, e As EventArgs) Handles CHKSetBestFit.CheckedChanged
        If Not bFinalOptionsInitialized Then
            'don't try to do stuff unless everything is initialized
            Exit Sub
        End If
        If CHKSetBestFit.CheckState = CheckState.Checked Then
            CHKreducerows.Enabled = True
            UpdownLinesPerPage.Enabled = False
            Li.Enabled = False
            iSetBestFit = 1

        Else

            CHKreducerows.Enabled = False
            UpdownLinesPerPage.Enabled = True
            Li.Enabled = True
            iSetBestFit = 0

        End If

    End Sub

    Private Sub CHKreducerows_CheckedChanged(sender As Object, e As EventArgs) Handles CHKreducerows.CheckedChanged
        If Not bFinalOptionsInitialized Then
            'don't try to do stuff unless everything is initialized
            Exit Sub
        End If
        ' The CheckState number is stored: 1 for Checked, 0 for Unchecked, 2 for Indeterminate.
        iReduceRows = CHKreducerows.CheckState
    End Sub


    Private Sub FormWizardScheduleLayoutOptions_Move(sender As Object, e As EventArgs) Handles Me.Move

        ' Records the new position each time the form moves.
        Call formmoved(Me)

    End Sub

    Private Sub FormWizardScheduleLayoutOptions_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Draws the preview once the form is first visible, since showfinal returns early while it
        ' is hidden during Load.
        Call updatepic(Me)
    End Sub
End Class
