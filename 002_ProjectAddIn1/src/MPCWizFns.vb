' Shared helpers for a wizard that reads a Microsoft Project file and builds a chart through the
' late-bound chart object OBJMilestonesTemp. They place wizard forms, set up the chart's two data
' graphs and its columns, program toolbox symbols and connectors, and format values, dates and
' page sizes. The module-level arrays hold shapes, levels, patterns and colours, one slot per
' symbology choice; Setuptoolbox reads the slot picked by WhichSymbologyToolbox and sends it to
' numbered toolbox symbols and connectors. Most routines read or write globals kept outside this
' module, such as WhichMain, WizardSymbologyType, columnleft/columnright and the wizard form
' instances, and several return early until the related form is initialized. Form position goes
' through two registry keys that formmoved and updateposition write and MoveTheForm reads back,
' while most steps catch their own exceptions and report them through Logerrormessage.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Threading
Imports Microsoft.Office.Interop
Imports System.DateTime
Imports System.IO
Imports System.Drawing

Module MPCWizFns
    Public nRealCustomTemplates As Integer
    Public nLen As Integer
    Public npos As Integer
    ''' <summary>
    ''' Has 401 slots, indexes 0 to 400.
    ''' </summary>
    Public realcustomtemplatelist(400) As String

    Public lastcustomtemplate As String
    Public PopulateField As String
    Public picturepub
    Public ListOfCodedSets(50) As String

    Public bShowPercentControls As Boolean

    ''' <summary>
    ''' Summary-bar table: each array is indexed by symbology choice (slots 0 to 210), and
    ''' Setuptoolbox reads the slot at WhichSymbologyToolbox to set toolbox symbols 1 and 2 and
    ''' horizontal connector 1.
    ''' </summary>
    Public SummaryStartShape(210) As Integer
    Public summaryLevel(210) As Integer
    Public Summaryfinishshape(210) As Integer
    Public SummaryConnectorShape(210) As Integer
    ''' <summary>
    ''' In the colour arrays Setuptoolbox sends a value only when it is greater than -1, so a
    ''' negative entry leaves that colour on the chart object as it was.
    ''' </summary>
    Public SummaryConnectorFillColor(210) As Integer
    ''' <summary>
    ''' Pattern arrays in this group are sent only when greater than 0, so 0 leaves the connector's
    ''' current pattern in place.
    ''' </summary>
    Public SummaryConnectorLinePattern(210) As Integer
    Public SummaryConnectorFillPattern(210) As Integer
    Public SummaryConnectorlinecolor(210) As Integer
    Public SummarySymbolLineColor(210) As Integer
    Public SummarySymbolFillColor(210) As Integer

    ''' <summary>
    ''' These four arrays drive the baseline summary parts: the line colour goes to the outline of
    ''' symbols 11 and 12, and the connector colours go to horizontal connector 6.
    ''' </summary>
    Public baselinesummarysymbolfillcolor(210) As Integer
    Public baselinesummarysymbollineColor(210) As Integer
    Public baselinesummaryconnectorfillColor(210) As Integer
    Public baselinesummaryconnectorlineColor(210) As Integer

    ''' <summary>
    ''' Normal colours feed toolbox symbols 3 and 4 and connector 2; baseline colours feed symbols 5
    ''' and 6 and connector 3.
    ''' </summary>
    Public BaselineConnectorFillColor(210) As Integer
    Public NormalSymbolFillColor(210) As Integer
    Public BaselineSymbolFillColor(210) As Integer
    Public BaselineConnectorLineColor(210) As Integer
    Public NormalSymbolLineColor(210) As Integer
    Public BaselineSymbolLineColor(210) As Integer

    ''' <summary>
    ''' Normal shapes and level feed symbols 3 and 4, and are reused for symbols 13 to 16; the
    ''' connector values feed connectors 2, 7 and 8.
    ''' </summary>
    Public NormalStartShape(210) As Integer
    Public NormalLevel(210) As Integer
    Public NormalFinishShape(210) As Integer
    Public NormalConnectorShape(210) As Integer
    Public NormalConnectorFillColor(210) As Integer
    Public NormalConnectorLinePattern(210) As Integer
    Public NormalConnectorFillPattern(210) As Integer
    Public NormalConnectorLineColor(210) As Integer

    ''' <summary>
    ''' Baseline shapes and level feed symbols 5 and 6; the baseline connector values feed connector
    ''' 3.
    ''' </summary>
    Public BaselineStartShape(210) As Integer
    Public BaselineLevel(210) As Integer
    Public BaselineFinishShape(210) As Integer
    Public BaselineConnectorShape(210) As Integer
    Public BaselineConnectorLinePattern(210) As Integer
    Public BaselineConnectorFillPattern(210) As Integer

    'baseline summary bars
    Public BaselineSummaryStartShape(210) As Integer
    Public BaselinesummaryLevel(210) As Integer
    Public Baselinesummaryfinishshape(210) As Integer
    Public BaselinesummaryConnectorShape(210) As Integer
    ''' <summary>
    ''' Unlike the other pattern arrays, Setuptoolbox checks these two with greater than -1, so a
    ''' stored 0 is still sent to connector 6.
    ''' </summary>
    Public BaselinesummaryConnectorLinePattern(210) As Integer
    Public BaselinesummaryConnectorFillPattern(210) As Integer

    ''' <summary>
    ''' Milestone shapes go to toolbox symbols 7 (normal) and 8 (baseline).
    ''' </summary>
    Public NormalmilestoneShape(210) As Integer
    Public BaselinemilestoneShape(210) As Integer

    Public StoplightColumnnumber As Integer
    Public emffilename1 As String
    Public emffilename2 As String
    ''' <summary>
    ''' Win32 Sleep, which blocks the calling thread for the given number of milliseconds; Waitloop
    ''' calls it.
    ''' </summary>
    Private Declare Sub [Sleep] Lib "kernel32.dll" Alias "Sleep" (ByVal dwMilliseconds As UInt32)

    ''' <summary>
    ''' Stores the form's current Left and Top under the keys ProjectLeftPos and ProjectTopPos, the
    ''' same keys MoveTheForm reads, so the next wizard form opens where this one was.
    ''' </summary>
    Public Sub formmoved(formname As System.Windows.Forms.Form)
        Dim leftpos
        Dim toppos
        leftpos = formname.Left
        toppos = formname.Top
        Saveregistrysetting("ProjectLeftPos", leftpos)
        Saveregistrysetting("ProjectTopPos", toppos)
    End Sub
    ''' <summary>
    ''' Writes the same two registry keys as formmoved, so either call leaves the same saved
    ''' position.
    ''' </summary>
    Sub updateposition(formname As System.Windows.Forms.Form)
        Dim leftpos
        Dim toppos
        leftpos = formname.Left
        toppos = formname.Top
        Saveregistrysetting("ProjectLeftPos", leftpos)
        Saveregistrysetting("ProjectTopPos", toppos)
    End Sub
    ''' <summary>
    ''' Restores a form to the position saved by formmoved or updateposition, with 100 as the
    ''' default for each coordinate when nothing is stored.
    ''' </summary>
    Sub MoveTheForm(formname As System.Windows.Forms.Form)
        Dim useleft
        Dim usetop
        useleft = Getregistrysettinginteger("ProjectLeftPos", 100)
        usetop = Getregistrysettinginteger("ProjectTopPos", 100)
        ' The move happens only when both saved coordinates are above -100; a saved Left of -150
        ' leaves the form where Windows put it.
        If useleft > -100 And usetop > -100 Then
            ' SetBounds first places the form 200 to the right and below, then Left and Top move
            ' it to the saved spot, keeping its size; saved 300,150 ends with the form at 300,150.
            formname.SetBounds(useleft + 200, usetop + 200, formname.Width, formname.Height)
            formname.Left = useleft
            formname.Top = usetop
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the value sets on the chart's two data graphs from the global costtype and graphcum
    ''' settings. Slots 1 to 3 of costtype go to graph 1 and slots 4 to 6 to graph 2, with "none"
    ''' meaning an empty slot. Outside customtemplate mode, existing value sets are cleared first
    ''' and each new one is named, styled and added; in customtemplate mode only graph heights are
    ''' changed. Every early exit jumps to the nextline label.
    ''' </summary>
    Public Sub CreateValueSets()
        Dim datagraphname As String
        Dim valuesetname As String
        Dim hold As String
        Dim ndg As Integer
        Dim nvs As Integer
        Dim valueset(9) As Integer
        Dim valuesetcolor(9) As Integer
        Dim cumutype(9) As String
        Dim counter As Integer
        Dim vsets As Integer
        Dim graphpi As Double
        Dim OBJMilestones As Object
        fnname = "createvaluesets"
        errortext = "start"

        ' All calls below go to the shared chart object through this late-bound local.
        OBJMilestones = OBJMilestonesTemp
        Try
            With OBJMilestones
                ' Until the data graph setup has run, nothing is changed on the chart.
                If bDataGraphInitialized = False Then
                    GoTo nextline
                End If

                valuesetcolor(1) = RGB(0, 0, 0)
                valuesetcolor(2) = RGB(0, 0, 255)
                valuesetcolor(3) = RGB(255, 0, 0)
                valuesetcolor(4) = RGB(0, 0, 0)
                valuesetcolor(5) = RGB(0, 0, 255)
                valuesetcolor(6) = RGB(255, 0, 0)
                valuesetcolor(7) = RGB(128, 128, 128)
                valuesetcolor(8) = RGB(255, 255, 0)
                valuesetcolor(9) = RGB(0, 0, 0)
                ' A graphcum flag of 1 turns on cumulative plotting for the matching value set in
                ' graph 1's loop.
                valueset(1) = graphcum1
                valueset(2) = graphcum2
                valueset(3) = graphcum3
                valueset(4) = graphcum4
                valueset(5) = graphcum5
                valueset(6) = graphcum6

                ' An empty first cost type stops here before any graph is cleared, so existing
                ' value sets stay as they are.
                If costtype(1) = Nothing Then
                    GoTo nextline
                End If
                ' Slots 1 to 3 describe data graph 1 and slots 4 to 6 describe data graph 2.
                cumutype(1) = costtype(1)
                cumutype(2) = costtype(2)
                cumutype(3) = costtype(3)
                cumutype(4) = costtype(4)
                cumutype(5) = costtype(5)
                cumutype(6) = costtype(6)
                fnname = "CreateValueSets"
                numberofvaluesetsonDataGraph1 = 0
                numberofvaluesetsonDataGraph2 = 0

                ' These counts only tally entries that aren't "none". The loops below skip the
                ' "none" slots of each group. Example: "cost", "none", "bcws" counts 2, and the
                ' loop uses slots 1 and 3, i.e. "cost" and "bcws".
                For vsets = 1 To 3
                    If cumutype(vsets) <> "none" Then
                        numberofvaluesetsonDataGraph1 = numberofvaluesetsonDataGraph1 + 1
                    End If
                Next
                For vsets = 4 To 6
                    If cumutype(vsets) <> "none" Then
                        numberofvaluesetsonDataGraph2 = numberofvaluesetsonDataGraph2 + 1
                    End If
                Next

                errortext = "start"
                ' Clearing, naming and styling are skipped for custom templates, which keep the
                ' value sets they already define.
                If WhichMain <> "customtemplate" Then
                    Try
                        ' Each clearing loop has its own Try, so a failure on one graph or value
                        ' set is logged and the second loop still runs.
                        For counter = 1 To 2
                            .setdatagraphproperty(counter, "ClearValueSets", 0)
                        Next counter

                    Catch ex As Exception
                        Logerrormessage("E1", "createvaluesets")
                    End Try
                    Try
                        For counter = 1 To 9
                            .clearvaluesetbynumber(counter)
                        Next counter
                    Catch ex As Exception
                        Logerrormessage("E2", "createvaluesets")
                    End Try
                    ' With no active slot on either graph both graphs collapse to height 0 and the
                    ' rest of the setup is skipped.
                    If numberofvaluesetsonDataGraph1 < 1 And numberofvaluesetsonDataGraph2 < 1 Then
                        .setdatagraphproperty(1, "Height", 0.0)
                        .setdatagraphproperty(2, "Height", 0.0)
                        GoTo nextline
                    End If
                End If

                If numberofvaluesetsonDataGraph1 > 0 Then
                    .setdatagraphproperty(1, "Height", 0.7)
                End If
                If numberofvaluesetsonDataGraph2 > 0 Then
                    .setdatagraphproperty(2, "Height", 0.7)
                End If

                fnname = "CreateValueSets"
                ' ndg numbers value sets across both graphs in one sequence: graph 1
                ' "cost","none","bcws" uses sets 1 and 2, and a graph 2 entry "work" then becomes
                ' set 3.
                ndg = 0
                .use20columns()
                If numberofvaluesetsonDataGraph1 > 0 Then
                    ' Height 1 replaces the 0.7 set just above whenever graph 1 has at least one
                    ' active slot.
                    .setdatagraphproperty(1, "Height", 1)
                    For counter = 1 To 3
                        valuesetname = cumutype(counter)
                        If valuesetname = "none" Then Continue For
                        ndg = ndg + 1
                        ' A Nothing or empty entry abandons the rest of the setup, including the
                        ' Y-axis reset below; ndg has already been advanced for it here.
                        If valuesetname = Nothing Then GoTo nextline


                        If WhichMain <> "customtemplate" Then
                            .Setvaluesetname(ndg, valuesetname)
                            .setvaluesetproperty(ndg, "Show", "numericOff")
                            .setvaluesetproperty(ndg, "Show", "ShowAverageOff")
                            .setvaluesetproperty(ndg, "Show", "UnderTasklinesOff")
                            .setvaluesetproperty(ndg, "Show", "CurrencyOn")
                            .setvaluesetproperty(ndg, "Type", 1)
                            .setvaluesetproperty(ndg, "tag", valuesetname)

                            ' The value set is attached to graph 1 by name, so the name set by
                            ' Setvaluesetname must match.
                            .setdatagraphproperty(1, "IncludeValueSet", valuesetname)

                            ' Cumulative plotting follows the graphcum flag of the same slot, so
                            ' slot 3 uses graphcum3 even when slot 2 was "none".
                            If valueset(counter) = 1 Then
                                .setvaluesetproperty(ndg, "Show", "GraphCumulativeOn")
                            Else
                                .setvaluesetproperty(ndg, "Show", "GraphCumulativeOff")
                            End If
                        End If
                        hold = valuesetname
                    Next
                End If

                If numberofvaluesetsonDataGraph2 > 0 Then
                    .setdatagraphproperty(2, "Height", 1)
                    ' Graph 2 reads cumutype 4 to 6, skipping any "none" slot.
                    For counter = 4 To 6
                        valuesetname = cumutype(counter)
                        If valuesetname = "none" Then Continue For
                        ' Here the empty check comes before ndg is advanced, unlike graph 1's
                        ' loop.
                        If valuesetname = Nothing Then
                            GoTo nextline
                        End If
                        ndg = ndg + 1
                        If WhichMain <> "customtemplate" Then
                            .Setvaluesetname(ndg, valuesetname)
                            .setvaluesetproperty(ndg, "Show", "numericOff")
                            .setvaluesetproperty(ndg, "Show", "ShowAverageOff")
                            .setvaluesetproperty(ndg, "Show", "UnderTasklinesOff")
                            .setvaluesetproperty(ndg, "Show", "CurrencyOn")
                            .setvaluesetproperty(ndg, "Type", 1)
                            .setdatagraphproperty(2, "IncludeValueSet", valuesetname)
                        End If
                        hold = valuesetname 'save for re-loading the value set
                    Next
                End If
                ' Zero for LowY, IncY and HighY on both graphs, passed through to the chart
                ' object's data graph settings.
                If WhichMain <> "customtemplate" Then
                    For counter = 1 To 2
                        .setdatagraphproperty(counter, "LowY", 0)
                        .setdatagraphproperty(counter, "IncY", 0)
                        .setdatagraphproperty(counter, "HighY", 0)
                    Next
                    ' When whichdatagraphontop is 1 or 2, that graph is drawn inside the schedule
                    ' area at height 0.4 instead of the height set above.
                    If whichdatagraphontop > 0 Then
                        If whichdatagraphontop = 1 Then
                            .setdatagraphproperty(1, "PlotInScheduleArea", "on")
                            .setdatagraphproperty(1, "Height", 0.4)
                        End If
                        If whichdatagraphontop = 2 Then
                            .setdatagraphproperty(2, "PlotInScheduleArea", "on")
                            .setdatagraphproperty(2, "Height", 0.4)
                        End If
                    End If
                End If
