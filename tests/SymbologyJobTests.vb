' The symbology jobs of the build-your-own and swimlane branches, run through their pages' own
' handlers on the sample schedule (stubs/samples/Simple.xml: baselines on every task, a deadline on
' task 13, owners PM/FT/ML in Text1): optional symbology (FormOptionalSymbology), custom constructs
' (FormCustomConstructs and its symbol and bar choosers) and code definitions (FormCodeDefinitions3
' and its page for codes 16 to 30), checking what the chart received; then the rules of the named
' colour sets.
Imports ProjectAddIn1

Public Class SymbologyJobTests

    ''' <summary>The symbols of the chart's row for a task, keyed by their toolbox symbol.</summary>
    Private Shared Function SymbolsOfTask(ByVal chart As MilestonesChart, ByVal uid As String) As Dictionary(Of String, Dictionary(Of String, String))
        Dim line As MilestonesChart.ChartLine = chart.Lines(BrasaFenSettingsTests.RowIds(chart).IndexOf(uid))
        Return line.Symbols.ToDictionary(Function(s) s("symboltype"))
    End Function

    ''' <summary>The wizard's first page, one of its ways to make a chart clicked.</summary>
    Private Shared Sub ChooseOnTheMainWindow(ByVal way As Func(Of FormMainWindow, Button))
        CommonFunctions1.FormMainWindowx.Show()
        way(CommonFunctions1.FormMainWindowx).PerformClick()
    End Sub

    ''' <summary>The build-your-own page with a symbology chosen from its list, as a user picks it.</summary>
    Private Shared Function ChooseSymbology(ByVal symbology As String) As FormWizardChooseSymbology
        ChooseOnTheMainWindow(Function(f) f.BTNWizard)
        Dim page As FormWizardChooseSymbology = CommonFunctions1.FormWizardChooseSymbologyx
        page.CBsymbology.SelectedIndex = page.CBsymbology.Items.IndexOf(symbology)
        Return page
    End Function

    ''' <summary>
    ''' Optional symbols: with the second custom Gantt style, the fields chosen for optional symbols
    ''' 1 to 3 put toolbox symbols 19 to 21 on each task's row, bar 1 joining 19 to 20 and bar 2 left
    ''' off; the date field for status sets each row's percent complete and the legend names them.
    ''' </summary>
    <Fact>
    Public Sub OptionalSymbologyPutsTheChosenSymbolsBarsAndStatusOnTheChart()
        AddInFormsTests.KeepingTheSettings(
            Sub()
                AddInFormsTests.StartAddIn()
                ChooseSymbology("Gantt bars - custom symbology 2").BTNOptionalSymbols.PerformClick()
                Dim page As FormOptionalSymbology = CommonFunctions1.FormOptionalSymbologyx
                page.RBShowOptionAndNormal.Checked = True
                page.CBGanttOptionalSymbolsField1.Text = "Baseline Start"
                page.CBganttoptionalSymbolText1.Text = "Name"
                page.CBGanttOptionalSymbolsField2.Text = "Baseline Finish"
                page.CBGanttOptionalSymbolsField3.Text = "Deadline"
                page.CHKGanttShowOptionalBar2.Checked = False
                page.CHKDateFieldForStatus.Checked = True
                page.CBGanttDateStatusField.Text = "Baseline Finish"
                Dim chart As MilestonesChart = CType(CommonFunctions1.OBJMilestonesTemp, MilestonesChart)
                page.WIZFINISHBUTTON.PerformClick()

                ' Sign contract: 3/14 8:00 to 3/19 17:00, baseline finish 3/15 17:00.
                Dim sign = SymbolsOfTask(chart, "8")
                Assert.Equal({"10", "Sign contract", "03/15/2024"}, {sign("19")("horizontalconnectortype"), sign("19")("symboltext1"), sign("20")("date")})
                Assert.Equal({3, 4, 5, 6, 19, 20}, sign.Keys.Select(Function(k) CInt(k)).OrderBy(Function(k) k))
                Assert.Equal(100 * 33 / 129, CDbl(chart.getpercentcomplete(BrasaFenSettingsTests.RowIds(chart).IndexOf("8") + 1)), 3)
                Dim open = SymbolsOfTask(chart, "13")
                Assert.Equal({"0", "04/26/2024"}, {open("21")("horizontalconnectortype"), open("21")("date")})
                Assert.Equal("deadline", chart.Settings("legend.entry.3.text1"))
            End Sub)
    End Sub

    ''' <summary>
    ''' Custom constructs: symbol 5 set to shape 8 at the deadline with the task name, and bar 4
    ''' joining symbols 4 and 5, are saved and drawn by the custom symbology style on each row in
    ''' place of the standard Gantt symbols, with a legend entry per symbol.
    ''' </summary>
    <Fact>
    Public Sub CustomConstructsChosenPerDateFieldAreDrawnOnTheChart()
        AddInFormsTests.KeepingTheSettings(
            Sub()
                AddInFormsTests.StartAddIn()
                ' No refresh in this session: the constructs page returns to the wizard.
                MPCWizMain.ProjectInterfaceType = ""
                Dim choice As FormWizardChooseSymbology = ChooseSymbology("Gantt bars - custom symbology")
                choice.BTNOptionalSymbols.PerformClick()
                Dim constructs As FormCustomConstructs = CommonFunctions1.FormCustomConstructsx
                constructs.BTNSymbol5.PerformClick()
                Dim symbol As FormCustomConstructsChooseSymbol = CommonFunctions1.FormCustomConstructsChooseSymbolx
                symbol.CBDateField.Text = "Deadline"
                symbol.UpdownCustomSymbolShape.Value = 8
                symbol.CBcustomSymbolText1.Text = "Name"
                symbol.WIZFINISHBUTTON.PerformClick()
                constructs.BTNBar4.PerformClick()
                Dim bar As FormCustomConstructsChooseBar = CommonFunctions1.FormCustomConstructsChooseBarx
                bar.RBChooseConnector.Checked = True
                bar.UPDOWNToolbox1.Value = 4
                bar.WIZFINISHBUTTON.PerformClick()
                constructs.WIZOKBUTTON.PerformClick()
                Assert.Equal("start,finish,baselinestart,baselinefinish,Deadline,none,none", CommonFunctions1.Getregistrysetting("CCDateFieldString", ""))
                ' The chart is made as in a later session, from the saved settings alone.
                Array.Clear(MPCWizMain.CCDateField, 0, 11)
                Dim chart As MilestonesChart = CType(CommonFunctions1.OBJMilestonesTemp, MilestonesChart)
                choice.WIZFINISHBUTTON.PerformClick()

                Dim open = SymbolsOfTask(chart, "13")
                Assert.Equal({"04/26/2024", "Office open", "4"}, {open("8")("date"), open("8")("symboltext1"), open("6")("horizontalconnectortype")})
                Dim sign = SymbolsOfTask(chart, "8")
                Assert.Equal({3, 4, 5, 6}, sign.Keys.Select(Function(k) CInt(k)).OrderBy(Function(k) k))
                Assert.Equal("1", sign("3")("horizontalconnectortype"))
                Assert.Equal({"Deadline", "8,0,0"}, {chart.Settings("legend.entry.5.text1"), chart.Settings("legend.entry.5.symbology")})
            End Sub)
    End Sub

    ''' <summary>
    ''' Code definitions: the names and colours set for the owners' codes on the swimlane page's
    ''' "set colors" page title the coded Gantt bars chart's rows and colour their bars; a code set
    ''' on the page for codes 16 to 30 is kept with them.
    ''' </summary>
    <Fact>
    Public Sub CodeNamesAndColoursSetOnTheColorsPageAreUsedByTheCodedChart()
        AddInFormsTests.KeepingTheSettings(
            Sub()
                AddInFormsTests.StartAddIn()
                ' No codes saved yet.
                Array.Clear(MPCCodedFunctions.codedcode, 0, 31) : Array.Clear(MPCCodedFunctions.codedtitle, 0, 31)
                MPCCodedFunctions.CurrentCodesGetSet(2)
                ChooseOnTheMainWindow(Function(f) f.BTNCoded)
                Dim coded As FormWizardCodedMain = CommonFunctions1.FormWizardCodedMainx
                coded.CBcodedtype.Text = "Coded Gantt Bars"
                coded.BTNSetColors.PerformClick()
                Dim colors As FormCodeDefinitions3 = CommonFunctions1.FormCodeDefinitions3x
                colors.TBcodedcode1.Text = "PM" : colors.TBcodedtitle1.Text = "Project office" : colors.BTNColor1.BackColor = Color.Red
                colors.TBcodedcode2.Text = "FT" : colors.TBcodedtitle2.Text = "Facilities" : colors.BTNColor2.BackColor = Color.Blue
                colors.Addmorecodes.PerformClick()
                CommonFunctions1.FormCodeDefinitions3Morex.TBcodedcode16.Text = "ML"
                CommonFunctions1.FormCodeDefinitions3Morex.TBcodedtitle16.Text = "Movers"
                CommonFunctions1.FormCodeDefinitions3Morex.WIZBACKBUTTON.PerformClick()
                colors.WIZOKBUTTON.PerformClick()
                Dim chart As MilestonesChart = CType(CommonFunctions1.OBJMilestonesTemp, MilestonesChart)
                coded.WIZFINISHBUTTON.PerformClick()

                Dim titles = chart.Lines.Select(Function(l) If(l.Cells.ContainsKey(1), l.Cells(1), "")).ToList()
                Assert.Equal({"Facilities", "Movers", "Project office"}, titles.OrderBy(Function(t) t))
                Dim office = chart.Lines(titles.IndexOf("Project office")).Symbols
                Assert.Equal(CStr(RGB(255, 0, 0)), office(0)("symbolcolor"))
                Assert.Equal(CStr(RGB(0, 0, 255)), chart.Lines(titles.IndexOf("Facilities")).Symbols(0)("symbolcolor"))
                ' The add-in and the engine keep the codes they read; the other tests' charts are made without them.
                Array.Clear(BrasaFen.MPCCodedFunctions.codedcode, 0, 31) : Array.Clear(BrasaFen.MPCCodedFunctions.codedtitle, 0, 31)
                Array.Clear(MPCCodedFunctions.codedcode, 0, 31) : Array.Clear(MPCCodedFunctions.codedtitle, 0, 31)
            End Sub)
    End Sub

    ''' <summary>
    ''' Named colour sets: a set is saved under its name and added to the list, read back over
    ''' changed codes, and deleted from the list; sets 1 to 10 are the standard ones, and a set
    ''' saved 15 codes to a block is still read.
    ''' </summary>
    <Fact>
    Public Sub ColourSetsAreSavedRetrievedAndDeletedByName()
        AddInFormsTests.KeepingTheSettings(
            Sub()
                CommonFunctions1.Saveregistrysetting("codedsavedsets", "")
                MPCCodedFunctions.GetListOfCodedSavedSets()
                MPCCodedFunctions.codedcode(1) = "PM" : MPCCodedFunctions.codedtitle(1) = "Project office" : MPCCodedFunctions.codedcolor(1) = RGB(255, 0, 0)
                MPCCodedFunctions.codedcode(30) = "ML" : MPCCodedFunctions.codedtoolboxrow(30) = 4
                MPCCodedFunctions.FilterGetSetGet(2, "Owners")
                Assert.Equal("Set 1,Set 2,Set 3,Set 4,Set 5,Set 6,Set 7,Set 8,Set 9,Set 10,Owners", CommonFunctions1.Getregistrysetting("codedsavedsets", ""))

                MPCCodedFunctions.codedcode(1) = "" : MPCCodedFunctions.codedtitle(1) = "" : MPCCodedFunctions.codedcolor(1) = 0
                MPCCodedFunctions.codedcode(30) = "" : MPCCodedFunctions.codedtoolboxrow(30) = 1
                MPCCodedFunctions.FilterGetSetGet(1, "Owners")
                Assert.Equal({"PM", "Project office", CStr(RGB(255, 0, 0)), "ML", "4"}, {MPCCodedFunctions.codedcode(1), MPCCodedFunctions.codedtitle(1), CStr(MPCCodedFunctions.codedcolor(1)), MPCCodedFunctions.codedcode(30), CStr(MPCCodedFunctions.codedtoolboxrow(30))})

                ' An older set, 15 codes to a block: codes, titles, symbologies, colours, toolbox rows.
                CommonFunctions1.Saveregistrysetting("Old", "FT" & New String(","c, 15) & "Facilities" & New String(","c, 30) & "255" & New String(","c, 15) & "2" & New String(","c, 14))
                MPCCodedFunctions.FilterGetSetGet(1, "Old")
                Assert.Equal({"FT", "Facilities", "255", "2"}, {MPCCodedFunctions.codedcode(1), MPCCodedFunctions.codedtitle(1), CStr(MPCCodedFunctions.codedcolor(1)), CStr(MPCCodedFunctions.codedtoolboxrow(1))})

                Assert.True(MPCCodedFunctions.Isstandardset("Set 10"))
                Assert.False(MPCCodedFunctions.Isstandardset("Owners"))
                MPCCodedFunctions.Deletefilter("Owners")
                MPCCodedFunctions.GetListOfCodedSavedSets()
                Assert.Equal({"Set 9", "Set 10", "Old"}, {MPCWizFns.ListOfCodedSets(9), MPCWizFns.ListOfCodedSets(10), MPCWizFns.ListOfCodedSets(11)})
                Assert.Equal("", MPCWizFns.ListOfCodedSets(12))
            End Sub)
    End Sub

End Class
