' Runs a wizard page that decides whether a stoplight column is added and how it is worked out:
' from one number field, from two number fields, from two date fields, or from a status field. On
' load it reads the saved field names and stoplight type from settings and sets the radio buttons
' and combo boxes to match. Only after that does it set bStopsInitialized, so the change handlers
' that fire during setup return early. The option handlers keep Stoplighttype, the visible picture
' panel and the combo lists in step. Back, Next and Finish call Getstoplightinfo, which writes the
' page state to settings before the form is switched.
Option Strict Off
Option Explicit On

Partial Public Class FormWizardStoplights
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Command code for the HtmlHelp API that displays a topic.
	''' </summary>
	Private Const HH_DISPLAY_TOPIC As Integer = 0
	''' <summary>
	''' Command code for the HtmlHelp API that opens the help file at a numeric context id, as
	''' Helpbutton_Renamed_Click does.
	''' </summary>
	Private Const HH_HELP_CONTEXT As Integer = 15
	Private ReadOnly bspecialdropdownset As Boolean

	''' <summary>
	''' Binds to the ANSI HtmlHelp entry point in HHCtrl.ocx, so pszFile is marshalled as an ANSI
	''' string.
	''' </summary>
	Private Declare Ansi Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByRef dwData As Double) As Integer

	Private Sub Back_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

	End Sub
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Cleanup only runs once loading has finished; a cancel during setup does nothing here.
        If bStopsInitialized = False Then Exit Sub

        cleanupandend()
	End Sub
	
	Private Sub ColumnHeading_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TBColumnHeading.Leave
		If bStopsInitialized = False Then Exit Sub
		
		If Len(TBColumnHeading.Text) > 1 Then
		End If
		
	End Sub
	
	''' <summary>
	''' When the two-date option becomes checked, Picture1 is shown, the combos are reloaded with
	''' date fields, the number options are cleared, and the saved date field names are put back
	''' into both combos.
	''' </summary>
	Private Sub CompareTwoDateColumns_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RBCompareTwoDateColumns.CheckedChanged
		If bStopsInitialized = False Then Exit Sub
		
		'UPGRADE_WARNING: Couldn't resolve default property of object eventSender.Checked. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		' Updates for the select case statement
		If eventSender.Checked Then
			Picture1.Visible = True
			Picture2.Visible = False
			PICStatusfield.Visible = False
			
			' This runs before Stoplighttype is set to the date type. If the page was on another
			' type, Setstoplightdatefields therefore skips copying the combo text, which may still
			' hold number field names, into the date fields.
			Setstoplightdatefields()
			If RBCompareTwoDateColumns.Checked = True Then
				Stoplighttype = "CompareTwoDateColumns"
				RBSingleNumber.Checked = False
				RBCompareTwoNumberColumns.Checked = False
			End If
			
			CBstoplightA.Enabled = True
			CBstoplightB.Enabled = True
			' The saved names are written after the lists are reloaded, so the combos show the
			' previously chosen date columns.
			CBstoplightA.Text = stoplightdatefieldA
			CBstoplightB.Text = stoplightdatefieldB
		End If
	End Sub
	
	''' <summary>
	''' This mirrors the date handler for two number columns: it shows Picture1, clears the other
	''' options and reloads both combos with number fields.
	''' </summary>
	Private Sub CompareTwoNumberColumns_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RBCompareTwoNumberColumns.CheckedChanged
		If bStopsInitialized = False Then Exit Sub
		
		If RBCompareTwoNumberColumns.Checked Then
			Picture1.Visible = True
			Picture2.Visible = False
			PICStatusfield.Visible = False
			' Updates for the select case statement
			
			If RBCompareTwoNumberColumns.Checked = True Then
				Stoplighttype = "CompareTwoNumberColumns"
                RBSingleNumber.Checked = False
				RBCompareTwoDateColumns.Checked = False
			End If
			
			showmessage("Setstoplightnumberfields CompareTwoNumberColumns_CheckedChanged ")
			Setstoplightnumberfields()
            CBstoplightA.Enabled = True
			CBstoplightB.Enabled = True
			' The saved names pass through FixedUpText for display, and Getstoplightinfo applies
			' the same function when it saves them.
			CBstoplightA.Text = FixedUpText(stoplightnumberfieldA)
			CBstoplightB.Text = FixedUpText(stoplightnumberfieldB)
		End If
	End Sub
	
	''' <summary>
	''' The single-number option shows Picture2 and enables only combo A, because one field is
	''' compared. Combo B is disabled and is not reloaded.
	''' </summary>
	Private Sub RBSingleNumber_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RBSingleNumber.CheckedChanged
		If bStopsInitialized = False Then
			showmessage("singlenumberchecked , not initialized")
			Exit Sub
		End If
		
		' Updates for the select case statement
		If RBSingleNumber.Checked = True Then
			Picture1.Visible = False
			Picture2.Visible = True
			PICStatusfield.Visible = False
			
			If RBSingleNumber.Checked = True Then
				Stoplighttype = "SingleNumber"
				RBCompareTwoDateColumns.Checked = False
				RBCompareTwoNumberColumns.Checked = False
				CBstoplightA.Enabled = True
				CBstoplightB.Enabled = False 'clear it out
			End If
			
			showmessage("Setstoplightnumberfields SingleNumber_CheckedChanged ")
			Setstoplightnumberfields()
			CBstoplightA.Text = FixedUpText(stoplightnumberfieldA)
		End If
	End Sub
	
	''' <summary>
	''' Closing the form cleans up whether or not loading finished, which is unlike Cancel_Click.
	''' </summary>
	Private Sub Formstops_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		cleanupandend()
	End Sub
	
	Private Sub FormStops_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' The flag stays False through setup, so the handlers raised by setting Checked below exit
		' at their guards. For example, RBSingleNumber.Checked = True only logs and returns, and
		' the Select branch fills the combos itself.
		bStopsInitialized = False
		
		Try
			MoveTheForm(Me)
			
			Picture2.Visible = False
			Picture1.Visible = True
			PICStatusfield.Visible = False
			
			' Each setting falls back to "none" when nothing has been saved.
			stoplightdatefieldA = Getregistrysetting("stoplightdatefielda", "none")
			stoplightdatefieldB = Getregistrysetting("stoplightdatefieldB", "none")
			stoplightnumberfieldA = Getregistrysetting("stoplightnumberfieldA", "none")
			stoplightnumberfieldB = Getregistrysetting("stoplightnumberfieldB", "none")
			
			Logthis("fielda " & stoplightnumberfieldA & "fieldb:" & stoplightnumberfieldB, "loading stoplight form")
			
			ganttstoplighttitle = Getregistrysetting("ganttstoplighttitle", "Stoplight")
			' Handlers store mixed-case values such as "CompareTwoDateColumns", so the Select
			' below compares a lowercased copy.
			Stoplighttype = Getregistrysetting("Stoplighttype", "none")
			'normally this will be stoplight
			
			Logthis("Stoplighttype " & Stoplighttype, "loading stoplight form")
			
		Catch excep As Exception
			Logerrormessage("stops load", "1")
		End Try
		' A type of "none" means no stoplight column: all four options are disabled and the
		' checkbox is unchecked. Otherwise all four are enabled and it is checked. When the state
		' changes, this raises the checkbox handlers, which have no load guard, so the column's
		' hidden property and the preview are updated during load.
		Try
			' decide on whether to enable radio buttons
			If Stoplighttype = "none" Then
				RBBasedonstatus.Enabled = False
				RBSingleNumber.Enabled = False
				RBCompareTwoDateColumns.Enabled = False
				RBCompareTwoNumberColumns.Enabled = False
				
				CHKAddStoplightColumn.CheckState = System.Windows.Forms.CheckState.Unchecked
			Else
				RBBasedonstatus.Enabled = True
				RBSingleNumber.Enabled = True
				RBCompareTwoDateColumns.Enabled = True
				RBCompareTwoNumberColumns.Enabled = True
				CHKAddStoplightColumn.CheckState = System.Windows.Forms.CheckState.Checked
			End If
		Catch excep As Exception
			Logerrormessage("stops load", "2")
		End Try
		Try
			Dim temp2 As String
			temp2 = LCase(Stoplighttype)
			' see which option value
			Select Case temp2
				Case "singlenumber"
					RBSingleNumber.Checked = True
					
					Setstoplightnumberfields()
					CBstoplightA.Text = GetFullUpperCaseText(stoplightnumberfieldA, stoplightnumberfieldA)
					CBstoplightB.Text = "none"
					CBstoplightA.Enabled = True
					setupcombobox(CBstoplightA, numberfieldlist)
					
				Case "comparetwonumbercolumns"
					RBCompareTwoNumberColumns.Checked = True
					
					Setstoplightnumberfields()
					CBstoplightA.Text = GetFullUpperCaseText(stoplightnumberfieldA, stoplightnumberfieldA)
					CBstoplightB.Text = GetFullUpperCaseText(stoplightnumberfieldB, stoplightnumberfieldB)
					CBstoplightA.Enabled = True
					CBstoplightB.Enabled = True
					setupcombobox(CBstoplightA, numberfieldlist)
					setupcombobox(CBstoplightB, numberfieldlist)
					
				Case "comparetwodatecolumns"
					' The lists are reloaded before the date option is checked. Unless that option
					' is already checked, Setstoplightdatefields skips its copy step and keeps the
					' names read from settings.
					Setstoplightdatefields()
					
					RBCompareTwoDateColumns.Checked = True
					CBstoplightA.Text = GetFullUpperCaseText(stoplightdatefieldA, stoplightdatefieldA)
					CBstoplightB.Text = GetFullUpperCaseText(stoplightdatefieldB, stoplightdatefieldB)
					
					CBstoplightA.Enabled = True
					CBstoplightB.Enabled = True
					setupcombobox(CBstoplightA, datearraylist)
					setupcombobox(CBstoplightB, datearraylist)
					
				' The status type hides both field pictures and shows the status panel; the combos
				' are left untouched.
				Case "basedonstatus"
					RBBasedonstatus.Checked = True
					Picture1.Visible = False
					Picture2.Visible = False
					PICStatusfield.Visible = True
			End Select
		Catch 
			Logerrormessage("stops load", "3")
		End Try
        ' The heading is restored after the Select. The flag is then set, and the preview is
        ' marked for rebuild and redrawn once.
        TBColumnHeading.Text = ganttstoplighttitle
        bStopsInitialized = True
        bNeedToUpdatePreview = True
		updatepic(Me)
    End Sub

    ''' <summary>
    ''' Saves the page state before going back to the main window; any error is logged rather than
    ''' raised.
    ''' </summary>
    Private Sub MainMenuButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try
            Getstoplightinfo()
            Shownewform(FormMainWindowx, Me)

        Catch excep As Exception
            Logerrormessage("E1", "frmStops-MainMenuButton_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Copies the page into the shared stoplight variables and writes them to settings. Only the
    ''' fields of the checked option are taken from the combos, so for example choosing two dates
    ''' keeps the previously saved number fields.
    ''' </summary>
    Private Sub Getstoplightinfo()
        ganttstoplighttitle = TBColumnHeading.Text

        ' normally this will be ganttstoplight
        '*** These will not be used
        ganttstoplight1 = CBstoplightA.Text
        ' The five ganttstoplight values alternate between the texts of combos A and B.
        ganttstoplight2 = CBstoplightB.Text
        ganttstoplight3 = CBstoplightA.Text
        ganttstoplight4 = CBstoplightB.Text
        ganttstoplight5 = CBstoplightA.Text

        If RBSingleNumber.Checked Then
            ' The single-number field is stored as typed, and FixedUpText is applied only when it
            ' is written to settings below.
            stoplightnumberfieldA = CBstoplightA.Text
            stoplightnumberfieldB = "none"
        End If
        If RBCompareTwoNumberColumns.Checked Then
            stoplightnumberfieldA = FixedUpText(CBstoplightA.Text)
            stoplightnumberfieldB = FixedUpText(CBstoplightB.Text)
        End If

        If RBCompareTwoDateColumns.Checked = True Then
            stoplightdatefieldA = FixedUpText(CBstoplightA.Text)
            stoplightdatefieldB = FixedUpText(CBstoplightB.Text)
        End If


        Logthis("fielda " & stoplightnumberfieldA & "fieldb:" & stoplightnumberfieldB, "Getstoplightinfo")
		
		' Every value is written on each call, including the fields of options that are not
		' checked.
		Saveregistrysetting("stoplightdatefieldA", stoplightdatefieldA)
		Saveregistrysetting("stoplighttype", Stoplighttype)
		Saveregistrysetting("stoplightdatefieldB", stoplightdatefieldB)
		Saveregistrysetting("stoplightnumberfieldA", FixedUpText(stoplightnumberfieldA))
		Saveregistrysetting("stoplightnumberfieldB", FixedUpText(stoplightnumberfieldB))
		
		' adds description to wizard
		Saveregistrysetting("ganttstoplighttitle", ganttstoplighttitle)
		
		'adds another description to the wizard - not used
		Saveregistrysetting("stoplight1", ganttstoplight1)
        
        Saveregistrysetting("stoplight2", ganttstoplight2)
        
        Saveregistrysetting("stoplight3", ganttstoplight3)
        
        Saveregistrysetting("stoplight4", ganttstoplight4)

        Saveregistrysetting("stoplight5", ganttstoplight5)
    End Sub

    Public Sub Setstoplightdatefields()
        showmessage("Setstoplightdatefields")
        ' The combo text is copied into the date fields only while the date option is checked and
        ' already the current type, and before both lists are reloaded with date fields.
        If RBCompareTwoDateColumns.Checked = True AndAlso Stoplighttype = "CompareTwoDateColumns" Then
            stoplightdatefieldA = CBstoplightA.Text
            stoplightdatefieldB = CBstoplightB.Text
        End If
        ' Both combos get the date list whichever option is checked.
        setupcombobox(CBstoplightA, datearraylist)
        setupcombobox(CBstoplightB, datearraylist)
    End Sub

    ''' <summary>
    ''' Reloads only the combos that the checked number option uses. Single number reloads A alone
    ''' and leaves B with its earlier list. If neither number option is checked, nothing is
    ''' reloaded.
    ''' </summary>
    Public Sub Setstoplightnumberfields()
        showmessage("Setstoplightnumberfields")

        ' update number combo boxes as necessary
        If RBSingleNumber.Checked = True Then
            showmessage("Setup single number field")
            setupcombobox(CBstoplightA, numberfieldlist)
        End If

        If RBCompareTwoNumberColumns.Checked = True Then
            showmessage("Setup two number field")
            setupcombobox(CBstoplightA, numberfieldlist)
            setupcombobox(CBstoplightB, numberfieldlist)
        End If
    End Sub
	
	Private Sub Helpbutton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim xx As Integer
		' Opens helpfilename at a numeric context id; the returned value is not used.
		xx = HtmlHelp(Me.Handle.ToInt32, helpfilename, HH_HELP_CONTEXT, 18)
	End Sub
	
	''' <summary>
	''' Shows or hides the column at nextrightcolumn to match the checkbox. Exceptions are
	''' swallowed, and the preview is refreshed in every case.
	''' </summary>
	Private Sub Stoplight_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CHKAddStoplightColumn.CheckStateChanged
        'This triggers changes in the checkbox, not the value
        Dim xx As Object
		Try
			
			If CHKAddStoplightColumn.CheckState = System.Windows.Forms.CheckState.Checked Then
				xx = 1
				OBJMilestonesTemp.setcolumnproperty(nextrightcolumn, "hidden", "no")
				
				TBColumnHeading.Enabled = True
			Else
				OBJMilestonesTemp.setcolumnproperty(nextrightcolumn, "hidden", "yes")
			End If
		Catch excep As Exception
		End Try
		bNeedToUpdatePreview = True
		updatepic(Me)
    End Sub

    Private Sub Stoplight_CheckedChanged(sender As Object, e As EventArgs) Handles CHKAddStoplightColumn.CheckedChanged

        Try
            ' Only columns 11 through 20 are touched. For example, nextrightcolumn = 10 logs an
            ' error and returns before the preview refresh.
            If nextrightcolumn < 11 Or nextrightcolumn > 20 Then
                Logerrormessage("0", "Stoplight_CheckedChanged")
                Exit Sub
            Else
                If CHKAddStoplightColumn.CheckState = System.Windows.Forms.CheckState.Checked Then
                    ' nothing happens, stoplight type options are enabled
                    ' BUT does determine field enabling characteristics
                    RBSingleNumber.Enabled = True
                    RBCompareTwoDateColumns.Enabled = True
                    RBCompareTwoNumberColumns.Enabled = True
                    RBBasedonstatus.Enabled = True
                    ' When several options report Checked, the later test wins; with radio buttons
                    ' in one group only one should be set.
                    If RBSingleNumber.Checked Then Stoplighttype = "SingleNumber"
                    If RBCompareTwoNumberColumns.Checked Then Stoplighttype = "CompareTwoNumberColumns"
                    If RBCompareTwoDateColumns.Checked Then Stoplighttype = "CompareTwoDateColumns"
                    If RBBasedonstatus.Checked Then Stoplighttype = "basedonstatus"
                    OBJMilestonesTemp.setcolumnproperty(nextrightcolumn, "hidden", "no")
                Else

                    ' they do not want to use it
                    Stoplighttype = "none"
                    RBSingleNumber.Enabled = False
                    RBCompareTwoDateColumns.Enabled = False
                    RBCompareTwoNumberColumns.Enabled = False
                    RBBasedonstatus.Enabled = False
                    OBJMilestonesTemp.setcolumnproperty(nextrightcolumn, "hidden", "yes")
                End If
            End If
        Catch
            Logerrormessage("E3", "Stoplight_CheckedChanged")

        End Try
        bNeedToUpdatePreview = True
        updatepic(Me)
    End Sub


    ' *************************************
    Private Sub Basedonstatus_CheckedChanged(sender As Object, e As EventArgs) Handles RBBasedonstatus.CheckedChanged
        ' This is used to put up the status field

        Try

            ' The status type takes no field from the combos, so both are disabled and only the
            ' status panel is shown.
            CBstoplightA.Enabled = False
            CBstoplightB.Enabled = False

            Picture1.Visible = False
            Picture2.Visible = False
            PICStatusfield.Visible = True
            Stoplighttype = "basedonstatus"


        Catch
            Logerrormessage("E3", "Stoplight_Basedonstatus_CheckedChanged")

        End Try
    End Sub

    Private Sub HandleHelp()
        ' Sets the topic name that Showthehelp opens for this page.
        HelpTopicName = "Microsoft_Project_Import_-_Stoplights.htm"
        Showthehelp(Me)
    End Sub

    Private Sub BACKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZBACKBUTTON.Click
        ' The form position is recorded before the guard, so it is saved even during load.
        updateposition(Me)

        If bStopsInitialized = False Then Exit Sub

        Getstoplightinfo()
        ' Which earlier page to return to depends on whether the second data-graph page was set
        ' up.
        If bDataGraph2Initialized = True Then
            Shownewform(FormWizardDataGraph2x, Me)
        Else
            Shownewform(FormWizardDataGraphsx, Me)
        End If
    End Sub

    Private Sub HELPBUTTON_Click(sender As Object, e As EventArgs)
        HandleHelp()
    End Sub

    ''' <summary>
    ''' Cancel hides the form without saving the page state.
    ''' </summary>
    Private Sub CANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        updateposition(Me)
        Me.Hide()
        HandleUserCancel()

    End Sub

    Private Sub FINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click

        updateposition(Me)
        ' The form is hidden before the guard. If loading has not finished, it stays hidden and no
        ' finish step runs.
        Me.Hide()
        If bStopsInitialized = False Then Exit Sub

        Getstoplightinfo()

        ' The "pspass" setting is written only after the page state is saved and before
        ' HandleFinish.
        Saveregistrysetting("pspass", "pass2")
        HandleFinish()
    End Sub

    Private Sub NEXTBUTTON_Click(sender As Object, e As EventArgs) Handles WIZNEXTBUTTON.Click
        updateposition(Me)

        Try
            ' Next has no load guard; the page state is saved before the chart title page is
            ' shown.
            Getstoplightinfo()

            Shownewform(FormWizardChartTitlex, Me)

        Catch excep As Exception
            Logerrormessage("E1", "frmStops-Next")
        End Try
    End Sub

    Private Sub FormWizardStoplights_GotFocus(sender As Object, e As EventArgs) Handles MyBase.GotFocus
        ' Refreshes the preview and repositions the form whenever it regains focus.
        updatepic(FormWizardStoplightsx)
        MoveTheForm(Me)
    End Sub  

    Private Sub CBstoplightA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBstoplightA.SelectedIndexChanged

    End Sub

    Private Sub FormWizardStoplights_Move(Sender As Object, e As EventArgs) Handles MyBase.Move
        ' Records each move so the position can be restored by the other wizard pages.
        formmoved(Me)

    End Sub

    Private Sub FormWizardStoplights_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Draws the preview again once the form is first on screen.
        updatepic(Me)
    End Sub
End Class