nextline:
                errortext = "finish"
            End With
        Catch ex As Exception
            Logerrormessage("E1", "createvaluesets")
        End Try
    End Sub

    ''' <summary>
    ''' Switches the wizard from oldform to newformname, keeping the screen position. The old form's
    ''' position is copied into Milesxpos and Milesypos, the new form is shown there and brought to
    ''' front, and the old form is hidden.
    ''' </summary>
    Public Sub Shownewform(newformname As System.Windows.Forms.Form, ByRef oldform As System.Windows.Forms.Form)
        fnname = "shownewform"

        Logthis("1", "shownewform")

        ' The final options page is initialized before it becomes visible, so it shows current
        ' values.
        If newformname.Name = "frmFinalOptions" = True Then
            FormWizardScheduleLayoutOptionsx.Initfinaloptions()
        End If
        Try
            ' Milesxpos and Milesypos are updated only when the old form has moved, and they are
            ' passed through SmarterC1INT, which yields 0 for a value that fails IsNumeric.
            If oldform.Left <> Milesxpos Then
                Milesxpos = SmarterC1INT(CInt(oldform.Left))
            End If
            If oldform.Top <> Milesypos Then
                Milesypos = SmarterC1INT(CInt(oldform.Top))
            End If
            If newformname.Visible = False Then newformname.Visible() = True
            ' BoundsSpecified.Location moves the form only; the zero width and height are ignored.
            newformname.SetBounds(SmarterC1INT(Milesxpos), SmarterC1INT(Milesypos), 0, 0, BoundsSpecified.Location)
            newformname.BringToFront()
            ' The old form is hidden only after the new one is visible and in front, so some
            ' wizard form is shown during the switch.
            oldform.Visible = False
            updatepic(newformname)
            newformname.TopMost = True
            newformname.Enabled = True
        Catch ex As Exception
            Logerrormessage("E1", "shownewform")
        End Try
    End Sub

    ''' <summary>
    ''' Reads resource names and basic project data from the given Project object. It first waits
    ''' for the chart object to answer, retrying on exceptions, then fills the chart type form's
    ''' extra list with resource names and stores the task count, title and subject in globals.
    ''' </summary>
    Public Sub GetResources(objproject As MSProject.Project)
        Dim indx As Integer
        Dim indx2 As Integer
        Dim NMXG As Integer
        Dim reason As String
        Dim Fname As String

        Dim projectstart
        Dim projectfinish
        Dim OBJMilestones As Object
        Dim objresource
        Dim resourcelist
        Dim rescount As Integer
        Dim ncount2 As Integer
        Dim progresults As Integer

        fnname = "getresources"

        ' The Project file name is refreshed from the registry; an empty string is the default
        ' when none is stored.
        MSProjectFileName = Getregistrysetting("msprojectfilename", "")

        Logthis("1", "getresources")
        OBJMilestones = OBJMilestonesTemp
        Dim counter As Integer
        counter = 0
' Retry loop: each try waits, dismisses the chart object's modeless message and reads the
' fileopened setting; an exception raises counter and tries again, so up to 21 tries are made
' before the error is logged and cleanupandend is called.
sortoutwaiting:
        Try
            Waitloop(waitlooplength)
            indx2 = 0
            OBJMilestones.destroymodelessmessage()
            NMXG = Getregistrysettinginteger("fileopened", "0")
        Catch ex As Exception
            Logerrormessage("E1", "getresources")
            GoTo sortoutwaiting123
        End Try
        GoTo sortoutwaiting456

sortoutwaiting123:
        If counter < 20 Then
            counter = counter + 1
            GoTo sortoutwaiting
        Else
            Logerrormessage("E1", "GetObject failing. Process ended.")
            cleanupandend()
            OBJMilestones.destroymodelessmessage()
        End If
sortoutwaiting456:
        OBJMilestones.destroymodelessmessage()

        'collect the resource names 
        Try
            rescount = 0
            'first get how many resources there are
            If objproject.Resources.Count < 1 Then GoTo getcoreinfo
            Dim resourcecount As Integer
            resourcecount = SmartStringToInt(CStr(objproject.Resources.Count), 0)
            ' ReDim gives indexes 0 to Count, one more slot than the number of resources; only the
            ' first rescount slots are filled.
            ReDim resourcelist(resourcecount)
            If objproject.Resources.Count > 0 Then
                For Each objresource In objproject.Resources
                    ' Nothing entries are skipped without advancing rescount, so the list stays
                    ' packed from index 0.
                    If objresource Is Nothing Then
                        GoTo nextobject
                    End If
                    resourcelist(rescount) = CStr(objresource.Name)
                    rescount = rescount + 1
nextobject:
                Next objresource
            End If
        Catch ex As Exception
            Logerrormessage("E2", "getresources")
        End Try

        '  fill up the resource name list to populate the combo boxes
        FormWizardChartTypesx.CBExtraList.Items.Clear()
        ' Only the filled slots 0 to rescount-1 are added, so three resources with one Nothing
        ' entry add two names.
        If rescount > 0 Then
            For ncount2 = 0 To rescount - 1
                FormWizardChartTypesx.CBExtraList.Items.Add(resourcelist(ncount2))
            Next
        End If
