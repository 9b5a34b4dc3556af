''' <summary>
''' Configures data graph 1 of a schedule preview on one wizard page: its value sets, chart style,
''' cumulative flags, overlay and units. It also reads and drives graph 2's controls on
''' FormWizardDataGraph2x. Datagraphs_Load copies saved registry choices into the controls while
''' bDataGraphInitialized is False, which keeps the change handlers inert, then sets the flag and
''' pushes everything once. After that, each control change runs SetDataGraphProperties or
''' Updatedgpic, which recount value sets, save settings through SaveDGSettings and set properties
''' on the late-bound OBJMilestonesTemp before the preview redraws. The wizard buttons save, except
''' Cancel, and then move to another wizard form.
''' </summary>
Public Class FormWizardDatagraphs
    Dim newformtoshow As Form
    Private Const HH_DISPLAY_TOPIC As Integer = &H0
    Private Const HH_HELP_CONTEXT As Integer = &HF
    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByRef dwData As Double) As Integer
    ''' <summary>
    ''' Opening the first cost-type list enables the second only when the first already holds
    ''' something other than "none", so the slots are filled in order. Costtype2_DropDown does the
    ''' same for the third slot.
    ''' </summary>
    Public Sub Costtype1_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If CBcosttype1.Text <> "none" Then CBcosttype2.Enabled = True
    End Sub
    Public Sub Costtype2_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If CBcosttype2.Text <> "none" Then CBcosttype3.Enabled = True
    End Sub

    Public Sub DG1Overlay_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Check changes raised while the form is still being filled from saved settings are
        ' ignored.
        If bDataGraphInitialized = False Then Exit Sub
        ' The overlay flag is taken from Getcheckboxvalue, which is passed the checkbox and the
        ' same setting name that SaveDGSettings writes.
        Dg1overlay = Getcheckboxvalue(CHKDg1overlay, "dg1overlay")
        Updatedgpic()
    End Sub
    ''' <summary>
    ''' Loads the graph types, the overlay flag, the six cost-type slots and the six cumulative
    ''' flags from the registry into shared state, counting how many slots each graph uses. Slots
    ''' 1-3 belong to graph 1 and slots 4-6 to graph 2. An error is logged, not raised, so a partial
    ''' load keeps whatever was read before it.
    ''' </summary>
    Public Sub Getdatagraphsettingsfromregistry()
        Dim retval As String
        Dim Keytoget As String
        Dim settingdefault As String
        Dim settingname As String
        fnname = "getdatagraphsettingsfromregistry"
        Try
            Keytoget = "DG1Overlay"
            settingdefault = "0"
            Dg1overlay = Getregistrysettinginteger(Keytoget, settingdefault)

            Keytoget = "graph1type"
            settingdefault = "line"
            Graph1Type = Getregistrysetting(Keytoget, settingdefault)

            Keytoget = "DG1Overlay"
            settingdefault = "0"
            Dg1overlay = Getregistrysettinginteger(Keytoget, settingdefault)

            Keytoget = "graph2type"
            settingdefault = "line"
            Graph2Type = Getregistrysetting(Keytoget, settingdefault)

            numberofvaluesetsonDataGraph1 = 0
            costtype(1) = Getregistrysetting("costtype1", "none")
            ' A slot counts only if it is not "none" and is longer than two characters. For
            ' example, "cost" adds 1, while "cv" or an empty string adds nothing.
            If costtype(1) <> "none" And Len(costtype(1)) > 2 Then numberofvaluesetsonDataGraph1 = numberofvaluesetsonDataGraph1 + 1
            costtype(2) = Getregistrysetting("costtype2", "none")
            If costtype(2) <> "none" And Len(costtype(2)) > 2 Then numberofvaluesetsonDataGraph1 = numberofvaluesetsonDataGraph1 + 1
            costtype(3) = Getregistrysetting("costtype3", "none")
            If costtype(3) <> "none" And Len(costtype(3)) > 2 Then numberofvaluesetsonDataGraph1 = numberofvaluesetsonDataGraph1 + 1
            numberofvaluesetsonDataGraph2 = 0
            costtype(4) = Getregistrysetting("costtype4", "none")
            If costtype(4) <> "none" And Len(costtype(4)) > 2 Then numberofvaluesetsonDataGraph2 = numberofvaluesetsonDataGraph2 + 1
            costtype(5) = Getregistrysetting("costtype5", "none")
            If costtype(5) <> "none" And Len(costtype(5)) > 2 Then numberofvaluesetsonDataGraph2 = numberofvaluesetsonDataGraph2 + 1
            costtype(6) = Getregistrysetting("costtype6", "none")
            If costtype(6) <> "none" And Len(costtype(6)) > 2 Then numberofvaluesetsonDataGraph2 = numberofvaluesetsonDataGraph2 + 1

            Keytoget = "graphcum1"
            settingdefault = "0"
            graphcum1 = Getregistrysettinginteger(Keytoget, settingdefault)
            Keytoget = "graphcum2"
            settingdefault = "0"
            graphcum2 = Getregistrysettinginteger(Keytoget, settingdefault)
            Keytoget = "graphcum3"
            settingdefault = "0"
            graphcum3 = Getregistrysettinginteger(Keytoget, settingdefault)
            Keytoget = "graphcum4"
            settingdefault = "0"
            graphcum4 = Getregistrysettinginteger(Keytoget, settingdefault)
            Keytoget = "graphcum5"
            settingdefault = "0"
            graphcum5 = Getregistrysettinginteger(Keytoget, settingdefault)
            Keytoget = "graphcum6"
            settingdefault = "0"
            graphcum6 = Getregistrysettinginteger(Keytoget, settingdefault)
            ' Values too short to have been counted are reset to "none", so the stored slot text
            ' agrees with the counts above; "cv" (length 2) becomes "none".
            If Len(costtype(1)) < 3 Then costtype(1) = "none"
            If Len(costtype(2)) < 3 Then costtype(2) = "none"
            If Len(costtype(3)) < 3 Then costtype(3) = "none"
            If Len(costtype(4)) < 3 Then costtype(4) = "none"
            If Len(costtype(5)) < 3 Then costtype(5) = "none"
            If Len(costtype(6)) < 3 Then costtype(6) = "none"

            ' Datagraphs_Load later overwrites this text with the saved graph units.
            CBvaluesetalignment.Text = valuesetalignment
        Catch ex As Exception
            Logerrormessage("E1", "getdatagraphsettingsfromregistry")
        End Try

    End Sub

    Private Sub FormDatagraphs_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub
    ''' <summary>
    ''' Order matters here. Settings are read and controls filled while bDataGraphInitialized is
    ''' False, and only at the end is the flag set and the preview built. An exception in the main
    ''' block is logged, and the enable/disable and preview steps after it still run.
    ''' </summary>
    Public Sub Datagraphs_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim retval As String
        Dim keytoget As String
        Dim settingdefault As String
        Dim settingname As String
        fnname = "Datagraphs_Load"
        bDataGraphInitialized = False
        MoveTheForm(Me)

        Try
            Logthis("1", "Datagraphs_Load")

            Getdatagraphsettingsfromregistry()
            settingname = "idatagraph1visible"
            settingdefault = "0"
            iDatagraph1visible = Getregistrysettinginteger(settingname, settingdefault)
            settingname = "idatagraph2visible"
            settingdefault = "0"
            iDataGraph2visible = Getregistrysettinginteger(settingname, settingdefault)
            ' Setting CheckState here raises CHKShowGraph1_CheckedChanged, which has no
            ' initialization guard, so Datagraph1checkboxchecked enables or disables controls even
            ' during load. Its preview refresh is skipped because the flag is still False.
            If iDatagraph1visible = 1 Then
                CHKShowGraph1.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                CHKShowGraph1.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            ' The flag is cleared again before the controls are touched. bDataGraph2Initialized is
            ' also cleared, so Setcumvals and Initnums treat graph 2's controls as not ready.
            bDataGraphInitialized = False
            bDataGraph2Initialized = False
            WIZNEXTBUTTON.Enabled = True
            WIZBACKBUTTON.Enabled = True
            WIZFINISHBUTTON.Enabled = True
            WIZCANCELBUTTON.Enabled = True
            ' The comparison ignores case because Graph1Type may hold "Line" or "Bar" from the
            ' radio handlers, or lowercase text from SaveDGSettings. An unrecognised value leaves
            ' all three buttons as they were.
            If LCase(Graph1Type) = "line" Then RBgraph1line.Checked = True
            If LCase(Graph1Type) = "bar" Then RBGraph1bar.Checked = True
            If LCase(Graph1Type) = "widebar" Then RBGraph1WideBar.Checked = True

            Logthis("2", "Datagraphs_Load")
            Logthis("ValueSetArrayListCount  ", Valuesetarraylist.Count)

            ' All three graph-1 combos are set up from the same Valuesetarraylist before their
            ' Text is assigned further down.
            setupcombobox(CBcosttype1, Valuesetarraylist)
            setupcombobox(CBcosttype2, Valuesetarraylist)
            setupcombobox(CBcosttype3, Valuesetarraylist)

            Logthis("3", "Datagraphs_Load")
            ' The overlay flag is read again under this key, replacing the value that
            ' Getdatagraphsettingsfromregistry stored.
            keytoget = "Dg1overlay"
            settingdefault = "0"
            Dg1overlay = Getregistrysettinginteger(keytoget, settingdefault)
            If Dg1overlay = 1 Then
                CHKDg1overlay.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                CHKDg1overlay.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            ' The cumulative checkboxes mirror graphcum1-3 as loaded; any stored value other than
            ' 1 shows as unchecked.
            If graphcum1 = 1 Then
                CHKgraphcum1.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                CHKgraphcum1.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If graphcum2 = 1 Then
                CHKgraphcum2.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                CHKgraphcum2.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If graphcum3 = 1 Then
                CHKgraphcum3.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                CHKgraphcum3.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            Logthis("5", "Datagraphs_Load")

            ' The cost types are re-read as stored. Each is then passed through
            ' GetFullUpperCaseText, with itself as both arguments, to form the text shown in its
            ' combo.
            costtype(1) = Getregistrysetting("costtype1", "none")
            costtype(2) = Getregistrysetting("costtype2", "none")
            costtype(3) = Getregistrysetting("costtype3", "none")
            costtype(4) = Getregistrysetting("costtype4", "none")
            costtype(5) = Getregistrysetting("costtype5", "none")
            costtype(6) = Getregistrysetting("costtype6", "none")

            ' Graph units default to "weekly" and become the alignment combo's text, replacing
            ' what Getdatagraphsettingsfromregistry put there.
            graphunits = Getregistrysetting("graphunits", "weekly")

            Logthis("6", "Datagraphs_Load")
            CBvaluesetalignment.Text = graphunits

            CBcosttype1.Text = GetFullUpperCaseText(costtype(1), costtype(1))
            CBcosttype2.Text = GetFullUpperCaseText(costtype(2), costtype(2))
            CBcosttype3.Text = GetFullUpperCaseText(costtype(3), costtype(3))
            Logthis("7", "Datagraphs_Load")
            CBcosttype1.Enabled = True

        Catch ex As Exception
            Logerrormessage("E1", "Datagraphs_Load")

        End Try
        Logthis("8", "Datagraphs_Load")
        Setcumvals(CBcosttype1.Text, 1, 1)
        Setcumvals(CBcosttype2.Text, 2, 1)
        Setcumvals(CBcosttype3.Text, 3, 1)
        ' The graph-1 controls follow the saved visibility. This block sits outside the Try, so it
        ' runs even if loading failed partway.
        If iDatagraph1visible = 1 Then
            CHKShowGraph1.CheckState = System.Windows.Forms.CheckState.Checked
            RBgraph1line.Enabled = True
            RBGraph1bar.Enabled = True
            CBcosttype1.Enabled = True
            CBcosttype2.Enabled = True
            CBcosttype3.Enabled = True
            CHKgraphcum1.Enabled = True
            CHKgraphcum2.Enabled = True
            CHKgraphcum3.Enabled = True
        Else
            CHKShowGraph1.CheckState = System.Windows.Forms.CheckState.Unchecked
            RBgraph1line.Enabled = False
            RBGraph1bar.Enabled = False
            CBcosttype1.Enabled = False
            CBcosttype2.Enabled = False
            CBcosttype3.Enabled = False
            CHKgraphcum1.Enabled = False
            CHKgraphcum2.Enabled = False
            CHKgraphcum3.Enabled = False
        End If

        ' From here on, the handlers, SetDataGraphProperties and Updatedgpic act. The two calls
        ' push the loaded state to OBJMilestonesTemp and draw the first preview.
        bDataGraphInitialized = True
        SetDataGraphProperties()
        Updatedgpic()
        Logthis("9", "Datagraphs_Load")
    End Sub
    ''' <summary>
    ''' Saves the graph-1 settings from the controls into shared state and the registry.
    ''' Saveregistrysetting always receives the setting name first and the value second, whichever
    ''' of keytoset and valtoset holds which. Only slots 1-3 and their cumulative flags are written
    ''' here. An error is logged and skips the writes after it.
    ''' </summary>
    Public Sub SaveDGSettings()
        Dim keytoset As String
        Dim valtoset As String
        Dim retval As Integer
        fnname = "SaveDGSettings"
        Try
            keytoset = "dg1overlay"
            ' Dg1overlay is written as its current value, which the overlay handlers keep at 0 or
            ' 1.
            valtoset = Dg1overlay
            retval = Saveregistrysetting(keytoset, valtoset)
            ' If no type button is checked, Graph1Type keeps its previous value. Otherwise the
            ' later test wins, giving lowercase "bar", "line" or "widebar".
            If RBGraph1bar.Checked Then
                Graph1Type = "bar"
            End If
            If RBgraph1line.Checked Then
                Graph1Type = "line"
            End If
            If RBGraph1WideBar.Checked Then
                Graph1Type = "widebar"
            End If
            ' The alignment text is kept as displayed in valuesetalignment but saved lowercased as
            ' graphunits; "Weekly" is stored as "weekly".
            valuesetalignment = CBvaluesetalignment.Text
            graphunits = LCase(CBvaluesetalignment.Text)
            valtoset = "GraphUnits"
            retval = Saveregistrysetting(valtoset, graphunits)
            valtoset = "Graph1Type"
            retval = Saveregistrysetting(valtoset, Graph1Type)
            ' FixedUpText turns the displayed combo text back into the stored cost-type form that
            ' Datagraphs_Load reads.
            costtype(1) = FixedUpText(CBcosttype1.Text)
            costtype(2) = FixedUpText(CBcosttype2.Text)
            costtype(3) = FixedUpText(CBcosttype3.Text)

            If CHKgraphcum1.CheckState = System.Windows.Forms.CheckState.Checked Then
                graphcum1 = 1
            Else
                graphcum1 = 0
            End If

            If CHKgraphcum2.CheckState = System.Windows.Forms.CheckState.Checked Then
                graphcum2 = 1
            Else
                graphcum2 = 0
            End If
            If CHKgraphcum3.CheckState = System.Windows.Forms.CheckState.Checked Then
                graphcum3 = 1
            Else
                graphcum3 = 0
            End If
            valtoset = "graphcum1"
            keytoset = graphcum1
            retval = Saveregistrysetting(valtoset, keytoset)
            keytoset = "graphcum2"
            valtoset = graphcum2
            retval = Saveregistrysetting(keytoset, valtoset)
            valtoset = "graphcum3"
            keytoset = graphcum3
            retval = Saveregistrysetting(valtoset, keytoset)
            valtoset = "costtype1"
            keytoset = costtype(1)
            retval = Saveregistrysetting(valtoset, keytoset)
            keytoset = "costtype2"
            valtoset = costtype(2)
            retval = Saveregistrysetting(keytoset, valtoset)
            valtoset = "costtype3"
            keytoset = costtype(3)
            retval = Saveregistrysetting(valtoset, keytoset)
            ' The saved count is 0 while graph 1 is hidden. When it is shown, the count is the
            ' number of combos whose text is not "none", so three filled slots save 3.
            numberofvaluesetsonDataGraph1 = 0

            If CHKShowGraph1.CheckState = System.Windows.Forms.CheckState.Checked Then
                iDatagraph1visible = 1
                valtoset = "idatagraph1visible"
                keytoset = "1"
                retval = Saveregistrysetting(valtoset, keytoset)
                If CBcosttype1.Text <> "none" Then numberofvaluesetsonDataGraph1 = numberofvaluesetsonDataGraph1 + 1
                If CBcosttype2.Text <> "none" Then numberofvaluesetsonDataGraph1 = numberofvaluesetsonDataGraph1 + 1
                If CBcosttype3.Text <> "none" Then numberofvaluesetsonDataGraph1 = numberofvaluesetsonDataGraph1 + 1
            Else
                iDatagraph1visible = 0
                keytoset = "idatagraph1visible"
                valtoset = "0"
                retval = Saveregistrysetting(keytoset, valtoset)
            End If
            valtoset = "numberofvaluesetsonDataGraph1"
            keytoset = numberofvaluesetsonDataGraph1
            retval = Saveregistrysetting(valtoset, keytoset)

        Catch ex As Exception
            Logerrormessage("E1", "SaveDGSettings")
        End Try

    End Sub
    ''' <summary>
    ''' Only the button becoming checked acts, so the event raised when a button is unchecked does
    ''' not trigger a second refresh. Graph1Type takes "Line" here and is lowercased when
    ''' SaveDGSettings runs inside SetDataGraphProperties.
    ''' </summary>
    Public Sub RBgraph1line_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RBgraph1line.CheckedChanged

        If bDataGraphInitialized = False Then Exit Sub

        If RBgraph1line.Checked Then
            Graph1Type = "Line"
            SetDataGraphProperties()
            Updatedgpic()
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the line handler, setting "Bar" and refreshing only once the
    ''' form is initialized.
    ''' </summary>
    Public Sub RBGraph1bar_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If bDataGraphInitialized = False Then Exit Sub

        If RBGraph1bar.Checked Then
            Graph1Type = "Bar"
            SetDataGraphProperties()
            Updatedgpic()
        End If
    End Sub

    Public Sub BTNMainMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Shownewform(FormMainWindowx, Me)
    End Sub

    ''' <summary>
    ''' CHKShowGraph1 is also handled by CHKShowGraph1_CheckedChanged, so a toggle after load runs
    ''' Datagraph1checkboxchecked from both events.
    ''' </summary>
    Public Sub CHKShowGraph1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CHKShowGraph1.CheckStateChanged
        If bDataGraphInitialized = False Then Exit Sub
        Datagraph1checkboxchecked()
    End Sub

    ''' <summary>
    ''' Enables or disables every graph-1 control to match CHKShowGraph1, then refreshes the preview
    ''' once the form is initialized.
    ''' </summary>
    Public Sub Datagraph1checkboxchecked()

        If CHKShowGraph1.CheckState = System.Windows.Forms.CheckState.Checked Then
            Try
                iDatagraph1visible = 1
                CBcosttype1.Enabled = True
                CBcosttype2.Enabled = True
                CBcosttype3.Enabled = True
                CHKDg1overlay.Enabled = True
                RBGraph1bar.Enabled = True
                RBgraph1line.Enabled = True
                RBGraph1WideBar.Enabled = True
                ' Graph 2 can be switched on only while graph 1 is shown.
                FormWizardDataGraph2x.CHKShowGraph2.Enabled = True
                CHKgraphcum1.Enabled = True
                CHKgraphcum2.Enabled = True
                CHKgraphcum3.Enabled = True
                CBvaluesetalignment.Enabled = True
            Catch ex As Exception
                Logerrormessage("E1", "datagraph1checkboxchecked")
            End Try


        Else
            Try

                ' Hiding graph 1 also hides graph 2 and clears its three cost types to "none", so
                ' Getdatagraphinfo then counts 0 value sets for graph 2.
                FormWizardDataGraph2x.CHKShowGraph2.CheckState = System.Windows.Forms.CheckState.Unchecked
                FormWizardDataGraph2x.CHKShowGraph2.Enabled = False
                FormWizardDataGraph2x.CBcosttype4.Text = "none"
                FormWizardDataGraph2x.CBcosttype5.Text = "none"
                FormWizardDataGraph2x.CBcosttype6.Text = "none"
                CBcosttype1.Enabled = False
                CBcosttype2.Enabled = False
                CBcosttype3.Enabled = False
                RBGraph1bar.Enabled = False
                RBgraph1line.Enabled = False
                RBGraph1WideBar.Enabled = False
                CHKDg1overlay.Enabled = False

                CHKgraphcum1.Enabled = False
                CHKgraphcum2.Enabled = False
                CHKgraphcum3.Enabled = False
                CBvaluesetalignment.Enabled = False
            Catch ex As Exception
                Logerrormessage("E2", "datagraph1checkboxchecked")
            End Try
        End If

        ' During load this is skipped; the preview is built once at the end of Datagraphs_Load
        ' instead.
        If bDataGraphInitialized = True Then
            SetDataGraphProperties()
            Updatedgpic()

        End If
    End Sub

    ''' <summary>
    ''' Pushes visibility, height, overlay and chart style for both graphs onto OBJMilestonesTemp
    ''' through setdatagraphproperty(graph number, property, value). It first recounts value sets
    ''' and saves settings, so every preview change is also saved. It does not redraw; callers
    ''' follow it with Updatedgpic or updatepic. Errors are logged under the name "updatepic".
    ''' </summary>
    Public Sub SetDataGraphProperties()
        Dim obj As Object
        Try
            ' obj is declared As Object, so setdatagraphproperty is resolved at run time on
            ' whatever OBJMilestonesTemp holds.
            obj = OBJMilestonesTemp
            If bDataGraphInitialized = False Then Exit Sub
            bNeedtoShowPreview = True
            Getdatagraphinfo()
            SaveDGSettings()
            ' A hidden graph gets height 0, and a shown one starts at 0.7.
            If CHKShowGraph1.CheckState = System.Windows.Forms.CheckState.Checked Then
                obj.setdatagraphproperty(1, "Showgraph", "on")
                obj.setdatagraphproperty(1, "Height", 0.7)
            Else
                obj.setdatagraphproperty(1, "Showgraph", "off")
                obj.setdatagraphproperty(1, "Height", 0)
            End If
            ' Graph 2's visibility and style are read straight from the controls on
            ' FormWizardDataGraph2x.
            If FormWizardDataGraph2x.CHKShowGraph2.CheckState = System.Windows.Forms.CheckState.Checked Then
                obj.setdatagraphproperty(2, "Showgraph", "on")
                obj.setdatagraphproperty(2, "Height", 0.7)
            Else
                obj.setdatagraphproperty(2, "Showgraph", "off")
                obj.setdatagraphproperty(2, "Height", 0)
            End If

            ' This block runs after the visibility block, so while graph 1 is shown the Height set
            ' here is the one it keeps: 0.2 when overlaid on the schedule, otherwise 0.7.
            If CHKDg1overlay.CheckState = System.Windows.Forms.CheckState.Checked Then
                Dg1overlay = 1
                obj.setdatagraphproperty(1, "PlotInScheduleArea", "on")
                If CHKShowGraph1.CheckState = System.Windows.Forms.CheckState.Checked Then obj.setdatagraphproperty(1, "Height", 0.2)
            Else
                obj.setdatagraphproperty(1, "PlotInScheduleArea", "off")
                If CHKShowGraph1.CheckState = System.Windows.Forms.CheckState.Checked Then obj.setdatagraphproperty(1, "Height", 0.7)
            End If
            ' If none of the three type buttons is checked, no LineBar value is sent and the
            ' object keeps its last one.
            If RBGraph1bar.Checked Then
                obj.setdatagraphproperty(1, "LineBar", "Bar")
            End If
            If RBgraph1line.Checked Then
                obj.setdatagraphproperty(1, "LineBar", "Line")
            End If
            If RBGraph1WideBar.Checked Then
                obj.setdatagraphproperty(1, "LineBar", "widebar")
            End If
            If FormWizardDataGraph2x.RBGraph2Type.Checked Then
                obj.setdatagraphproperty(2, "LineBar", "Bar")
            End If
            If FormWizardDataGraph2x.RBgraph2line.Checked Then
                obj.setdatagraphproperty(2, "LineBar", "Line")
            End If
            If FormWizardDataGraph2x.RBGraph2WideBar.Checked Then
                obj.setdatagraphproperty(2, "LineBar", "widebar")
            End If

            bNeedToUpdatePreview = True
            obj = Nothing
        Catch ex As Exception
            Logerrormessage("E1", "updatepic")
        End Try
    End Sub
    ''' <summary>
    ''' Does what SetDataGraphProperties does, except that LineBar is sent only for shown graphs and
    ''' defaults to "Line". It then rebuilds the value sets with CreateValueSets and redraws through
    ''' updatepic. This is the main refresh path for control changes after load.
    ''' </summary>
    Public Sub Updatedgpic()
        Dim currentformname As String
        Dim obj As Object
        Dim tempobj As Object
        Try
            obj = OBJMilestonesTemp
            If bDataGraphInitialized = False Then Exit Sub
            bNeedtoShowPreview = True
            Getdatagraphinfo()
            SaveDGSettings()
            If CHKShowGraph1.CheckState = System.Windows.Forms.CheckState.Checked Then
                obj.setdatagraphproperty(1, "Showgraph", "on")
                obj.setdatagraphproperty(1, "Height", 0.7)
                ' "Line" is sent first and replaced when Bar or widebar is checked, so a shown
                ' graph always receives a style.
                obj.setdatagraphproperty(1, "LineBar", "Line")
                If RBGraph1bar.Checked Then
                    obj.setdatagraphproperty(1, "LineBar", "Bar")
                End If
                If RBGraph1WideBar.Checked Then
                    obj.setdatagraphproperty(1, "LineBar", "widebar")
                End If
            Else
                obj.setdatagraphproperty(1, "Showgraph", "off")
                obj.setdatagraphproperty(1, "Height", 0)
            End If
            If FormWizardDataGraph2x.CHKShowGraph2.CheckState = System.Windows.Forms.CheckState.Checked Then
                obj.setdatagraphproperty(2, "Showgraph", "on")
                obj.setdatagraphproperty(2, "Height", 0.7)
                obj.setdatagraphproperty(2, "LineBar", "Line")
                If FormWizardDataGraph2x.RBGraph2Type.Checked Then
                    obj.setdatagraphproperty(2, "LineBar", "Bar")
                End If
                If FormWizardDataGraph2x.RBGraph2WideBar.Checked Then
                    obj.setdatagraphproperty(2, "LineBar", "widebar")
                End If


            Else
                obj.setdatagraphproperty(2, "Showgraph", "off")
                obj.setdatagraphproperty(2, "Height", 0)
            End If
            ' As in SetDataGraphProperties, this runs after the visibility block, so a shown,
            ' overlaid graph 1 ends with height 0.2.
            If CHKDg1overlay.CheckState = System.Windows.Forms.CheckState.Checked Then
                Dg1overlay = 1
                obj.setdatagraphproperty(1, "PlotInScheduleArea", "on")
                If CHKShowGraph1.CheckState = System.Windows.Forms.CheckState.Checked Then obj.setdatagraphproperty(1, "Height", 0.2)
            Else
                obj.setdatagraphproperty(1, "PlotInScheduleArea", "off")
                If CHKShowGraph1.CheckState = System.Windows.Forms.CheckState.Checked Then obj.setdatagraphproperty(1, "Height", 0.7)
            End If

            tempobj = OBJMilestonesTemp
            ' CreateValueSets runs after all properties are set and before the redraw.
            CreateValueSets()

            bNeedToUpdatePreview = True
            updatepic(Me)

            obj = Nothing
        Catch ex As Exception
            Logerrormessage("E1", "updatepic")
        End Try
    End Sub
    ''' <summary>
    ''' Recounts the value sets per graph from the combo texts, where every slot whose text is not
    ''' exactly "none" counts. For example, graph 1 with "Cost", "none", "Work" gives 2. Graph 2 is
    ''' counted from the combos on FormWizardDataGraph2x.
    ''' </summary>
    Public Sub Getdatagraphinfo()

        Try
            numberofvaluesetsonDataGraph1 = 0
            numberofvaluesetsonDataGraph2 = 0
            If CBcosttype1.Text <> "none" Then numberofvaluesetsonDataGraph1 = numberofvaluesetsonDataGraph1 + 1
            If CBcosttype2.Text <> "none" Then numberofvaluesetsonDataGraph1 = numberofvaluesetsonDataGraph1 + 1
            If CBcosttype3.Text <> "none" Then numberofvaluesetsonDataGraph1 = numberofvaluesetsonDataGraph1 + 1

            If FormWizardDataGraph2x.CBcosttype4.Text <> "none" Then numberofvaluesetsonDataGraph2 = numberofvaluesetsonDataGraph2 + 1
            If FormWizardDataGraph2x.CBcosttype5.Text <> "none" Then numberofvaluesetsonDataGraph2 = numberofvaluesetsonDataGraph2 + 1
            If FormWizardDataGraph2x.CBcosttype6.Text <> "none" Then numberofvaluesetsonDataGraph2 = numberofvaluesetsonDataGraph2 + 1


        Catch ex As Exception
            Logerrormessage("E1", "getdatagraphinfo")
        End Try
    End Sub

    ''' <summary>
    ''' Does its work only when bNumFieldsInitialized is still False, then sets it. It adds a "none"
    ''' entry to each graph-1 combo, and to graph 2's combos only if that page is already
    ''' initialized.
    ''' </summary>
    Public Sub Initnums()
        Dim msg As Object
        Dim i As Integer
        If msg = 0 Then
        End If
        If bNumFieldsInitialized = True Then Exit Sub
        bNumFieldsInitialized = True
        Try

            CBcosttype1.Items.Add("none")
            CBcosttype2.Items.Add("none")
            CBcosttype3.Items.Add("none")

            If bDataGraph2Initialized = True Then
                FormWizardDataGraph2x.CBcosttype4.Items.Add("none")
                FormWizardDataGraph2x.CBcosttype5.Items.Add("none")
                FormWizardDataGraph2x.CBcosttype6.Items.Add("none")
            End If


        Catch ex As Exception
            Logerrormessage("E1", "initnums")
        End Try

        Try
            If bStopsInitialized = True Then
                Dim indim As Integer
                For i = 0 To numberfieldlistcount
                Next
            End If

        Catch ex As Exception
            Logerrormessage("E2", "initnums")
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the CheckStateChanged handler, this one has no guard, so it also runs while Load sets
    ''' CHKShowGraph1. Datagraph1checkboxchecked itself skips the preview refresh until the form is
    ''' initialized.
    ''' </summary>
    Private Sub CHKShowGraph1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKShowGraph1.CheckedChanged
        Datagraph1checkboxchecked()

    End Sub

    ''' <summary>
    ''' Choosing a new cost type resets that slot's cumulative checkbox, then rebuilds the
    ''' properties, the value sets and the preview.
    ''' </summary>
    Private Sub CBcosttype1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcosttype1.SelectedIndexChanged
        Setcumvals(CBcosttype1.Text, 1, 1)
        SetDataGraphProperties()
        Updatedgpic()
        updatepic(Me)
    End Sub
    ''' <summary>
    ''' Sets the cumulative checkbox for one slot from the chosen field. whichdialog 1 targets this
    ''' form's checkboxes 1-3, whichdialog 2 targets FormWizardDataGraph2x's checkboxes 4-6, and
    ''' whichcosttype picks the slot within that group. Any other numbers change nothing. It does
    ''' nothing until this form is initialized, and for dialog 2 also until graph 2 is initialized.
    ''' </summary>
    Public Sub Setcumvals(ByVal projectfield As String, ByVal whichcosttype As Integer, ByVal whichdialog As Integer)
        If bDataGraphInitialized = False Then Exit Sub
        Dim allowcum As Boolean
        allowcum = True
        projectfield = FixedUpText(projectfield)
        ' Any field whose normalized name starts with "num" is treated as "numberfield".
        If Microsoft.VisualBasic.Left(projectfield, 3) = "num" Then projectfield = "numberfield"
        ' costvariance, cpi, cv, any number field and none clear the checkbox; every other field,
        ' such as "cost", checks it.
        Select Case projectfield
            Case "costvariance", "cpi", "cv", "numberfield", "none"

                allowcum = False
            Case Else
        End Select
        Select Case whichdialog
            Case 1
                Select Case whichcosttype
                    Case 1
                        If allowcum = True Then
                            CHKgraphcum1.CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            CHKgraphcum1.CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If
                    Case 2
                        If allowcum = True Then
                            CHKgraphcum2.CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            CHKgraphcum2.CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If
                    Case 3
                        If allowcum = True Then
                            CHKgraphcum3.CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            CHKgraphcum3.CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If
                End Select
            Case 2
                If bDataGraph2Initialized = False Then Exit Sub
                Select Case whichcosttype
                    Case 1
                        If allowcum = True Then
                            FormWizardDataGraph2x.CHKgraphcum4.CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            FormWizardDataGraph2x.CHKgraphcum4.CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If
                    Case 2
                        If allowcum = True Then
                            FormWizardDataGraph2x.CHKgraphcum5.CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            FormWizardDataGraph2x.CHKgraphcum5.CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If
                    Case 3
                        If allowcum = True Then
                            FormWizardDataGraph2x.CHKgraphcum6.CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            FormWizardDataGraph2x.CHKgraphcum6.CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Refreshes like the first combo, but passes FormWizardDataGraphsx to updatepic rather than
    ''' Me.
    ''' </summary>
    Private Sub CBcosttype2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcosttype2.SelectedIndexChanged
        Setcumvals(CBcosttype2.Text, 2, 1)
        SetDataGraphProperties()
        Updatedgpic()
        updatepic(FormWizardDataGraphsx)
    End Sub

    Private Sub CBcosttype3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBcosttype3.SelectedIndexChanged
        Setcumvals(CBcosttype3.Text, 3, 1)
        SetDataGraphProperties()
        Updatedgpic()
        updatepic(FormWizardDataGraphsx)
    End Sub

    ''' <summary>
    ''' Saves the overlay flag at once as 0 or 1. SetDataGraphProperties then applies
    ''' PlotInScheduleArea and the 0.2 or 0.7 height, and saves all settings again.
    ''' </summary>
    Private Sub Dg1overlay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKDg1overlay.CheckedChanged
        If bDataGraphInitialized = False Then Exit Sub
        If CHKDg1overlay.CheckState = System.Windows.Forms.CheckState.Checked Then
            Dg1overlay = 1
        Else
            Dg1overlay = 0
        End If
        Dim keytoset As String
        Dim valtoset As String
        keytoset = "dg1overlay"
        valtoset = Dg1overlay
        Saveregistrysetting(keytoset, valtoset)
        SetDataGraphProperties()
        updatepic(FormWizardDataGraphsx)
    End Sub

    ''' <summary>
    ''' Unlike the Cancel button handler, this path saves the settings before hiding and calling
    ''' cleanupandend.
    ''' </summary>
    Private Sub HandleCancel()
        SaveDGSettings()
        Me.Hide()
        cleanupandend()
    End Sub

    ''' <summary>
    ''' Hides the form first, then saves, then hands over to the shared finish routine.
    ''' </summary>
    Private Sub HandleFinish()
        Me.Hide()

        SaveDGSettings()
        CommonFunctions1.HandleFinish()

    End Sub
    ''' <summary>
    ''' The help topic is chosen by setting HelpTopicName before Showthehelp reads it.
    ''' </summary>
    Private Sub HandleHelp()
        HelpTopicName = "Microsoft_Project_Import_-_Graph_Costs_and_Other_Values.htm"
        Showthehelp(Me)

    End Sub
    Private Sub TXTCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleCancel()
    End Sub
    Private Sub TXTFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleFinish()
    End Sub
    ''' <summary>
    ''' Records the window position and saves the settings before returning to the column chooser.
    ''' </summary>
    Private Sub BACKBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZBACKBUTTON.Click
        updateposition(Me)
        SaveDGSettings()

        Select Case WizardSymbologyType
            Case "ganttbars-spacesaver"

        End Select

        Shownewform(FormWizardChooseColumnsx, Me)
        Me.Hide()

    End Sub

    ''' <summary>
    ''' The graph-2 page follows only when graph 1 is shown; otherwise the wizard goes straight to
    ''' the stoplights page. bNeedToUpdatePreview is set before moving on.
    ''' </summary>
    Private Sub NEXTBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZNEXTBUTTON.Click
        updateposition(Me)
        bNeedToUpdatePreview = True
        SaveDGSettings()
        If CHKShowGraph1.CheckState = System.Windows.Forms.CheckState.Checked Then
            Shownewform(FormWizardDataGraph2x, Me)
        Else
            Shownewform(FormWizardStoplightsx, Me)
        End If
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Leaves without calling SaveDGSettings; HandleUserCancel handles the rest.
    ''' </summary>
    Private Sub CANCELBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZCANCELBUTTON.Click
        updateposition(Me)
        Me.Hide()

        HandleUserCancel()

    End Sub

    ''' <summary>
    ''' Records the position, then HandleFinish saves the settings and finishes.
    ''' </summary>
    Private Sub FINISHBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZFINISHBUTTON.Click

        updateposition(Me)

        HandleFinish()

    End Sub

    Private Sub HELPBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleHelp()
    End Sub

    ''' <summary>
    ''' Regaining focus re-applies the properties to OBJMilestonesTemp and redraws.
    ''' SetDataGraphProperties also reads the controls on FormWizardDataGraph2x, so changes made
    ''' there are picked up.
    ''' </summary>
    Private Sub FormWizardDatagraphs_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        SetDataGraphProperties()
        updatepic(Me)
        MoveTheForm(Me)
    End Sub

    ''' <summary>
    ''' Each move of the window is reported to formmoved.
    ''' </summary>
    Private Sub FormWizardDatagraphs_Move(sender As Object, e As EventArgs) Handles Me.Move
        formmoved(Me)
    End Sub

    Private Sub FormWizardDatagraphs_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        updatepic(Me)
    End Sub

    ''' <summary>
    ''' Changing the units triggers a full refresh, which also saves the new units through
    ''' SaveDGSettings.
    ''' </summary>
    Private Sub CBvaluesetalignment_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBvaluesetalignment.SelectedIndexChanged

        Updatedgpic()
    End Sub

    Private Sub RBGraph1WideBar_CheckedChanged(sender As Object, e As EventArgs)

        Updatedgpic()
    End Sub

    Private Sub RBGraph1bar_CheckedChanged_1(sender As Object, e As EventArgs) Handles RBGraph1bar.CheckedChanged

        Updatedgpic()
    End Sub
    ''' <summary>
    ''' Refreshes on both check and uncheck. This handler has no initialization guard of its own,
    ''' but Updatedgpic checks the flag itself.
    ''' </summary>
    Private Sub RBGraph1WideBar_CheckedChanged_1(sender As Object, e As EventArgs) Handles RBGraph1WideBar.CheckedChanged

        Updatedgpic()
    End Sub

    Private Sub RBGraph1Points_CheckedChanged(sender As Object, e As EventArgs)

        Updatedgpic()
    End Sub


    ''' <summary>
    ''' Re-reads the graph visibility from the registry and updates CHKShowGraph1 to match. For
    ''' graph 2 the variable names are swapped, but the call still passes the setting name first and
    ''' "0" as the default.
    ''' </summary>
    Private Sub FormWizardDatagraphs_AutoValidateChanged(sender As Object, e As EventArgs) Handles Me.AutoValidateChanged
        Dim settingname As String
        Dim settingdefault As String
        Dim fullsettingname As String

        settingname = "idatagraph1visible"
        settingdefault = "0"
        iDatagraph1visible = Getregistrysettinginteger(settingname, settingdefault)
        settingdefault = "idatagraph2visible"
        settingname = "0"
        iDataGraph2visible = Getregistrysettinginteger(settingdefault, settingname)



        Try
            If iDatagraph1visible = 1 Then
                CHKShowGraph1.CheckState = System.Windows.Forms.CheckState.Checked
            Else

                CHKShowGraph1.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Refreshes on activation only when bNeedToUpdatePreview is set, which SetDataGraphProperties,
    ''' Updatedgpic and the Next button do.
    ''' </summary>
    Private Sub FormWizardDatagraphs_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bNeedToUpdatePreview = True Then

            Updatedgpic()

        End If
    End Sub
End Class
