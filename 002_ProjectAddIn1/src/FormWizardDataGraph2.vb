''' <summary>
''' Second wizard page for the data graphs. The user picks up to three value sets and a chart style
''' for graph 2, and the page pushes these choices into the shared OBJMilestonesTemp object through
''' late-bound setdatagraphproperty calls and stores them with Saveregistrysetting. It works with
''' FormWizardDataGraphsx, the graph 1 page: it reads that page's combo boxes and check boxes and
''' calls its SaveDGSettings and Setcumvals, so both pages must be loaded before graph properties
''' are pushed. The flags bDataGraphInitialized and bDataGraph2Initialized gate the update routines,
''' and bNeedToUpdatePreview tells the Activated handler to redraw the preview through updatepic.
''' The navigation buttons record the window position and save before handing over to another page
''' or to the shared finish and cancel routines.
''' </summary>
Public Class FormWizardDataGraph2
    Const HH_DISPLAY_TOPIC As Integer = &H0
    Const HH_HELP_CONTEXT As Integer = &HF

    Private newformtoshow As Form

    ''' <summary>
    ''' ANSI entry point of the HTML Help control. It takes the caller window handle, the help file,
    ''' a command such as the constants above, and command data.
    ''' </summary>
    Private Declare Ansi Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByRef dwData As Double) As Integer

    ''' <summary>
    ''' Saves before hiding so the registry holds the latest graph 2 choices when cleanupandend
    ''' tears the wizard down.
    ''' </summary>
    Private Sub HandleCancel()
        Savedgsettings2()
        Me.Hide()
        MPCWizMain.cleanupandend()
    End Sub
    ''' <summary>
    ''' Hides the page and saves the graph 2 settings before the shared finish routine runs, so that
    ''' routine sees the current costtype values.
    ''' </summary>
    Private Sub HandleFinish() 

        Me.Hide()
        Savedgsettings2()
        CommonFunctions1.HandleFinish()

    End Sub
    ''' <summary>
    ''' Closing this form ends the wizard through the same cleanup routine that cancel uses.
    ''' </summary>
    Private Sub FormDataGraph2_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        MPCWizMain.cleanupandend()

    End Sub
    ''' <summary>
    ''' Recounts how many value sets each graph will draw, adding one for every combo box whose text
    ''' is not exactly "none". For example, Cost, none and Work on graph 2 give
    ''' numberofvaluesetsonDataGraph2 = 2. Both counters are reset first, so repeated calls do not
    ''' pile up.
    ''' </summary>
    Public Sub Getdatagraphinfo2()
        Try
            MPCWizMain.numberofvaluesetsonDataGraph1 = 0
            MPCWizMain.numberofvaluesetsonDataGraph2 = 0


            If Not FormWizardDataGraphsx.CBcosttype1.Text = "none" Then MPCWizMain.numberofvaluesetsonDataGraph1 = MPCWizMain.numberofvaluesetsonDataGraph1 + 1
            If Not FormWizardDataGraphsx.CBcosttype2.Text = "none" Then MPCWizMain.numberofvaluesetsonDataGraph1 = MPCWizMain.numberofvaluesetsonDataGraph1 + 1
            If Not FormWizardDataGraphsx.CBcosttype3.Text = "none" Then MPCWizMain.numberofvaluesetsonDataGraph1 = MPCWizMain.numberofvaluesetsonDataGraph1 + 1

            ' update graph2 information based on combo boxes
            If Not FormWizardDataGraph2x.CBcosttype4.Text = "none" Then MPCWizMain.numberofvaluesetsonDataGraph2 = MPCWizMain.numberofvaluesetsonDataGraph2 + 1
            If Not FormWizardDataGraph2x.CBcosttype5.Text = "none" Then MPCWizMain.numberofvaluesetsonDataGraph2 = MPCWizMain.numberofvaluesetsonDataGraph2 + 1
            If Not FormWizardDataGraph2x.CBcosttype6.Text = "none" Then MPCWizMain.numberofvaluesetsonDataGraph2 = MPCWizMain.numberofvaluesetsonDataGraph2 + 1
        Catch ex As Exception
            Logerrormessage("E1", "getdatagraphinfo")
        End Try
    End Sub
    ''' <summary>
    ''' Pushes the current visibility and chart style of both graphs into OBJMilestonesTemp, then
    ''' rebuilds the value sets. It returns at once until both pages have finished loading.
    ''' </summary>
    Public Sub Updatedgpic2()

        Try
            Dim myTemp As Object
            myTemp = OBJMilestonesTemp

            If Not bDataGraphInitialized OrElse Not bDataGraph2Initialized Then Exit Sub

            bNeedtoShowPreview = True
            ' Counts are refreshed and saved before the properties are set, so CreateValueSets at
            ' the end works from the current selections.
            Call Getdatagraphinfo2()

            Call Savedgsettings2()
 
            ' A shown graph gets height 0.7 and a hidden one gets height 0, so the hidden graph
            ' takes no room in the preview.
            If FormWizardDataGraphsx.CHKShowGraph1.CheckState = CheckState.Checked Then
                myTemp.setdatagraphproperty(1, "Showgraph", "on")
                myTemp.setdatagraphproperty(1, "Height", 0.7)

            Else
                myTemp.setdatagraphproperty(1, "Showgraph", "off")
                myTemp.setdatagraphproperty(1, "Height", 0)

            End If

            If FormWizardDataGraph2x.CHKShowGraph2.CheckState = CheckState.Checked Then
                myTemp.setdatagraphproperty(2, "Showgraph", "on")
                myTemp.setdatagraphproperty(2, "Height", 0.7)

            Else
                myTemp.setdatagraphproperty(2, "Showgraph", "off")
                myTemp.setdatagraphproperty(2, "Height", 0)

            End If

            ' The checks run in the order bar, line, wide bar, so the last checked button would
            ' win. If none is checked, LineBar keeps its earlier value.
            If FormWizardDataGraphsx.RBGraph1bar.Checked = True Then
                myTemp.setdatagraphproperty(1, "LineBar", "Bar")
            End If
            If FormWizardDataGraphsx.RBgraph1line.Checked = True Then
                myTemp.setdatagraphproperty(1, "LineBar", "Line")
            End If
            If FormWizardDataGraphsx.RBGraph1WideBar.Checked = True Then
                myTemp.setdatagraphproperty(1, "LineBar", "widebar")
            End If

            ' On graph 2 the plain bar option is the radio button named RBGraph2Type.
            If FormWizardDataGraph2x.RBGraph2Type.Checked = True Then
                myTemp.setdatagraphproperty(2, "LineBar", "Bar")
            End If
            If FormWizardDataGraph2x.RBgraph2line.Checked = True Then
                myTemp.setdatagraphproperty(2, "LineBar", "Line")
            End If

            If FormWizardDataGraph2x.RBGraph2WideBar.Checked = True Then
                myTemp.setdatagraphproperty(2, "LineBar", "widebar")
            End If

      

            Dim myTemp2 As Object
            myTemp2 = OBJMilestonesTemp


            ' update the value to be graphed
            Call CreateValueSets()

            myTemp = Nothing


        Catch ex As Exception
            Logerrormessage("E1", "updatepic")
     

        End Try

    End Sub

    Private Sub FormDataGraph2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        MoveTheForm(Me)
        ' Held False while the controls are filled. UpdateDatagraphproperties and Updatedgpic2
        ' therefore return early if filling the combo boxes raises their change events.
        bDataGraph2Initialized = False
        Logthis("1----dddddd", "DataGraph2_Load")
        ' Restores the graph 2 check box from the saved visibility flag. Only the line and bar
        ' buttons are enabled here.
        If iDataGraph2visible = 1 Then
            CHKShowGraph2.CheckState = CheckState.Checked
            RBgraph2line.Enabled = True
            RBGraph2Type.Enabled = True
        Else
            CHKShowGraph2.CheckState = CheckState.Unchecked
        End If

        ' All three combo boxes are filled from the same Valuesetarraylist. The stored costtype
        ' entries 4 to 6 are then selected through GetFullUpperCaseText.
        Call setupcombobox(CBcosttype4, Valuesetarraylist)

        Call setupcombobox(CBcosttype5, Valuesetarraylist)
        Call setupcombobox(CBcosttype6, Valuesetarraylist)

        CBcosttype4.Text = GetFullUpperCaseText(costtype(4), costtype(4))
        CBcosttype5.Text = GetFullUpperCaseText(costtype(5), costtype(5))
        CBcosttype6.Text = GetFullUpperCaseText(costtype(6), costtype(6))

        ' Any stored value set turns graph 2 on, even when iDataGraph2visible was not 1.
        If numberofvaluesetsonDataGraph2 > 0 Then
            CHKShowGraph2.CheckState = CheckState.Checked
        End If

        ' From here the update routines run, so the preview is refreshed once with the loaded
        ' values.
        bDataGraph2Initialized = True
        Updatedgpic2()
        Call updatepic(Me)

        Try
            ' Restores the cumulative options for graph 2's three slots, using the same arguments
            ' as the SelectedIndexChanged handlers below.
            FormWizardDataGraphsx.Setcumvals(CBcosttype4.Text, 1, 2)
            FormWizardDataGraphsx.Setcumvals(CBcosttype5.Text, 2, 2)
            FormWizardDataGraphsx.Setcumvals(CBcosttype6.Text, 3, 2)

        Catch ex As Exception
            Logerrormessage("E2", "frmdatagraph2 load")
        End Try

    End Sub

    ''' <summary>
    ''' Unlike NEXTBUTTON_Click, this also pushes the graph properties before moving on to the
    ''' stoplights page.
    ''' </summary>
    Private Sub HandleNext()


        Logthis("1", "DataGraph2_Next")
        Try
            ' Save the settings in Windows registry  
            Call Savedgsettings2()
            Call UpdateDatagraphproperties()


            Shownewform(FormWizardStoplightsx, Me)


        Catch ex As Exception
            Logerrormessage("E1", "frmdatagraph2NextButton_Click")

        End Try

    End Sub


    ''' <summary>
    ''' Opening one combo box's list enables the next combo box once a real value set is chosen, so
    ''' graph 2's slots fill in order.
    ''' </summary>
    Private Sub CBcosttype4_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CBcosttype4.DropDown
        If Not CBcosttype4.Text = "none" Then CBcosttype5.Enabled = True
    End Sub
    Private Sub CBcosttype5_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CBcosttype5.DropDown
        If Not CBcosttype5.Text = "none" Then CBcosttype6.Enabled = True
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the button being cleared and for the one being set. The
    ''' Checked test keeps only the newly selected button. The guard checks only the graph 1 flag.
    ''' </summary>
    Private Sub RBgraph2line_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RBgraph2line.CheckedChanged
        If Not bDataGraphInitialized Then Exit Sub

        Try
            If eventSender.Checked = True Then
                Graph2Type = "Line"
                UpdateDatagraphproperties()
                Call updatepic(FormWizardDataGraph2x)
            End If


        Catch ex As Exception
            Logerrormessage("E1", "frmdatagraph2graph2line_CheckedChanged")

        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the line button, but for the bar style. Here the guard sits inside the Try.
    ''' </summary>
    Private Sub RBGraph2Type_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RBGraph2Type.CheckedChanged
        Try
            If Not bDataGraphInitialized Then Exit Sub


            If eventSender.Checked = True Then
                Graph2Type = "Bar"
                UpdateDatagraphproperties()
                Call updatepic(FormWizardDataGraph2x)
            End If

        Catch ex As Exception
            Logerrormessage("E1", "frmdatagraph2Graph2Type_CheckedChanged")

        End Try
    End Sub
    ''' <summary>
    ''' Enables the graph 2 combo boxes and the line and bar buttons only while graph 2 is shown,
    ''' then pushes the change and redraws.
    ''' </summary>
    Private Sub CHKShowGraph2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CHKShowGraph2.CheckedChanged

        If Not bDataGraphInitialized Then Exit Sub

        Try
            If Me.CHKShowGraph2.CheckState = CheckState.Checked Then
                CBcosttype4.Enabled = True
                CBcosttype5.Enabled = True
                CBcosttype6.Enabled = True
                RBGraph2Type.Enabled = True
                RBgraph2line.Enabled = True
            Else
                CBcosttype4.Enabled = False
                CBcosttype5.Enabled = False
                CBcosttype6.Enabled = False
                RBGraph2Type.Enabled = False
                RBgraph2line.Enabled = False
            End If

            UpdateDatagraphproperties()

            updatepic(FormWizardDataGraph2x)

        Catch ex As Exception
            Logerrormessage("E1", "frmdatagraph2Graph2CheckStateChanged")

        End Try

    End Sub
    ''' <summary>
    ''' Saves the graph 1 settings and copies all six combo box selections into costtype through
    ''' FixedUpText. It then sets visibility, overlay and style for both graphs and rebuilds the
    ''' value sets.
    ''' </summary>
    Public Sub UpdateDatagraphproperties()

        Logthis("1", " updatepic ")

        ' Set before the guard, so a refresh is still requested when this routine returns early
        ' during loading.
        bNeedToUpdatePreview = True
        Dim myTemp As Object
        myTemp = OBJMilestonesTemp

        bNeedtoShowPreview = True
        If Not bDataGraphInitialized OrElse Not bDataGraph2Initialized Then Exit Sub

        Call FormWizardDataGraphsx.SaveDGSettings()

        costtype(1) = FixedUpText(FormWizardDataGraphsx.CBcosttype1.Text)
        costtype(2) = FixedUpText(FormWizardDataGraphsx.CBcosttype2.Text)
        costtype(3) = FixedUpText(FormWizardDataGraphsx.CBcosttype3.Text)
        costtype(4) = FixedUpText(CBcosttype4.Text)
        costtype(5) = FixedUpText(CBcosttype5.Text)
        costtype(6) = FixedUpText(CBcosttype6.Text)


        If FormWizardDataGraphsx.CHKShowGraph1.CheckState = CheckState.Checked Then
            myTemp.setdatagraphproperty(1, "Showgraph", "on")
            myTemp.setdatagraphproperty(1, "Height", 0.7)

        Else
            myTemp.setdatagraphproperty(1, "Showgraph", "off")
            myTemp.setdatagraphproperty(1, "Height", 0)

        End If
        If CHKShowGraph2.CheckState = CheckState.Checked Then
            myTemp.setdatagraphproperty(2, "Showgraph", "on")
            myTemp.setdatagraphproperty(2, "Height", 0.7)

        Else
            myTemp.setdatagraphproperty(2, "Showgraph", "off")
            myTemp.setdatagraphproperty(2, "Height", 0)

        End If
        ' Runs after the show/hide step and always sets graph 2's height: 0.2 when graph 1 is
        ' overlaid in the schedule area, otherwise 0.7. This replaces the height of 0 set above
        ' for a hidden graph 2.
        If FormWizardDataGraphsx.CHKDg1overlay.CheckState = CheckState.Checked Then
            myTemp.setdatagraphproperty(1, "PlotInScheduleArea", "on")
            myTemp.setdatagraphproperty(2, "Height", 0.2)
        Else

            myTemp.setdatagraphproperty(1, "PlotInScheduleArea", "off")
            myTemp.setdatagraphproperty(2, "Height", 0.7)
        End If

        ' Graph 2's style is read from this page's own radio buttons. The line style is passed in
        ' lower case here.
        If RBGraph2Type.Checked = True Then
            myTemp.setdatagraphproperty(2, "LineBar", "Bar")
        End If

        If RBGraph2WideBar.Checked = True Then
            myTemp.setdatagraphproperty(2, "LineBar", "widebar")
        End If
        If RBgraph2line.Checked = True Then
            myTemp.setdatagraphproperty(2, "LineBar", "line")
        End If

        Call CreateValueSets()
        bNeedToUpdatePreview = True


        myTemp = Nothing

    End Sub

    ''' <summary>
    ''' Stores graph 2's chart style, its three value sets with their cumulative flags, and the
    ''' value set count.
    ''' </summary>
    Public Sub Savedgsettings2()


        Try
            Logthis("1", "savedgsettings2")

            ' Graph2Type is "line" only when the line button is checked; a wide bar selection is
            ' saved as "bar".
            If RBgraph2line.Checked = False Then Graph2Type = "bar" Else Graph2Type = "line"


            Call Saveregistrysetting("Graph2Type", (Graph2Type))

            costtype(4) = FixedUpText(CBcosttype4.Text)
            costtype(5) = FixedUpText(CBcosttype5.Text)
            costtype(6) = FixedUpText(CBcosttype6.Text)

            ' Each cumulative flag becomes 1 or 0 and is written as the string "1" or "0".
            If CHKgraphcum4.CheckState = CheckState.Checked Then graphcum4 = 1 Else graphcum4 = 0
            If CHKgraphcum5.CheckState = CheckState.Checked Then graphcum5 = 1 Else graphcum5 = 0
            If CHKgraphcum6.CheckState = CheckState.Checked Then graphcum6 = 1 Else graphcum6 = 0
            Call Saveregistrysetting("graphcum4", CStr(graphcum4))
            Call Saveregistrysetting("graphcum5", CStr(graphcum5))
            Call Saveregistrysetting("graphcum6", CStr(graphcum6))

            Call Saveregistrysetting("costtype4", (costtype(4)))
            Call Saveregistrysetting("costtype5", (costtype(5)))
            Call Saveregistrysetting("costtype6", (costtype(6)))

            ' update graph2 information
            numberofvaluesetsonDataGraph2 = 0
            If Not CBcosttype4.Text = "none" Then numberofvaluesetsonDataGraph2 = numberofvaluesetsonDataGraph2 + 1
            If Not CBcosttype5.Text = "none" Then numberofvaluesetsonDataGraph2 = numberofvaluesetsonDataGraph2 + 1
            If Not CBcosttype6.Text = "none" Then numberofvaluesetsonDataGraph2 = numberofvaluesetsonDataGraph2 + 1


        Catch ex As Exception
            Logerrormessage("savedgsettings2", "1")

        End Try
        ' Outside the Try, so the count is written even when an earlier step fails, holding
        ' whatever value it had reached by then.
        Call Saveregistrysetting("numberofvaluesetsonDataGraph2", CStr(numberofvaluesetsonDataGraph2))

    End Sub


    ''' <summary>
    ''' The cumulative option for the slot is set first. Properties and value sets are then rebuilt,
    ''' and the preview is redrawn last.
    ''' </summary>
    Private Sub CBcosttype5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcosttype5.SelectedIndexChanged
        Call FormWizardDataGraphsx.Setcumvals(CBcosttype5.Text, 2, 2)
        UpdateDatagraphproperties()
        Call Updatedgpic2()
        Call updatepic(Me)

    End Sub
    ''' <summary>
    ''' Slot 1 of graph 2. The preview flag is also set directly before the rebuild.
    ''' </summary>
    Private Sub CBcosttype4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcosttype4.SelectedIndexChanged
        Call FormWizardDataGraphsx.Setcumvals(CBcosttype4.Text, 1, 2)
        UpdateDatagraphproperties()
        bNeedToUpdatePreview = True
        Call Updatedgpic2()
        Call updatepic(Me)

    End Sub
    Private Sub CBcosttype6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcosttype6.SelectedIndexChanged
        Call FormWizardDataGraphsx.Setcumvals(CBcosttype6.Text, 3, 2)

        bNeedToUpdatePreview = True
        UpdateDatagraphproperties()
        Call Updatedgpic2()
        Call updatepic(Me)
    End Sub

    ''' <summary>
    ''' Sets the shared help topic name that Showthehelp opens for this page.
    ''' </summary>
    Private Sub HandleHelp()
        HelpTopicName = "Microsoft_Project_Import_-_Graph_Costs_and_Other_Values.htm"
        Showthehelp(Me)
    End Sub

    Private Sub HELPBUTTON_Click(sender As Object, e As EventArgs) 
        Call HandleHelp()
    End Sub
    ''' <summary>
    ''' The position is recorded before hiding, so the next form can open in the same place.
    ''' </summary>
    Private Sub CANCELBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZCANCELBUTTON.Click, Button2.Click
        updateposition(Me)
        Me.Hide()
        CommonFunctions1.HandleUserCancel()
    End Sub

    Private Sub FINISHBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZFINISHBUTTON.Click
        updateposition(Me)
        Call Me.HandleFinish()
    End Sub

    ''' <summary>
    ''' Saves but does not push graph properties before showing the stoplights page.
    ''' </summary>
    Private Sub NEXTBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZNEXTBUTTON.Click
        updateposition(Me)
        Logthis("1", "DataGraph2_Next")
        Try
            ' Save the settings in Windows registry  
            Call Savedgsettings2()

            Shownewform(FormWizardStoplightsx, Me)

        Catch ex As Exception
            Logerrormessage("E1", "frmdatagraph2NextButton_Click")

        End Try
    End Sub

    ''' <summary>
    ''' Saves the graph 2 choices before going back, so the graph 1 page sees them.
    ''' </summary>
    Private Sub BACKBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZBACKBUTTON.Click, Button1.Click
        updateposition(Me)

        Call Savedgsettings2()

        Shownewform(FormWizardDataGraphsx, Me)

    End Sub


    ''' <summary>
    ''' Regaining focus re-pushes every graph property, redraws the preview for the graph 1 page and
    ''' then repositions this form.
    ''' </summary>
    Private Sub FormWizardDataGraph2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus


        UpdateDatagraphproperties()
        Call updatepic(FormWizardDataGraphsx)
        MoveTheForm(Me)
    End Sub

    Private Sub FormWizardDataGraph2_Move(sender As Object, e As EventArgs) Handles Me.Move
        formmoved(Me)
    End Sub

    Private Sub FormWizardDataGraph2_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Call updatepic(Me)
    End Sub

    ''' <summary>
    ''' Redraws only when an earlier change has set bNeedToUpdatePreview.
    ''' </summary>
    Private Sub FormWizardDataGraph2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        If bNeedToUpdatePreview = True Then
            Call updatepic(Me)

        End If
    End Sub

    ''' <summary>
    ''' Has no guard of its own; Updatedgpic2 applies the initialization check, but updatepic runs
    ''' either way.
    ''' </summary>
    Private Sub RBGraph2WideBar_CheckedChanged(sender As Object, e As EventArgs) Handles RBGraph2WideBar.CheckedChanged
        Call Updatedgpic2()
        Call updatepic(Me)
    End Sub
End Class