getcoreinfo:
        Try
            ' Task count, title and subject go into globals; a failure in any of these reads is
            ' logged as E3 and the remaining reads in the block are skipped.
            nProjectTaskCount = SmartStringToInt(CStr(objproject.Tasks.Count), 0)
            projecttitle = CStr(objproject.Title)
            projectsubject = CStr(objproject.Subject)
            projectstart = CDate(objproject.ProjectStart)
            projectfinish = CDate(objproject.ProjectFinish)
        Catch ex As Exception
            Logerrormessage("E3", "getresources")
        End Try

    End Sub
    ''' <summary>
    ''' Resets both column lists to their defaults: the left side keeps only the task name in slot 1
    ''' and every other slot of both sides, 1 to 10, becomes "none".
    ''' </summary>
    Public Sub Resetcolumns()
        fnname = "resetcolumns"
        errortext = "start"
        'columns on the left
        columnleft(1) = "name"
        columnleft(2) = "none"
        columnleft(3) = "none"
        columnleft(4) = "none"
        columnleft(5) = "none"
        columnleft(6) = "none"
        columnleft(7) = "none"
        columnleft(8) = "none"
        columnleft(9) = "none"
        columnleft(10) = "none"
        'columns on the right
        columnright(1) = "none"
        columnright(2) = "none"
        columnright(3) = "none"
        columnright(4) = "none"
        columnright(5) = "none"
        columnright(6) = "none"
        columnright(7) = "none"
        columnright(8) = "none"
        columnright(9) = "none"
        columnright(10) = "none"

        errortext = "finish"
    End Sub

    ''' <summary>
    ''' For the two EV/SPI percentage bar templates, sets chart column 2 to show the field in
    ''' spibarstring, either as a date column or as a numeric "values" smart column; other templates
    ''' leave the column alone.
    ''' </summary>
    Public Sub Getevspistuff()
        fnname = "getevspistuff"
        Logthis("1", "getevspistuff")
        Try
            Dim OBJMilestones As Object
            OBJMilestones = OBJMilestonesTemp

            If ptemplatename = "evspipercentagebar" Or ptemplatename = "evspipercentagebar(timephased)" Then
                ' spibartype "date" makes column 2 a plain date column headed "Date Field"; any
                ' other value makes it a values smart column headed "Number Field".
                If spibartype = "date" Then
                    OBJMilestones.setcolumnproperty(2, "smartcolumn", "none")
                    OBJMilestones.setcolumnproperty(2, "columnheadingline1", "Date")
                    OBJMilestones.setcolumnproperty(2, "columnheadingline2", "Field")
                    OBJMilestones.setcolumnproperty(2, "columntag", spibarstring)
                Else
                    OBJMilestones.setcolumnproperty(2, "smartcolumn", "values")
                    OBJMilestones.setcolumnproperty(2, "columnheadingline1", "Number")
                    OBJMilestones.setcolumnproperty(2, "columnheadingline2", "Field")
                    OBJMilestones.setcolumnproperty(2, "columntag", spibarstring)
                End If
            End If
            OBJMilestones = Nothing
        Catch ex As Exception
            Logerrormessage("E1", "getevspistuff")
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables the symbology options checkboxes to suit WizardSymbologyType. Each
    ''' listed symbology accepts both its prefixed name and its short name.
    ''' </summary>
    Public Sub SetsymbologychoicesEnabledOrDisabled()
        fnname = "setsymbologychoicesEnabledOrDisabled"
        Logthis("1", "setsymbologychoicesEnabledOrDisabled")
        ' Built-in charts and a symbology form that has not been initialized are left untouched.
        If WhichMain = "builtin" Then Exit Sub
        If bSymbologyOptionsInitialized = False Then Exit Sub
        ' Every control the cases below can switch off is first turned on, so leaving a
        ' restrictive symbology restores them.
        FormWizardSymbologyOptionsx.CHKcriticaltasksRed.Enabled = True
        FormWizardSymbologyOptionsx.CHKganttshowdependencies.Enabled = True
        FormWizardSymbologyOptionsx.CHKShadeSymbolsAndBars.Enabled = True
        FormWizardSymbologyOptionsx.CHKDateLine.Enabled = True
        FormWizardSymbologyOptionsx.CHKStatusLine.Enabled = True
        FormWizardSymbologyOptionsx.RBProjectSummaryDates.Enabled = True
        FormWizardSymbologyOptionsx.RBMilestonesSummaryDates.Enabled = True
        Select Case WizardSymbologyType
            ' The current and current-plus-baseline Gantt types keep all controls enabled.
            Case "ganttbars-current", "currentandbaseline", "ganttbars-currentandbaseline"
                'do nothing
            Case "ganttbars-customsymbology", "ganttbars-customsymbology2", "custom", "ganttbars-customsymbologywizard", "ganttbars-customsymbology2wizard"
                FormWizardSymbologyOptionsx.CHKcriticaltasksRed.Enabled = False
            ' Compact sequential also clears ganttshowstatusline and calls Checkstatusline, so the
            ' status line setting is off as well as disabled.
            Case "ganttbars-compactsequential", "compactsequential"
                FormWizardSymbologyOptionsx.RBProjectSummaryDates.Enabled = False
                FormWizardSymbologyOptionsx.RBMilestonesSummaryDates.Enabled = False
                FormWizardSymbologyOptionsx.CHKganttshowdependencies.Enabled = False
                FormWizardSymbologyOptionsx.CHKcriticaltasksRed.Enabled = False
                FormWizardSymbologyOptionsx.CHKStatusLine.Enabled = False
                ganttshowstatusline = 0
                FormWizardSymbologyOptionsx.Checkstatusline()
            ' Space saver turns off most options but re-enables the date line and status line
            ' checkboxes.
            Case "ganttbars-spacesaver", "spacesaver"
                FormWizardSymbologyOptionsx.CHKganttshowdependencies.Enabled = False
                FormWizardSymbologyOptionsx.CHKShadeSymbolsAndBars.Enabled = False
                FormWizardSymbologyOptionsx.CHKDateLine.Enabled = True
                FormWizardSymbologyOptionsx.CHKStatusLine.Enabled = True
                FormWizardSymbologyOptionsx.RBProjectSummaryDates.Enabled = False
                FormWizardSymbologyOptionsx.RBMilestonesSummaryDates.Enabled = False
                FormWizardSymbologyOptionsx.CHKcriticaltasksRed.Enabled = False
            Case "milestones-condensedfinishdates", "condensedfinishdates"
                FormWizardSymbologyOptionsx.CHKganttshowdependencies.Enabled = False
                FormWizardSymbologyOptionsx.CHKShadeSymbolsAndBars.Enabled = False
                FormWizardSymbologyOptionsx.CHKDateLine.Enabled = True
                FormWizardSymbologyOptionsx.CHKStatusLine.Enabled = True
                FormWizardSymbologyOptionsx.RBProjectSummaryDates.Enabled = False
                FormWizardSymbologyOptionsx.RBMilestonesSummaryDates.Enabled = False
            Case "milestones-finishdates", "finishdates"
                FormWizardSymbologyOptionsx.CHKganttshowdependencies.Enabled = False
                FormWizardSymbologyOptionsx.CHKShadeSymbolsAndBars.Enabled = True
                FormWizardSymbologyOptionsx.CHKDateLine.Enabled = True
                FormWizardSymbologyOptionsx.CHKStatusLine.Enabled = True

            Case "milestones-finishandbaseline", "finishandbaseline"
                FormWizardSymbologyOptionsx.CHKganttshowdependencies.Enabled = False
                FormWizardSymbologyOptionsx.CHKDateLine.Enabled = True
                FormWizardSymbologyOptionsx.CHKStatusLine.Enabled = True
            ' Rolled-up finish dates forces the milestones summary dates choice and then disables
            ' both radio buttons so it cannot be changed.
            Case "milestones-finishdatesrolleduptosummarylevel", "finishdatesrolleduptosummarylevel"
                FormWizardSymbologyOptionsx.CHKganttshowdependencies.Enabled = False
                FormWizardSymbologyOptionsx.CHKShadeSymbolsAndBars.Enabled = False
                FormWizardSymbologyOptionsx.CHKDateLine.Enabled = True
                FormWizardSymbologyOptionsx.CHKStatusLine.Enabled = True
                FormWizardSymbologyOptionsx.RBMilestonesSummaryDates.Checked = True
                FormWizardSymbologyOptionsx.RBProjectSummaryDates.Enabled = False
                FormWizardSymbologyOptionsx.RBMilestonesSummaryDates.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Programs the chart object's toolbox from the symbology tables for choice
    ''' WhichSymbologyToolbox, which is reset to 1 when outside 1 to maxsymbologychoices. Summary
    ''' parts use symbols 1 and 2 and connector 1, normal parts symbols 3, 4, 13 and 14 and
    ''' connectors 2 and 7, red copies symbols 15 and 16 and connector 8, baseline parts symbols 5
    ''' and 6 and connector 3, baseline summary parts symbols 11 and 12 and connector 6, and
    ''' milestones symbols 7 and 8. The Settoolbox helpers take their arguments ByRef, so a range
    ''' clamp in a helper also rewrites the table entry passed in.
    ''' </summary>
    Public Sub Setuptoolbox()


        Dim startingindex As Integer
        Dim property2 As String
        Dim propertychoice As Integer

        fnname = "setuptoolbox"
        Logthis("1", "setuptoolbox")

        ' Sets the global upper limit for symbology choices used by the range check below.
        maxsymbologychoices = 20
        Try
            showmessage("Setuptoolbox 1")
            ' Custom templates keep their own toolbox, so nothing is changed for them.
            If WhichMain = "customtemplate" Then Exit Sub
            With OBJMilestonesTemp
                .SetToolboxVerticalConnectorProperty(1, "Type", 1)
                .SetToolboxVerticalConnectorProperty(1, "color", RGB(0, 0, 0))
                .SetToolboxVerticalConnectorProperty(1, "Roundedcorners", "on")
                ' Baseline summary symbols are assigned only when the baseline flag is 1.
                If isBaselineOn = 1 Then
                    .setbaselinesummarysymbols(11, 6, 12)
                End If
                ' An out-of-range choice falls back to 1, so choice 0 or 25 both use table slot 1.
                If WhichSymbologyToolbox < 1 Or WhichSymbologyToolbox > maxsymbologychoices Then
                    WhichSymbologyToolbox = 1
                End If
                .setsummarysymbols(1, 1, 2)
                ' isDateSensitive 1 makes connector and symbol fills follow status; any other
                ' value turns both off.
                If isDateSensitive = 1 Then
                    .setconnectorfilltostatus("on")
                    .setsymbolfilltostatus("on")
                Else
                    .setconnectorfilltostatus("off")
                    .setsymbolfilltostatus("off")
                End If
                showmessage("Setuptoolbox 2")
                Dim whitecolor As Integer
                whitecolor = RGB(255, 255, 255)
                startingindex = 1
                property2 = "type"
                Settoolboxsymbolproperty(startingindex, property2, SummaryStartShape(WhichSymbologyToolbox))

                startingindex = 2
                property2 = "type"
                Settoolboxsymbolproperty(startingindex, property2, Summaryfinishshape(WhichSymbologyToolbox))

                startingindex = 1
                property2 = "verticallevel"
                Settoolboxsymbolproperty(startingindex, property2, summaryLevel(WhichSymbologyToolbox))

                startingindex = 2
                property2 = "verticallevel"
                Settoolboxsymbolproperty(startingindex, property2, summaryLevel(WhichSymbologyToolbox))
                showmessage("Setuptoolbox 3")
                ' Each colour below is sent only when the table entry is greater than -1, so a
                ' negative entry keeps the object's current colour.
                If SummaryConnectorlinecolor(WhichSymbologyToolbox) > -1 Then
                    startingindex = 1
                    property2 = "outlinecolor"
                    SettoolboxHorizontalConnectorColor(startingindex, property2, SummaryConnectorlinecolor(WhichSymbologyToolbox))
                End If
                If SummaryConnectorFillColor(WhichSymbologyToolbox) > -1 Then
                    startingindex = 1
                    property2 = "fillcolor"
                    SettoolboxHorizontalConnectorColor(startingindex, property2, SummaryConnectorFillColor(WhichSymbologyToolbox))
                    ' The summary connector fill is also copied into the normal connector fill
                    ' table, so connector 2 below, and later calls for this choice, use the same
                    ' fill.
                    NormalConnectorFillColor(WhichSymbologyToolbox) = SummaryConnectorFillColor(WhichSymbologyToolbox)
                End If
                If SummarySymbolLineColor(WhichSymbologyToolbox) > -1 Then
                    startingindex = 1
                    property2 = "outlinecolor"
                    Settoolboxsymbolcolor(startingindex, property2, SummarySymbolLineColor(WhichSymbologyToolbox))
                    startingindex = 2
                    property2 = "outlinecolor"
                    Settoolboxsymbolcolor(startingindex, property2, SummarySymbolLineColor(WhichSymbologyToolbox))
                End If
                If SummarySymbolFillColor(WhichSymbologyToolbox) > -1 Then
                    startingindex = 1
                    property2 = "fillcolor"
                    Settoolboxsymbolcolor(startingindex, property2, SummarySymbolFillColor(WhichSymbologyToolbox))
                    startingindex = 2
                    property2 = "fillcolor"
                    Settoolboxsymbolcolor(startingindex, property2, SummarySymbolFillColor(WhichSymbologyToolbox))
                End If

                ' Connector shape is always passed, while fill and line patterns are passed only
                ' when greater than 0.
                startingindex = 1
                property2 = "type"
                SettoolboxHorizontalConnectorProperty(startingindex, property2, SummaryConnectorShape(WhichSymbologyToolbox))

                If SummaryConnectorFillPattern(WhichSymbologyToolbox) > 0 Then
                    startingindex = 1
                    property2 = "FillPattern"
                    SettoolboxHorizontalConnectorProperty(startingindex, property2, SummaryConnectorFillPattern(WhichSymbologyToolbox))
                End If
                If SummaryConnectorLinePattern(WhichSymbologyToolbox) > 0 Then
                    startingindex = 1
                    property2 = "linePattern"
                    SettoolboxHorizontalConnectorProperty(startingindex, property2, SummaryConnectorLinePattern(WhichSymbologyToolbox))
                End If

                ' Normal start and finish symbols 3 and 4 share fill, outline and vertical level;
                ' only their shapes differ.
                startingindex = 3
                property2 = "type"
                Settoolboxsymbolproperty(startingindex, property2, NormalStartShape(WhichSymbologyToolbox))

                startingindex = 3
                property2 = "fillcolor"
                Settoolboxsymbolcolor(startingindex, property2, NormalSymbolFillColor(WhichSymbologyToolbox))
                startingindex = 3
                property2 = "outlinecolor"
                Settoolboxsymbolcolor(startingindex, property2, NormalSymbolLineColor(WhichSymbologyToolbox))
                startingindex = 4
                property2 = "fillcolor"
                Settoolboxsymbolcolor(startingindex, property2, NormalSymbolFillColor(WhichSymbologyToolbox))
                startingindex = 4
                property2 = "outlinecolor"
                Settoolboxsymbolcolor(startingindex, property2, NormalSymbolLineColor(WhichSymbologyToolbox))

                startingindex = 4
                property2 = "type"
                Settoolboxsymbolproperty(startingindex, property2, NormalFinishShape(WhichSymbologyToolbox))

                startingindex = 3
                property2 = "verticallevel"
                Settoolboxsymbolproperty(startingindex, property2, NormalLevel(WhichSymbologyToolbox))
                startingindex = 4
                property2 = "verticallevel"
                Settoolboxsymbolproperty(startingindex, property2, NormalLevel(WhichSymbologyToolbox))

                startingindex = 2
                property2 = "type"
                SettoolboxHorizontalConnectorProperty(startingindex, property2, NormalConnectorShape(WhichSymbologyToolbox))
                If NormalConnectorFillPattern(WhichSymbologyToolbox) > 0 Then
                    startingindex = 2
                    property2 = "FillPattern"
                    SettoolboxHorizontalConnectorProperty(startingindex, property2, NormalConnectorFillPattern(WhichSymbologyToolbox))
                End If
                If NormalConnectorLinePattern(WhichSymbologyToolbox) > 0 Then
                    startingindex = 2
                    property2 = "linePattern"
                    SettoolboxHorizontalConnectorProperty(startingindex, property2, NormalConnectorLinePattern(WhichSymbologyToolbox))
                End If
                If NormalConnectorFillColor(WhichSymbologyToolbox) > -1 Then
                    startingindex = 2
                    property2 = "fillcolor"
                    SettoolboxHorizontalConnectorColor(startingindex, property2, NormalConnectorFillColor(WhichSymbologyToolbox))
                End If
                If NormalConnectorLineColor(WhichSymbologyToolbox) > -1 Then
                    startingindex = 2
                    property2 = "outlinecolor"
                    SettoolboxHorizontalConnectorColor(startingindex, property2, NormalConnectorLineColor(WhichSymbologyToolbox))
                End If
                ' Symbols 15 and 16 take the normal shapes and level but are forced to red fill
                ' and outline.
                startingindex = 15
                property2 = "type"
                Settoolboxsymbolproperty(startingindex, property2, NormalStartShape(WhichSymbologyToolbox))
                If NormalConnectorFillColor(WhichSymbologyToolbox) > -1 Then
                    startingindex = 2
                    property2 = "fillcolor"
                    SettoolboxHorizontalConnectorColor(startingindex, property2, NormalConnectorFillColor(WhichSymbologyToolbox))
                End If
                If NormalConnectorLineColor(WhichSymbologyToolbox) > -1 Then
                    startingindex = 2
                    property2 = "outlinecolor"
                    SettoolboxHorizontalConnectorColor(startingindex, property2, NormalConnectorLineColor(WhichSymbologyToolbox))
                End If
                startingindex = 15
                property2 = "fillcolor"
                propertychoice = RGB(255, 0, 0)
                Settoolboxsymbolcolor(startingindex, property2, propertychoice)
                ' The two variables swap roles here: propertychoice holds symbol number 15 and
                ' startingindex holds the red colour, so the call still sets symbol 15's outline
                ' to red.
                propertychoice = 15
                property2 = "outlinecolor"
                startingindex = RGB(255, 0, 0)
                Settoolboxsymbolcolor(propertychoice, property2, startingindex)
                startingindex = 16
                property2 = "fillcolor"
                propertychoice = RGB(255, 0, 0)
                Settoolboxsymbolcolor(startingindex, property2, propertychoice)
                propertychoice = 16
                property2 = "outlinecolor"
                startingindex = RGB(255, 0, 0)
                Settoolboxsymbolcolor(propertychoice, property2, startingindex)

                startingindex = 16
                property2 = "type"
                Settoolboxsymbolproperty(startingindex, property2, NormalFinishShape(WhichSymbologyToolbox))
                startingindex = 15
                property2 = "verticallevel"
                Settoolboxsymbolproperty(startingindex, property2, NormalLevel(WhichSymbologyToolbox))
                startingindex = 16
                property2 = "verticallevel"
                Settoolboxsymbolproperty(startingindex, property2, NormalLevel(WhichSymbologyToolbox))

                ' Connector 8 copies the normal connector shape and patterns, but its fill and
                ' outline are red whenever the normal colour entry is not negative.
                startingindex = 8
                property2 = "type"
                SettoolboxHorizontalConnectorProperty(startingindex, property2, NormalConnectorShape(WhichSymbologyToolbox))
                showmessage("Setuptoolbox 4")
                If NormalConnectorFillPattern(WhichSymbologyToolbox) > 0 Then
                    startingindex = 8
                    property2 = "FillPattern"
                    SettoolboxHorizontalConnectorProperty(startingindex, property2, NormalConnectorFillPattern(WhichSymbologyToolbox))
                End If
                If NormalConnectorLinePattern(WhichSymbologyToolbox) > 0 Then
                    startingindex = 8
                    property2 = "linePattern"
                    SettoolboxHorizontalConnectorProperty(startingindex, property2, NormalConnectorLinePattern(WhichSymbologyToolbox))
                End If
                If NormalConnectorFillColor(WhichSymbologyToolbox) > -1 Then
                    startingindex = 8
                    property2 = "fillcolor"
                    propertychoice = RGB(255, 0, 0)
                    SettoolboxHorizontalConnectorColor(startingindex, property2, propertychoice)
                End If
                If NormalConnectorLineColor(WhichSymbologyToolbox) > -1 Then
                    propertychoice = 8
                    property2 = "outlinecolor"
                    startingindex = RGB(255, 0, 0)
                    SettoolboxHorizontalConnectorColor(propertychoice, property2, startingindex)
                End If
                showmessage("Setuptoolbox 5")
                ' The baseline connector line pattern is set on connector 3 before its shape and
                ' fill.
                If BaselineConnectorLinePattern(WhichSymbologyToolbox) > 0 Then
                    startingindex = 3
                    property2 = "linePattern"
                    SettoolboxHorizontalConnectorProperty(startingindex, property2, BaselineConnectorLinePattern(WhichSymbologyToolbox))
                End If

                startingindex = 5
                property2 = "fillcolor"
                Settoolboxsymbolcolor(startingindex, property2, BaselineSymbolFillColor(WhichSymbologyToolbox))
                startingindex = 6
                property2 = "fillcolor"
                Settoolboxsymbolcolor(startingindex, property2, BaselineSymbolFillColor(WhichSymbologyToolbox))

                startingindex = 5
                property2 = "outlinecolor"
                Settoolboxsymbolcolor(startingindex, property2, BaselineSymbolFillColor(WhichSymbologyToolbox))
                startingindex = 6
                property2 = "outlinecolor"
                Settoolboxsymbolcolor(startingindex, property2, BaselineSymbolFillColor(WhichSymbologyToolbox))

                startingindex = 5
                property2 = "type"
                Settoolboxsymbolproperty(startingindex, property2, BaselineStartShape(WhichSymbologyToolbox))
                startingindex = 6
                property2 = "type"
                Settoolboxsymbolproperty(startingindex, property2, BaselineFinishShape(WhichSymbologyToolbox))
                startingindex = 5
                property2 = "verticallevel"
                Settoolboxsymbolproperty(startingindex, property2, BaselineLevel(WhichSymbologyToolbox))
                startingindex = 6
                property2 = "verticallevel"
                Settoolboxsymbolproperty(startingindex, property2, BaselineLevel(WhichSymbologyToolbox))

                startingindex = 3
                property2 = "type"
                SettoolboxHorizontalConnectorProperty(startingindex, property2, BaselineConnectorShape(WhichSymbologyToolbox))
                If BaselineConnectorFillPattern(WhichSymbologyToolbox) > 0 Then
                    startingindex = 3
                    property2 = "FillPattern"
                    SettoolboxHorizontalConnectorProperty(startingindex, property2, BaselineConnectorFillPattern(WhichSymbologyToolbox))
                End If
                If BaselineConnectorFillColor(WhichSymbologyToolbox) > -1 Then
                    startingindex = 3
                    property2 = "fillcolor"
                    SettoolboxHorizontalConnectorColor(startingindex, property2, BaselineConnectorFillColor(WhichSymbologyToolbox))
                End If
                If BaselineConnectorLineColor(WhichSymbologyToolbox) > -1 Then
                    startingindex = 3
                    property2 = "outlinecolor"
                    SettoolboxHorizontalConnectorColor(startingindex, property2, BaselineConnectorLineColor(WhichSymbologyToolbox))
                End If
                ' Baseline summary start and finish shapes go to symbols 11 and 12; their outline
                ' follows below.
                startingindex = 11
                property2 = "type"
                Settoolboxsymbolproperty(startingindex, property2, BaselineSummaryStartShape(WhichSymbologyToolbox))
                startingindex = 12
                property2 = "type"
                Settoolboxsymbolproperty(startingindex, property2, Baselinesummaryfinishshape(WhichSymbologyToolbox))
                ' The line-colour array feeds the outline of symbols 11 and 12.
                If baselinesummarysymbollineColor(WhichSymbologyToolbox) > -1 Then
                    startingindex = 11
                    property2 = "outlinecolor"
                    Settoolboxsymbolcolor(startingindex, property2, baselinesummarysymbollineColor(WhichSymbologyToolbox))
                    startingindex = 12
                    property2 = "outlinecolor"
                    Settoolboxsymbolcolor(startingindex, property2, baselinesummarysymbollineColor(WhichSymbologyToolbox))
                End If

                ' Connector 6 gets the baseline summary pattern, colours and shape, each when its
                ' entry is greater than -1, so 0 values are sent too.
                If BaselinesummaryConnectorFillPattern(WhichSymbologyToolbox) > -1 Then
                    startingindex = 6
                    property2 = "FillPattern"
                    SettoolboxHorizontalConnectorProperty(startingindex, property2, BaselinesummaryConnectorFillPattern(WhichSymbologyToolbox))
                End If

                If baselinesummaryconnectorlineColor(WhichSymbologyToolbox) > -1 Then
                    startingindex = 6
                    property2 = "OutlineColor"
                    SettoolboxHorizontalConnectorColor(startingindex, property2, baselinesummaryconnectorlineColor(WhichSymbologyToolbox))
                End If

                If baselinesummaryconnectorfillColor(WhichSymbologyToolbox) > -1 Then
                    startingindex = 6
                    property2 = "fillcolor"
                    SettoolboxHorizontalConnectorColor(startingindex, property2, baselinesummaryconnectorfillColor(WhichSymbologyToolbox))
                End If

                If BaselinesummaryConnectorLinePattern(WhichSymbologyToolbox) > -1 Then
                    startingindex = 6
                    property2 = "linePattern"
                    SettoolboxHorizontalConnectorProperty(startingindex, property2, BaselinesummaryConnectorLinePattern(WhichSymbologyToolbox))
                End If

                If BaselinesummaryConnectorShape(WhichSymbologyToolbox) > -1 Then
                    startingindex = 6
                    property2 = "type"
                    SettoolboxHorizontalConnectorProperty(startingindex, property2, BaselinesummaryConnectorShape(WhichSymbologyToolbox))
                End If
                showmessage("Setuptoolbox 6")
                ' Milestone shapes: normal on symbol 7, baseline on symbol 8.
                startingindex = 7
                property2 = "type"
                Settoolboxsymbolproperty(startingindex, property2, NormalmilestoneShape(WhichSymbologyToolbox))

                startingindex = 8
                property2 = "type"
                Settoolboxsymbolproperty(startingindex, property2, BaselinemilestoneShape(WhichSymbologyToolbox))


                ' setup normal milestone shapes
                startingindex = 13
                property2 = "type"
                Settoolboxsymbolproperty(startingindex, property2, NormalStartShape(WhichSymbologyToolbox))
                startingindex = 14
                property2 = "type"
                Settoolboxsymbolproperty(startingindex, property2, NormalFinishShape(WhichSymbologyToolbox))
                startingindex = 13
                property2 = "verticallevel"
                Settoolboxsymbolproperty(startingindex, property2, NormalLevel(WhichSymbologyToolbox))

                startingindex = 14
                property2 = "verticallevel"
                Settoolboxsymbolproperty(startingindex, property2, NormalLevel(WhichSymbologyToolbox))

                ' Connector 7 uses the normal connector shape only; its colours and patterns are
                ' not set here.
                startingindex = 7
                property2 = "type"
                SettoolboxHorizontalConnectorProperty(startingindex, property2, NormalConnectorShape(WhichSymbologyToolbox))

                ' For the listed choices the baseline symbols 5 and 6 are redrawn white with a
                ' black outline, replacing the baseline colours set above.
                If WhichSymbologyToolbox = 3 Then
                    startingindex = 5
                    property2 = "fillcolor"
                    propertychoice = RGB(255, 255, 255)
                    Settoolboxsymbolcolor(startingindex, property2, propertychoice)
                    propertychoice = 6
                    property2 = "fillcolor"
                    startingindex = RGB(255, 255, 255)
                    Settoolboxsymbolcolor(propertychoice, property2, startingindex)

                    startingindex = 5
                    property2 = "outlinecolor"
                    propertychoice = RGB(0, 0, 0)
                    Settoolboxsymbolcolor(startingindex, property2, propertychoice)
                    propertychoice = 6
                    property2 = "outlinecolor"
                    startingindex = RGB(0, 0, 0)
                    Settoolboxsymbolcolor(propertychoice, property2, startingindex)
                End If
                If WhichSymbologyToolbox = 15 Then
                    startingindex = 5
                    property2 = "fillcolor"
                    propertychoice = RGB(255, 255, 255)
                    Settoolboxsymbolcolor(startingindex, property2, propertychoice)
                    propertychoice = 6
                    property2 = "fillcolor"
                    startingindex = RGB(255, 255, 255)
                    Settoolboxsymbolcolor(propertychoice, property2, startingindex)
                    startingindex = 5
                    property2 = "outlinecolor"
                    propertychoice = RGB(0, 0, 0)
                    Settoolboxsymbolcolor(startingindex, property2, propertychoice)
                    propertychoice = 6
                    property2 = "outlinecolor"
                    startingindex = RGB(0, 0, 0)
                    Settoolboxsymbolcolor(propertychoice, property2, startingindex)

                End If
                If WhichSymbologyToolbox = 27 Then
                    startingindex = 5
                    property2 = "fillcolor"
                    propertychoice = RGB(255, 255, 255)
                    Settoolboxsymbolcolor(startingindex, property2, propertychoice)
                    propertychoice = 6
                    property2 = "fillcolor"
                    startingindex = RGB(255, 255, 255)
                    Settoolboxsymbolcolor(propertychoice, property2, startingindex)
                    startingindex = 5
                    property2 = "outlinecolor"
                    propertychoice = RGB(0, 0, 0)
                    Settoolboxsymbolcolor(startingindex, property2, propertychoice)
                    propertychoice = 6
                    property2 = "outlinecolor"
                    startingindex = RGB(0, 0, 0)
                    Settoolboxsymbolcolor(propertychoice, property2, startingindex)
                End If
                If WhichSymbologyToolbox = 39 Then
                    startingindex = 5
                    property2 = "fillcolor"
                    propertychoice = RGB(255, 255, 255)
                    Settoolboxsymbolcolor(startingindex, property2, propertychoice)
                    propertychoice = 6
                    property2 = "fillcolor"
                    startingindex = RGB(255, 255, 255)
                    Settoolboxsymbolcolor(propertychoice, property2, startingindex)
                    startingindex = 5
                    property2 = "outlinecolor"
                    propertychoice = RGB(0, 0, 0)
                    Settoolboxsymbolcolor(startingindex, property2, propertychoice)
                    propertychoice = 6
                    property2 = "outlinecolor"
                    startingindex = RGB(0, 0, 0)
                    Settoolboxsymbolcolor(propertychoice, property2, startingindex)
                End If
                If WhichSymbologyToolbox = 51 Then
                    startingindex = 5
                    property2 = "fillcolor"
                    propertychoice = RGB(255, 255, 255)
                    Settoolboxsymbolcolor(startingindex, property2, propertychoice)
                    propertychoice = 6
                    property2 = "fillcolor"
                    startingindex = RGB(255, 255, 255)
                    Settoolboxsymbolcolor(propertychoice, property2, startingindex)
                    startingindex = 5
                    property2 = "outlinecolor"
                    propertychoice = RGB(0, 0, 0)
                    Settoolboxsymbolcolor(startingindex, property2, propertychoice)
                    propertychoice = 6
                    property2 = "outlinecolor"
                    startingindex = RGB(0, 0, 0)
                    Settoolboxsymbolcolor(propertychoice, property2, startingindex)
                End If
                showmessage("Setuptoolbox 7")
            End With
        Catch ex As Exception
            showmessage("Setuptoolbox E2")
            Logerrormessage("E1", "setuptoolbox")
        End Try
    End Sub

    ''' <summary>
    ''' Works out which wizard controls suit WizardSymbologyType. Every bShow flag starts at its
    ''' default (mostly True), the symbology's case turns some off and sets the column pickers, and
    ''' the flags are then copied to the checkboxes and text pickers if the symbology options form
    ''' is initialized.
    ''' </summary>
    Public Sub SetControlsForWizard()
        bShowPercentControls = True
        bShowFinishTextControl1 = True
        bShowStartTextControl1 = True
        bShowFinishTextControl2 = True
        bShowStartTextControl2 = True
        bShowFinishTextControl3 = True
        bShowStartTextControl3 = True
        bShowFinalOptionsOptionalControls = False
        bformatshowlegend = True
        bShowStartNoteControl = True
        bShowFinishNoteControl = True
        bShowColorCriticalRedControl = True
        bShowDependenciesControl = True
        bShowShadeSymbolsAndBarsControl = True
        bShowDateLineControl = True
        bShowStatusLineControl = True
        bShowSummaryBarControls = True
        ' The type is matched lower-case with spaces removed, so "Milestones - Finish Dates"
        ' becomes "milestones-finishdates"; only the finish dates type also accepts its short
        ' name.
        Select Case LCase(Replace(WizardSymbologyType, " ", ""))
            Case "ganttbars-current"
                DisableOrEnableColumnFields(1)
            Case "ganttbars-currentandbaseline"
                DisableOrEnableColumnFields(1)
            Case "ganttbars-customsymbology"
                bShowColorCriticalRedControl = False
                DisableOrEnableColumnFields(1)
            Case "ganttbars-customsymbology2"
                bShowPercentControls = False
                bformatshowlegend = False
                DisableOrEnableColumnFields(1)
            Case "ganttbars-compactsequential"
                DisableOrEnableColumnFields(1)
            Case "ganttbars-spacesaver"
                ' Space saver clears and locks the column pickers when that form exists and hides
                ' the symbology options dialog plus most text, note, legend and status options.
                If bChooseColumnsInitialized = True Then
                    FormWizardChooseColumnsx.CBcolumnleft1.Text = "Name"
                    DisableOrEnableColumnFields(0)

                End If
                bShowSymbologyOptionsDialog = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowFinishTextControl1 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                bShowFinishNoteControl = False
                bformatshowlegend = False
                bShowPercentControls = False
                bShowColorCriticalRedControl = False
                bShowStatusLineControl = False
                bShowDateLineControl = False
                bShowDependenciesControl = False
                bShowSummaryBarControls = False
            Case "milestones-condensedfinishdates"
                bShowStartNoteControl = False
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowFinishTextControl2 = False
                bShowFinishTextControl3 = False
                bShowFinalOptionsOptionalControls = True
                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False
                bShowDependenciesControl = False
                DisableOrEnableColumnFields(1)
            Case "milestones-finishdates", "finishdates"
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowStartNoteControl = False
                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False
                bShowDependenciesControl = False
                DisableOrEnableColumnFields(1)
            Case "milestones-finishandbaseline"
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowStartNoteControl = False
                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False
                bShowDependenciesControl = False
                DisableOrEnableColumnFields(1)
            Case "milestones-finishdatesrolleduptosummarylevel"
                bShowStartTextControl1 = False
                bShowStartTextControl2 = False
                bShowStartTextControl3 = False
                bShowStartNoteControl = False
                bShowSummaryBarControls = False
                bShowColorCriticalRedControl = False
                bShowDependenciesControl = False
                DisableOrEnableColumnFields(1)
        End Select
        ' Flags are pushed onto controls only when the symbology options form has been built;
        ' otherwise they stay in the globals.
        If bSymbologyOptionsInitialized = True Then
            FormWizardSymbologyOptionsx.CHKcriticaltasksRed.Enabled = bShowColorCriticalRedControl
            FormWizardSymbologyOptionsx.CHKganttshowdependencies.Enabled = bShowDependenciesControl
            FormWizardAddTextx.CBFinishSymbolTextLine1.Enabled = bShowFinishTextControl1
            FormWizardAddTextx.CBStartSymbolTextLine1.Enabled = bShowStartTextControl1
            FormWizardSymbologyOptionsx.CHKsetpercentcompleteforindividualbars.Enabled = bShowPercentControls
            FormWizardSymbologyOptionsx.CHKShadeSymbolsAndBars.Enabled = bShowPercentControls
            FormWizardAddTextx.CBStartSymbolNote.Enabled = bShowStartNoteControl
            FormWizardAddTextx.CBSymbolNoteFinish.Enabled = bShowFinishNoteControl
            ' This second assignment to the shade checkbox replaces the one two lines up, so its
            ' Enabled state follows bShowShadeSymbolsAndBarsControl, not bShowPercentControls.
            FormWizardSymbologyOptionsx.CHKShadeSymbolsAndBars.Enabled = bShowShadeSymbolsAndBarsControl
            FormWizardSymbologyOptionsx.RBMilestonesSummaryDates.Enabled = bShowSummaryBarControls
            FormWizardSymbologyOptionsx.RBProjectSummaryDates.Enabled = bShowSummaryBarControls
        End If
    End Sub
    ''' <summary>
    ''' switch 1 unlocks the five left and five right column pickers; any other value resets them,
    ''' clears slots 1 to 5 of both column lists and locks the pickers.
    ''' </summary>
    Public Sub DisableOrEnableColumnFields(ByVal switch As Integer)
        Dim colindx As Integer

        If switch = 1 Then
            FormWizardChooseColumnsx.CBcolumnleft1.Enabled = True
            FormWizardChooseColumnsx.CBcolumnleft2.Enabled = True
            FormWizardChooseColumnsx.CBcolumnleft3.Enabled = True
            FormWizardChooseColumnsx.CBcolumnleft4.Enabled = True
            FormWizardChooseColumnsx.CBcolumnleft5.Enabled = True

            FormWizardChooseColumnsx.CBcolumnright1.Enabled = True
            FormWizardChooseColumnsx.CBcolumnright2.Enabled = True
            FormWizardChooseColumnsx.CBcolumnright3.Enabled = True
            FormWizardChooseColumnsx.CBcolumnright4.Enabled = True
            FormWizardChooseColumnsx.CBcolumnright5.Enabled = True
        Else
            ' The first left picker shows "Name", but the loop below still sets columnleft(1) to
            ' "none".
            FormWizardChooseColumnsx.CBcolumnleft1.Text = "Name"
            FormWizardChooseColumnsx.CBcolumnleft2.Text = "none"
            FormWizardChooseColumnsx.CBcolumnleft3.Text = "none"
            FormWizardChooseColumnsx.CBcolumnleft4.Text = "none"
            FormWizardChooseColumnsx.CBcolumnleft5.Text = "none"

            FormWizardChooseColumnsx.CBcolumnright1.Text = "none"
            FormWizardChooseColumnsx.CBcolumnright2.Text = "none"
            FormWizardChooseColumnsx.CBcolumnright3.Text = "none"
            FormWizardChooseColumnsx.CBcolumnright4.Text = "none"
            FormWizardChooseColumnsx.CBcolumnright5.Text = "none"
            For colindx = 1 To 5
                columnleft(colindx) = "none"
                columnright(colindx) = "none"
            Next colindx
            FormWizardChooseColumnsx.CBcolumnleft1.Enabled = False
            FormWizardChooseColumnsx.CBcolumnleft2.Enabled = False
            FormWizardChooseColumnsx.CBcolumnleft3.Enabled = False
            FormWizardChooseColumnsx.CBcolumnleft4.Enabled = False
            FormWizardChooseColumnsx.CBcolumnleft5.Enabled = False

            FormWizardChooseColumnsx.CBcolumnright1.Enabled = False
            FormWizardChooseColumnsx.CBcolumnright2.Enabled = False
            FormWizardChooseColumnsx.CBcolumnright3.Enabled = False
            FormWizardChooseColumnsx.CBcolumnright4.Enabled = False
            FormWizardChooseColumnsx.CBcolumnright5.Enabled = False


        End If
    End Sub
    ''' <summary>
    ''' Sums the widths of left columns 1 to 5 and right columns 11 to 15 as read from the chart
    ''' object and widens the page when the total exceeds 9. nextrightcolumn ends one past the last
    ''' right column with a positive width.
    ''' </summary>
    Public Sub Setminpagewidth()
        fnname = "setminpagewidth"

        Logthis("1", "setminpagewidth")

        Try

            Dim columnwidth As Double
            Dim newx As Double
            Dim nxcolumn As Integer
            newx = 0
            nxcolumn = 1
            'leftcolumns
            For nxcolumn = 1 To 5
                columnwidth = Smartstringtodouble(CStr(OBJMilestonesTemp.getcolumnproperty(nxcolumn, "width")))
                newx = newx + columnwidth
            Next
            ' With widths 3 and 1 in columns 11 and 12 and 0 in 13 to 15, nextrightcolumn becomes
            ' 13.
            For nxcolumn = 11 To 15
                columnwidth = Smartstringtodouble(CStr(OBJMilestonesTemp.getcolumnproperty(nxcolumn, "width")))
                newx = newx + columnwidth
                If columnwidth > 0 Then
                    nextrightcolumn = nxcolumn + 1
                End If
            Next
            ' Example: left widths 2, 2 and 1.5 plus right widths 3 and 1 total 9.5, so the page
            ' becomes 14.5 by 8.5 and 14.5 is saved as pagesizex; a total of 9 or less changes
            ' nothing.
            If newx > 9 Then
                Dim newpagesize As Double
                newpagesize = newx + 5
                OBJMilestonesTemp.setpagesize(newpagesize, 8.5)
                pagesizex = newpagesize
                Saveregistrysetting("pagesizex", pagesizex)
            End If
        Catch ex As Exception
            Logerrormessage("E1", "setminpagewidth")
        End Try

    End Sub


    ''' <summary>
    ''' Tests whether a string is a date with a year from 1800 to 3333. Strings IsDate accepts are
    ''' judged on the year alone; other strings fail on "na", a length under 7 or the literal
    ''' "12/31/0000", and otherwise on DatePart, whose exception is caught and gives False.
    ''' </summary>
    Public Function SmarterIsDate(ByVal indate As String) As Boolean
        Logthis("1", "SmarterIsDate")

        Dim validdate As Boolean
        validdate = True
        ' "1/5/1750" parses but fails the year check, while "1/5/2024" passes.
        If IsDate(indate) Then
            validdate = Not (DatePart("yyyy", indate) < 1800 Or DatePart("yyyy", indate) > 3333)
        Else
            Try
                If indate = "na" Or indate = "NA" Or indate = "" Or Len(indate) < 7 Then
                    validdate = False
                    ' Exit Function returns the function's own value, which was never assigned, so
                    ' the result is False, the same as validdate.
                    Exit Function
                End If
                If indate = "12/31/0000" Then
                    validdate = False
                    Exit Function
                End If
            Catch ex As Exception
                validdate = False
                Logerrormessage("E1", "SmarterIsDate: " & indate)
                Exit Function
            End Try
            ' A non-date string that reaches this point normally makes DatePart throw, which the
            ' Catch turns into False with a log entry.
            Try
                Dim myyear As Integer
                myyear = DatePart("yyyy", indate)
                If DatePart("yyyy", indate) < 1800 Or DatePart("yyyy", indate) > 3333 Then validdate = False
            Catch ex As Exception
                validdate = False
                Logerrormessage("E1", "SmarterIsDate: " & indate)
            End Try
        End If
        Return validdate

    End Function
    ''' <summary>
    ''' Sets the chart's current date only for text IsDate accepts; any other text, or an exception
    ''' from setCurrentDate, leaves the chart as it was with nothing logged.
    ''' </summary>
    Public Sub SetTheCurrentDate(ByVal currentdatein As String, ByVal Objmilestones As Object)
        ' if the Current Date is a real date then really set the Current date option in MPC else leave the X/X/XX date in the view
        'check if the current date is a real date
        If IsDate(currentdatein) Then
            Try
                'set the current date option to the actual current date if we are using a real current date option
                With Objmilestones
                    .setCurrentDate(currentdatein)
                End With
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Tidies the column lists: "special" in slots 1 to 5 (any letter case) becomes "none", then
    ''' names are pulled left into "none" gaps.
    ''' </summary>
    Sub Checkfororspecialblankcolumns()
        Dim icolnum As Integer
        For icolnum = 1 To 5
            If LCase(columnleft(icolnum)) = "special" Then columnleft(icolnum) = "none"
            If LCase(columnright(icolnum)) = "special" Then columnright(icolnum) = "none"
        Next
        ' Walking from slot 4 down to 1 lets a name move several places in one pass:
        ' "name","none","none","cost" becomes "name","cost","none","none". Names of two characters
        ' or fewer are never moved.
        For icolnum = 4 To 1 Step -1
            If columnleft(icolnum) = "none" And columnleft(icolnum + 1) <> "none" And Len(columnleft(icolnum + 1)) > 2 Then
                columnleft(icolnum) = columnleft(icolnum + 1)
                columnleft(icolnum + 1) = "none"
            End If
            If columnright(icolnum) = "none" And columnright(icolnum + 1) <> "none" And Len(columnright(icolnum + 1)) > 2 Then
                columnright(icolnum) = columnright(icolnum + 1)
                columnright(icolnum + 1) = "none"
            End If

        Next

    End Sub

    ''' <summary>
    ''' Turns a symbology index into its display label; the indexes 1 to 11 match those
    ''' Symbologyindex returns.
    ''' </summary>
    Public Function Symbologystring(ByVal symbologyindex As Integer) As String

        Dim resultstring As String
        Dim allsymbologies(15) As String

        fnname = "symbologystring"

        allsymbologies(1) = "Milestone: Finish"
        allsymbologies(2) = "Milestone: Start"
        allsymbologies(3) = "Milestone: Start and Finish"
        allsymbologies(4) = "Milestones: S+F and BS+BF"
        allsymbologies(5) = "Bar: S+F"
        allsymbologies(6) = "Bar: BS+BF"
        allsymbologies(7) = "Bar: F with Slip"
        allsymbologies(8) = "Bars: S+F and BS+BF"
        allsymbologies(9) = "Bar: S+F with Status"
        allsymbologies(10) = "Bar: S+F with Slips"
        allsymbologies(11) = "Bar: BS+BF with Slips"

        ' Any index outside 1 to 11 gives "Milestone: Finish", which Symbologyindex maps back to
        ' 1.
        If symbologyindex > 0 And symbologyindex < 12 Then
            resultstring = allsymbologies(symbologyindex)
        Else
            resultstring = "Milestone: Finish"
        End If

        Return resultstring
    End Function

    ''' <summary>
    ''' Turns a symbology label into its index, ignoring case and blanks; an unknown label gives 1.
    ''' </summary>
    Public Function Symbologyindex(ByVal symbologystring As String) As Integer

        ' Example: "Bar: S+F with Status" becomes "bar:s+fwithstatus", which returns 9.
        symbologystring = LCase(Replace(symbologystring, " ", ""))
        Dim resultindex As Integer
        resultindex = 1

        fnname = "symbologyindex"

        Select Case symbologystring
            Case "milestone:finish"
                resultindex = 1
            Case "milestone:start"
                resultindex = 2
            Case "milestone:startandfinish"
                resultindex = 3
            Case "milestones:s+fandbs+bf"
                resultindex = 4
            Case "bar:s+f"
                resultindex = 5
            Case "bar:bs+bf"
                resultindex = 6
            Case "bar:fwithslip"
                resultindex = 7
            Case "bars:s+fandbs+bf"
                resultindex = 8
            Case "bar:s+fwithstatus"
                resultindex = 9
            Case "bar:s+fwithslips"
                resultindex = 10
            Case "bar:bs+bfwithslips"
                resultindex = 11
        End Select

        Return resultindex
    End Function

    Public Function ComputeDays3(ByRef valuein As Double, ByRef whichtype As Integer, ByRef returntype As Integer) As String
        ' returntype 1 computes the decimal days for charts
        ' returntype 0 leaves the d at the end
        ' returntype 2 deletes the d and all blanks
        Dim calendardays As String
        Dim valueused As Double
        Dim counter As Integer
        Dim testvalue As Double
        Dim workvalue As Double
        Dim ntestext As Integer
        Dim textarray() As String
        Dim densedecimal As String
        Dim isnegative As String
        fnname = "ComputeDays3"
        ComputeDays3 = CStr(valuein)
        Try
            fnname = "ComputeDays3"
            ComputeDays3 = CStr(valuein)
            calendardays = " "
            valueused = Math.Abs(valuein)
            If whichtype = 1 Then
                'days is a real number and does not need to be computed
            Else

            End If
            workvalue = valueused
            workvalue = Math.Round(workvalue, 0)

            If counter > 0 Then
            End If
            If valuein < 0 Then
                ComputeDays3 = "-" & calendardays
            Else
                ComputeDays3 = calendardays
            End If
            If returntype = 1 Then
                'just return the computed days
                GoTo finishup
            End If
            ' Cuts the text at the first " d" or blank, or at "d" when there is no blank, and
            ' keeps the first part: "5 d" and "5d" both give "5".
            ntestext = InStr(ComputeDays3, " d")
            If ntestext > 0 Then
                textarray = Split(ComputeDays3, " ")
            Else
                ntestext = InStr(ComputeDays3, " ")
                If ntestext > 0 Then
                    textarray = Split(ComputeDays3, " ")
                Else
                    textarray = Split(ComputeDays3, "d")
                End If
            End If

            ComputeDays3 = textarray(0)

        Catch ex As Exception
            Logerrormessage("1", "ComputeDays3")
        End Try
finishup:
        fnname = "computedays3"
    End Function

    ''' <summary>
    ''' Builds the tag text "uniqueid,datetype", adding ",field" when a symbol text field is chosen,
    ''' and runs it through FixedUpText. Example: "17", "finish", "cost" gives
    ''' FixedUpText("17,finish,cost"); with "none" it gives FixedUpText("17,finish").
    ''' </summary>
    Public Function Getoptionalsymboltagstring(ByVal uniqueidstring As String, ByVal datetype As String, ByVal SymbolTextfield As String) As String
        Getoptionalsymboltagstring = ""
        Try
            If SymbolTextfield = "none" Then
                Getoptionalsymboltagstring = FixedUpText(Trim(uniqueidstring & "," & datetype))
            Else

                Getoptionalsymboltagstring = FixedUpText(Trim(uniqueidstring & "," & datetype & ",") & Gettagvalue(SymbolTextfield))
            End If
        Catch ex As Exception
            Logerrormessage("E1", "getoptionalsymboltagstring")
        End Try
    End Function

    ''' <summary>
    ''' Formats symbol text by the kind of field it came from: "none" gives empty text, percent
    ''' fields get one "%" sign, the cost and earned value fields listed go through
    ''' FormatCurrencyxx, and any other field returns the text unchanged.
    ''' </summary>
    Public Function FormatSymbolText(ByRef SymbolText As String, ByRef whichvalue As String) As String

        fnname = "FormatSymbolText"
        FormatSymbolText = SymbolText
        Try
            ' whichvalue is ByRef, so the caller's variable is replaced with the FixedUpText form
            ' used to pick the case.
            whichvalue = FixedUpText(whichvalue)
            Select Case whichvalue
                Case "none"
                    FormatSymbolText = ""
                ' Appending "%" and then collapsing "%%" means "45" and "45%" both end as "45%".
                Case "svpercent", "sv%", "%workcomplete", "%complete", "percentcomplete", "percentworkcomplete", "cv%", "cvpercent", "physical%complete", "physicalpercentcomplete"
                    FormatSymbolText = FormatSymbolText & "%"
                    FormatSymbolText = Replace(FormatSymbolText, "%%", "%")
                Case "baselinecost", "acwp", "actualovertimecost", "actualcost", "baseline1cost", "baseline2cost", "baseline3cost", "baseline4cost"
                    FormatSymbolText = FormatCurrencyxx(SymbolText)
                Case "baseline5cost", "baseline6cost", "baseline7cost", "baseline8cost", "baseline9cost", "baseline10cost", "eac"
                    FormatSymbolText = FormatCurrencyxx(SymbolText)
                Case "bcwp", "bcws", "cost", "cost2", "cost3", "cost4", "cost5", "cost6", "cost7", "cost8", "cost9", "cost10", "costvariance"
                    FormatSymbolText = FormatCurrencyxx(SymbolText)
                Case "fixedcost", "fixed cost", "overtimecost", "remainingcost", "remainingovertimecost"
                    FormatSymbolText = FormatCurrencyxx(SymbolText)
            End Select

        Catch ex As Exception
            Logerrormessage("E1", "FormatSymbolText")
        End Try
    End Function

    ''' <summary>
    ''' Returns the date in the system's short date format when its year is 1800 to 3333, otherwise
    ''' the default CStr text; for example Date.MinValue keeps its CStr form.
    ''' </summary>
    Public Function FormatTheDateString(ByVal datein As Date) As String
        FormatTheDateString = CStr(datein)
        Try
            If SmarterIsDate(FormatTheDateString) Then

                FormatTheDateString = Format(datein, "Short Date")
            End If
        Catch ex As Exception
            Logerrormessage("E1 - converting: " & CStr(datein) & "To date", "FormatTheDateString")
        End Try
    End Function
    ''' <summary>
    ''' Same year check as FormatTheDateString, but Format is applied to the text form of the date
    ''' rather than the Date value.
    ''' </summary>
    Public Function FormatTheDateString2(ByVal datein As Date) As String
        FormatTheDateString2 = CStr(datein)
        Try
            If SmarterIsDate(FormatTheDateString2) Then

                FormatTheDateString2 = Format(FormatTheDateString2, "Short Date")
            End If
        Catch ex As Exception
            Logerrormessage("E1 - converting: " & CStr(datein) & "To date", "FormatTheDateString2")
        End Try
    End Function
    Public Function FormatTheDateStringShort(ByVal datein As Date) As String
        FormatTheDateStringShort = CStr(datein)
        Try
            If SmarterIsDate(FormatTheDateStringShort) Then

                FormatTheDateStringShort = Format(FormatTheDateStringShort, "Short Date")
            End If
        Catch ex As Exception
            Logerrormessage("E1 - converting: " & CStr(datein) & "To date", "FormatTheDateStringShort")
        End Try
    End Function

    ''' <summary>
    ''' Sets bDebugging from the registry value "debugging", matched case-insensitively against
    ''' "true"; a missing value defaults to "false".
    ''' </summary>
    Public Sub Getdebuggingflag()
        bDebugging = False
        Dim result As String
        result = Getregistrysetting("debugging", "false")
        Dim resultl As String
        resultl = LCase(result)
        If resultl = "true" Then
            Logthis("debugging", "getdebuggingflag")
            bDebugging = True
        Else
            Logthis("not debugging", "getdebuggingflag")
        End If
    End Sub

    ''' <summary>
    ''' Formats text as currency with FormatCurrency; text that fails is logged and returned
    ''' unchanged.
    ''' </summary>
    Public Function FormatCurrencyxx(ByRef SymbolText As String) As String
        fnname = "FormatCurrencyxx"
        FormatCurrencyxx = SymbolText
        Try
            ' This is a string comparison, so text that sorts before "0", such as "-250", is
            ' returned as given; "1200" goes on to FormatCurrency.
            If SymbolText < "0" Then Exit Function
            FormatCurrencyxx = FormatCurrency(SymbolText)
        Catch ex As Exception
            Logerrormessage("E1", "FormatCurrencyxx")
        End Try
    End Function

    ''' <summary>
    ''' Returns "" for "none" or for text that sorts below a blank; any other text is returned
    ''' unchanged.
    ''' </summary>
    Public Function Gettagvalue(ByRef whichtype As String) As String
        fnname = "gettagvalue"
        If whichtype < " " Or whichtype = "none" Then
            Return ""
        Else
            Return whichtype
        End If
    End Function

    ''' <summary>
    ''' Names a standard paper size from width and height, or "Custom" when there is no match.
    ''' </summary>
    Public Function Getpagedimensionsfromsize(ByVal pagesizex As Double, ByVal pagesizey As Double) As String
        Getpagedimensionsfromsize = "Custom"
        fnname = "getpagedimensionsfromsize"
        ' Matching needs exact values in landscape order: 11.69 by 8.27 gives the A4 label, while
        ' 8.27 by 11.69 or 11 by 9 gives "Custom".
        Select Case pagesizex
            Case 11.0
                If pagesizey = 8.5 Then Getpagedimensionsfromsize = "Letter Size(11 by 8.5 in)"
            Case 14
                If pagesizey = 8.5 Then Getpagedimensionsfromsize = "Legal Size(14 by 8.5 in)"
            Case 17
                If pagesizey = 11.0 Then Getpagedimensionsfromsize = "Ansi B(17 by 11 in)"
            Case 22
                If pagesizey = 17.0 Then Getpagedimensionsfromsize = "Ansi C(22 by 17 in)"
            Case 34
                If pagesizey = 22.0 Then Getpagedimensionsfromsize = "Ansi D(34 by 22 in)"
            Case 44
                If pagesizey = 34.0 Then Getpagedimensionsfromsize = "Ansi E(44 by 34 in)"
            Case 11.69
                If pagesizey = 8.27 Then Getpagedimensionsfromsize = "A4(29.7 by 21 cm)"
            Case 16.53
                If pagesizey = 11.69 Then Getpagedimensionsfromsize = "A3(42 by 29.7 cm)"
            Case 23.38
                If pagesizey = 16.53 Then Getpagedimensionsfromsize = "A2(59.4 by 42 cm)"
            Case 33.11
                If pagesizey = 23.38 Then Getpagedimensionsfromsize = "A1(84.1 by 59.4 cm)"
            Case 46.46
                If pagesizey = 33.11 Then Getpagedimensionsfromsize = "A0(118 by 84.1 cm)"
            Case 10.75
                If pagesizey = 7.25 Then Getpagedimensionsfromsize = "Executive Size(10.75 by 7.25 in)"
        End Select
    End Function

    Public Sub Waitloop(ByVal howlong As Integer)
        ' pauses for the given number of fifths of a second

        If howlong < 0 Or howlong > 10 Then howlong = 5
        ' Values outside 0 to 10 become 5, then the count is turned into milliseconds: 3 sleeps
        ' 600 ms, 11 sleeps 1000 ms, and 0 skips the sleep.
        howlong = howlong * 200
        If howlong > 0 Then
            [Sleep](CUInt(howlong))
        End If


    End Sub

    ''' <summary>
    ''' Returns CInt of the value when IsNumeric accepts it and 0 otherwise, including when the
    ''' conversion throws.
    ''' </summary>
    Public Function SmarterC1INT(ByVal stringin As VariantType) As Integer
        SmarterC1INT = 0
        Try
            If IsNumeric(stringin) Then SmarterC1INT = CInt(stringin)

        Catch ex As Exception
            Exit Function
        End Try

    End Function
    ''' <summary>
    ''' Moves the chart object to the page holding the given task line, doing nothing when it is
    ''' already there.
    ''' </summary>
    Sub Setcorrectpagenumber(tasknumber As Integer, milestonesobject As Object)
        fnname = "setcorrectpagenumber"
        Dim ncurpage As Integer
        Dim nnewpage As String
        Dim ntaskpage As Integer
        Try
            ' ntaskpage holds the chart's current page and ncurpage the task's page, despite the
            ' names; a failure in either read ends the routine with nothing changed.
            ntaskpage = SmartStringToInt(CStr(milestonesobject.getcurrentpage), 1)
        Catch ex As Exception
            Logerrormessage("E1", "setcorrectpagenumber")
            Exit Sub
        End Try
        Try
            nnewpage = milestonesobject.getpageoftaskline(tasknumber)
            ncurpage = SmartStringToInt(nnewpage, 1)
        Catch ex As Exception
            Logerrormessage("E2", "setcorrectpagenumber")
            Exit Sub
        End Try
        Try
            If ntaskpage <> ncurpage Then
                milestonesobject.setcurrentpage(ncurpage)
            End If
        Catch ex As Exception
            Logerrormessage("E3", "setcorrectpagenumber, nnewcurpage:" & CStr(ncurpage))
        End Try
    End Sub


    ''' <summary>
    ''' Same as ShowTheHelpbyTopicName for the given form.
    ''' </summary>
    Public Sub Showthehelp(formname As System.Windows.Forms.Form)
        ShowTheHelpbyTopicName(formname)
    End Sub
    ''' <summary>
    ''' Opens the help page named by HelpTopicName from the help folder under sysfolder, first with
    ''' Help.ShowHelp and then, each time an exception is thrown, by starting a fallback executable
    ''' with the same path.
    ''' </summary>
    Public Sub ShowTheHelpbyTopicName(formname As System.Windows.Forms.Form)
        ' open the chm file with the topic name, if available or open the online help
        fnname = "ShowTheHelpbyTopicName"
        Dim pnt As Point
        pnt.X = 1
        pnt.Y = 1
        Dim sFilename As String
        Dim tempfile As String
        tempfile = "index.htm#t=" & HelpTopicName

        ' For coded charts the global HelpTopicName is overwritten, so the swimlane topic stays
        ' selected after this call.
        If WhichMain = "coded" Then
            HelpTopicName = "Microsoft_Project_Import_-_Make_a_swimlane_chart_with_codes.htm"
        End If

        sFilename = sysfolder & "help\milestoneshelp\" & HelpTopicName

        ' Each attempt that does not throw exits, so later fallbacks run only after the earlier
        ' ones have thrown.
        Try
            Help.ShowHelp(formname, sFilename, HelpNavigator.Topic)
            Exit Sub
        Catch ex As Exception
            Logerrormessage("E1", "ShowTheHelpbyTopicNumber")
        End Try

        Try
            Process.Start("edge.exe", sFilename)
            Exit Sub
        Catch ex As Exception
            Logerrormessage("E1", "ShowTheHelpbyTopicNumber-edge")
        End Try

        Try
            Process.Start("edge.exe", sFilename)
            Exit Sub
        Catch ex As Exception
            Logerrormessage("E1", "ShowTheHelpbyTopicNumber-ie")
        End Try


        Try
            Process.Start("firefox.exe", sFilename)
        Catch ex As Exception
            Logerrormessage("E1", "ShowTheHelpbyTopicNumber-firefox")
        End Try
    End Sub
    ''' <summary>
    ''' Empties the given chart object: pages are deleted when there are any, otherwise its task
    ''' lines are deleted.
    ''' </summary>
    Sub Clearoutschedule(ByRef scheduleobject As Object)

        fnname = "clearoutschedule"
        Logthis("1", "clearoutschedule")
        Try
            'need to delete any pages first
            Dim ipage As Integer
            Dim nnumberoflines As Integer
            Dim npages As Integer

            With scheduleobject
                npages = SmartStringToInt(CStr(.getnumberofpages), 1)
                If npages > 0 Then
                    ' Pages are removed from last to first, each made current before deletion, so
                    ' lower page numbers are still valid as the loop goes on.
                    For ipage = npages To 1 Step -1
                        .setcurrentpage(ipage)
                        .deletecurrentpage()
                    Next

                Else
                    ' When there are no pages, lines are deleted from the last back to 1, but only
                    ' when there is more than one line; an unreadable count gives 1, which deletes
                    ' nothing.
                    nnumberoflines = SmartStringToInt(CStr(.getnumberoflines), 1)
                    If nnumberoflines > 1 Then
                        For ipage = nnumberoflines To 1 Step -1
                            .deletetaskline(ipage)
                        Next
                    End If
                End If
            End With
        Catch ex As Exception
            Logerrormessage("E1", "clearoutschedule")
        End Try
    End Sub

    ''' <summary>
    ''' Clamps a connector setting by kind: type outside 1 to 64 becomes 1, FillPattern outside 1 to
    ''' 57 becomes 1, linePattern outside 1 to 26 becomes 26, and colours pass unchanged. The
    ''' arguments are ByRef, so the clamp also rewrites the table entry Setuptoolbox passed in.
    ''' </summary>
    Private Sub SettoolboxHorizontalConnectorProperty(ByRef whichconn As Integer, ByRef whichtype As String, ByRef whichchoice As Integer)
        fnname = "settoolboxHorizontalConnectorProperty"
        Logthis("1", "settoolboxHorizontalConnectorProperty")
        Try
            Select Case whichtype
                Case "type"
                    If whichchoice < 1 Or whichchoice > 64 Then whichchoice = 1
                Case "FillPattern"
                    If whichchoice < 1 Or whichchoice > 57 Then whichchoice = 1
                Case "outlinecolor"
                Case "linePattern"
                    If whichchoice < 1 Or whichchoice > 26 Then whichchoice = 26
                Case "fillcolor"
            End Select

        Catch ex As Exception
            Logerrormessage("E1", "settoolboxHorizontalConnectorProperty")
        End Try
    End Sub
    ''' <summary>
    ''' Passes a connector colour or other setting straight to the chart object's
    ''' settoolboxHorizontalConnectorProperty without range checks.
    ''' </summary>
    Private Sub SettoolboxHorizontalConnectorColor(ByRef whichconn As Integer, ByRef whichtype As String, ByRef whichchoice As Integer)
        fnname = "settoolboxHorizontalConnectorColor"
        Logthis("1", "settoolboxHorizontalConnectorColor")
        Try
            With OBJMilestonesTemp
                .settoolboxHorizontalConnectorProperty(whichconn, whichtype, whichchoice)
            End With
        Catch ex As Exception
            Logerrormessage("E1", "settoolboxHorizontalConnectorColor")
        End Try
    End Sub

    ''' <summary>
    ''' Clamps a symbol setting and sends it to the chart object: type outside 1 to 128 becomes 1
    ''' and verticallevel outside 0 to 2 becomes 0; other kinds pass unchanged. Being ByRef, the
    ''' clamp also rewrites the caller's table entry, so a stored shape of 200 becomes 1 in that
    ''' table.
    ''' </summary>
    Private Sub Settoolboxsymbolproperty(ByRef whichsymbol As Integer, ByRef whichtype As String, ByRef whichchoice As Integer)
        fnname = "settoolboxsymbolproperty"
        Logthis("1", "settoolboxsymbolproperty")

        Try
            Select Case whichtype
                Case "type"
                    If whichchoice < 1 Or whichchoice > 128 Then whichchoice = 1
                Case "verticallevel"
                    If whichchoice < 0 Or whichchoice > 2 Then whichchoice = 0
            End Select

            With OBJMilestonesTemp
                .settoolboxsymbolproperty(whichsymbol, whichtype, whichchoice)
            End With


        Catch ex As Exception
            Logerrormessage("E1", "settoolboxsymbolproperty")
        End Try
    End Sub


    ''' <summary>
    ''' Sends a symbol colour to the same chart object method as Settoolboxsymbolproperty, but
    ''' without range checks.
    ''' </summary>
    Private Sub Settoolboxsymbolcolor(ByRef whichsymbol As Integer, ByRef whichtype As String, ByRef whichchoice As Integer)
        fnname = "settoolboxsymbolcolor"
        Logthis("1", "settoolboxsymbolcolor")
        Try
            With OBJMilestonesTemp
                .settoolboxsymbolproperty(whichsymbol, whichtype, whichchoice)
            End With
        Catch ex As Exception
            Logerrormessage("E1", "settoolboxsymbolcolor")
        End Try
    End Sub

    ''' <summary>
    ''' True only for a DateTime value whose year is 1901 to 2899; any other type gives False, and
    ''' Nothing makes GetType throw, which is logged and gives False.
    ''' </summary>
    Public Function MDateChk(ByVal objectin As Object) As Boolean
        fnname = "MDateChk"
        Logthis("1", "MDateChk")
        MDateChk = False
        Dim mytype As String
        Dim myyear As Integer
        Dim mymonth As Integer
        Try
            mytype = LCase(objectin.GetType().Name)
            If LCase(objectin.GetType().Name) = "datetime" Then
                MDateChk = True
            Else
                MDateChk = False
                Exit Function
            End If

            myyear = CDate(objectin).Year
            mymonth = CDate(objectin).Month
            ' Both bounds are strict: a date in 1900 or 2900 fails, a date in 1901 passes.
            If myyear > 1900 And myyear < 2900 Then
                If mymonth > 0 And mymonth < 13 Then

                    MDateChk = True
                Else
                    MDateChk = False
                End If
            Else
                MDateChk = False
            End If
        Catch ex As Exception
            Logerrormessage("E1", "MDateChk")
            MDateChk = False
        End Try
    End Function
    ''' <summary>
    ''' Maps a palette index 0 to 18 to an RGB colour, where RGB puts red in the low byte.
    ''' </summary>
    Public Function Getrgbcolor(ByRef indexcolor As Integer) As Long
        fnname = "getrgbcolor"
        Logthis("1", "getrgbcolor")
        Getrgbcolor = RGB(0, 0, 0)

        Try
            ' indexcolor is ByRef, so clamping rewrites the caller's variable too: 25 becomes 18
            ' and gives black, while -3 becomes 0 and gives white.
            If indexcolor < 0 Then indexcolor = 0
            If indexcolor > 18 Then indexcolor = 18
            Select Case indexcolor
                Case 0 '  white
                    Getrgbcolor = RGB(255, 255, 255)
                Case 1 ' Cyan
                    Getrgbcolor = RGB(0, 255, 255)
                Case 2 'MAGENTA RGB(255, 0, 255)
                    Getrgbcolor = RGB(255, 0, 255)
                Case 3 ' BLUE
                    Getrgbcolor = RGB(0, 0, 255)
                Case 4 'YELLOW
                    Getrgbcolor = RGB(255, 255, 0)
                Case 5 'GREEN
                    Getrgbcolor = RGB(0, 255, 0)
                Case 6 'RED
                    Getrgbcolor = RGB(255, 0, 0)
                Case 7 'SILVER
                    Getrgbcolor = RGB(192, 192, 192)
                Case 8 ' GRAY
                    Getrgbcolor = RGB(128, 128, 128)
                Case 9 ' TEAL
                    Getrgbcolor = RGB(0, 128, 128)
                Case 10 ' PURPLE
                    Getrgbcolor = RGB(128, 0, 128)
                Case 11 ' NAVY
                    Getrgbcolor = RGB(0, 0, 128)
                Case 12 ' OLIVE
                    Getrgbcolor = RGB(128, 128, 0)
                Case 13 ' GREEN
                    Getrgbcolor = RGB(0, 128, 0)
                Case 14  'MAROON
                    Getrgbcolor = RGB(128, 0, 0)
                Case 15
                    Getrgbcolor = RGB(255, 255, 128)
                Case 16
                    Getrgbcolor = RGB(0, 255, 128)
                Case 17
                    Getrgbcolor = RGB(128, 255, 255)
                Case 18
                    Getrgbcolor = RGB(0, 0, 0)

            End Select
        Catch ex As Exception
            Logerrormessage("E1", "getrgbcolor")
        End Try

    End Function

End Module
