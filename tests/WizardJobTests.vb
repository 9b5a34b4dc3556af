' The wizard job (J5, J6, J7, J14, J15): the ribbon's "Make Milestones chart", the wizard's first
' page (FormMainWindow), a branch's pages and Finish, each button clicked as a user clicks it, on
' the sample schedule (stubs/samples/Simple.xml: an office move, phases 1, 5, 6 and 10 over the
' working tasks 2, 3, 4, 7, 8, 9, 11, 12 and 13, owners PM/FT/ML in Text1). The chart the chart
' stand-in received is checked; an exception or an error the code logs to the chart fails a test.
Imports ProjectAddIn1
Imports Microsoft.Office.Interop

Public Class WizardJobTests
    Implements IDisposable

    Private Shared ReadOnly WorkingTasks As String() = {"2", "3", "4", "7", "8", "9", "11", "12", "13"}

    Private ReadOnly Failures As New List(Of String)
    Private Ribbon As Ribbon1
    ''' <summary>The settings store as the test found it; the pages' choices are not left to other tests.</summary>
    Private ReadOnly SavedSettings As String(,) = GetAllSettings("milestones", "milespc")

    Public Sub Dispose() Implements IDisposable.Dispose
        DeleteSetting("milestones", "milespc")
        For i = 0 To If(SavedSettings Is Nothing, -1, SavedSettings.GetUpperBound(0))
            SaveSetting("milestones", "milespc", SavedSettings(i, 0), SavedSettings(i, 1))
        Next
    End Sub

    ''' <summary>
    ''' Project opened on the sample with the add-in (what an earlier test left open closed first),
    ''' "Make Milestones chart" clicked, all tasks chosen and the branch's button clicked on the
    ''' first page; returns the chart the pages work on.
    ''' </summary>
    Private Function StartWizard(ByVal branch As Func(Of FormMainWindow, Button)) As MilestonesChart
        AddInSession.Clean()
        ' Settings other tests store directly are put back to a Gantt chart of all tasks.
        BrasaFenSettingsTests.SaveGanttChoice("all tasks", 20)
        Ribbon = ProjectHost.StartAddIn(BrasaFenSettingsTests.SamplePath("Simple.xml"))
        Ribbon.LastSettings.Checked = False
        Ribbon.CreateMilestones.PerformClick()
        CommonFunctions1.FormMainWindowx.CBFlagged.Text = "all tasks"
        Click(branch(CommonFunctions1.FormMainWindowx))
        Return CommonFunctions1.OBJMilestonesTemp
    End Function

    ''' <summary>Clicks a button of the page showing, as the user does.</summary>
    Private Sub Click(ByVal button As Button)
        Application.DoEvents()
        Dim page As Form = button.FindForm()
        Assert.True(page.Visible AndAlso button.Visible AndAlso button.Enabled, page.Name & "." & button.Name & " cannot be clicked")
        Dim chart As MilestonesChart = CommonFunctions1.OBJMilestonesTemp
        Dim logcount As Integer = If(chart Is Nothing, 0, chart.Log.Count)
        ' An exception in a handler goes to Application.ThreadException, as under Mono.
        Dim onthreadexception As Threading.ThreadExceptionEventHandler = Sub(s, e) Failures.Add(e.Exception.ToString())
        AddHandler Application.ThreadException, onthreadexception
        Try
            button.PerformClick()
            Application.DoEvents()
        Finally
            RemoveHandler Application.ThreadException, onthreadexception
        End Try
        ' The add-in logs "logging: E<n> <routine>", the engine " in function: <routine> E<n>";
        ' KillTempFiles logs each kind of temporary file it finds none of.
        For i = logcount To If(chart Is Nothing, 0, chart.Log.Count) - 1
            Dim entry As String = chart.Log(i)
            If (entry Like "*logging: E#*" OrElse entry Like "*in function: * E#*") AndAlso InStr(entry, "KillTempFiles") = 0 Then
                Failures.Add(page.Name & "." & button.Name & ": " & entry)
            End If
        Next
        Assert.True(Failures.Count = 0, String.Join(vbLf, Failures))
    End Sub

    ''' <summary>The page's preview: the chart's picture (updatepic, saveemf) in its picture box.</summary>
    Private Shared Sub AssertPreview(ByVal page As Form, ByVal picturename As String)
        Assert.True(page.Visible, page.Name & " is not showing")
        Assert.NotNull(CType(page.Controls.Find(picturename, True).Single(), PictureBox).Image)
    End Sub

    ''' <summary>The chart as written when it was kept open for the user.</summary>
    Private Shared Function SavedChart(ByVal chart As MilestonesChart) As String
        Dim written As String = chart.Log.Last(Function(l) l.StartsWith("written to "))
        Return IO.File.ReadAllText(written.Substring("written to ".Length))
    End Function

    ''' <summary>The tasks on the chart's rows; the tasks whose finish it shows, by kind of symbol.</summary>
    Private Shared Function RowIds(ByVal chart As MilestonesChart) As List(Of String)
        Return BrasaFenSettingsTests.RowIds(chart)
    End Function

    Private Shared Function Symbols(ByVal chart As MilestonesChart, ByVal kind As String) As String()
        Return chart.Lines.SelectMany(Function(l) l.Symbols).Select(Function(s) Split(s("symboltag"), ",")).
            Where(Function(t) t.Length > 1 AndAlso t(1) = kind).Select(Function(t) t(0)).Distinct().OrderBy(Function(t) CInt(t)).ToArray()
    End Function

    Private Shared Function Finish(ByVal uid As Integer) As Date
        Return CDate(BrasaFenSettingsTests.TaskByUid(CommonFunctions1.OBJProject, uid).Finish).Date
    End Function

    <Fact>
    Public Sub BuiltInTemplateMakesTheChartChosenOnThePage()
        Dim chart As MilestonesChart = StartWizard(Function(m) m.BTNBuiltIn)
        Dim page As FormWizardChartTypes = CommonFunctions1.FormWizardChartTypesx
        AssertPreview(page, "Picture1")
        page.CBMajorType.Text = "Milestone"
        page.CBMinorType.Text = "Finish Dates"
        Click(page.WIZFINISHBUTTON)

        Assert.False(page.Visible)
        Assert.Equal(Enumerable.Range(1, 13).Select(Function(i) CStr(i)), RowIds(chart))
        Assert.Empty(WorkingTasks.Except(Symbols(chart, "finish")))
        Dim pack As MilestonesChart.ChartLine = chart.Lines(RowIds(chart).IndexOf("9"))
        Assert.Equal(Finish(9), CDate(pack.Symbols.Single()("date")).Date)
        Assert.Equal("finishdates", Split(chart.getexpandedscheduletag(), ",")(4))
        Assert.Contains("line 9 ", SavedChart(chart))
        Ribbon.PerformClose()
    End Sub

    <Fact>
    Public Sub BuildYourOwnChartGoesThroughEveryPageBothWays()
        Dim chart As MilestonesChart = StartWizard(Function(m) m.BTNWizard)
        Dim symbology As FormWizardChooseSymbology = CommonFunctions1.FormWizardChooseSymbologyx
        Dim options As FormWizardSymbologyOptions = CommonFunctions1.FormWizardSymbologyOptionsx
        Dim columns As FormWizardChooseColumns = CommonFunctions1.FormWizardChooseColumnsx
        Dim graphs As FormWizardDatagraphs = CommonFunctions1.FormWizardDataGraphsx
        Dim graph2 As FormWizardDataGraph2 = CommonFunctions1.FormWizardDataGraph2x
        Dim stoplights As FormWizardStoplights = CommonFunctions1.FormWizardStoplightsx
        Dim title As FormWizardChartTitle = CommonFunctions1.FormWizardChartTitlex
        Dim text As FormWizardAddText = CommonFunctions1.FormWizardAddTextx
        Dim layout As FormWizardScheduleLayoutOptions = CommonFunctions1.FormWizardScheduleLayoutOptionsx
        Dim theme As FormWizardColorTheme = CommonFunctions1.FormWizardColorThemex

        symbology.CBsymbology.Text = "Gantt bars - current and baseline"
        AssertPreview(symbology, "Schedulepic")
        Click(symbology.WIZNEXTBUTTON)
        AssertPreview(options, "Schedulepic")
        options.CHKDateLine.Checked = False
        Click(options.WIZNEXTBUTTON)
        AssertPreview(columns, "Picture1")
        columns.CBcolumnleft2.Text = "Duration"
        columns.CBcolumnright1.Text = "% Complete"
        Click(columns.WIZNEXTBUTTON)
        AssertPreview(graphs, "Picture3")
        graphs.CHKShowGraph1.Checked = True
        graphs.CBcosttype1.Text = "Cost"
        graphs.CBcosttype3.Text = "BCWS"
        Click(graphs.WIZNEXTBUTTON)
        AssertPreview(graph2, "Picture3")
        Click(graph2.WIZNEXTBUTTON)
        AssertPreview(stoplights, "Picture6")
        stoplights.CHKAddStoplightColumn.Checked = True
        ' A number stoplight offers the number fields by their names in Project.
        stoplights.RBSingleNumber.Checked = True
        Assert.Contains("Baseline 1 Cost", stoplights.CBstoplightA.Items.Cast(Of String)())
        stoplights.RBBasedonstatus.Checked = True
        Click(stoplights.WIZNEXTBUTTON)
        AssertPreview(title, "Picture3")
        title.RBEntered.Checked = True
        title.TBtitle1override.Text = "Office move"
        Click(title.WIZNEXTBUTTON)
        AssertPreview(text, "PictureBox1")
        Click(text.NEXTBUTTON)
        AssertPreview(layout, "Picture2")
        Click(layout.WIZNEXTBUTTON)
        AssertPreview(theme, "picture2")

        ' Back to the first page, then forward again to Finish on the last.
        For Each back As Button In {theme.WIZBACKBUTTON, layout.WIZBACKBUTTON, text.BACKBUTTON, title.WIZBACKBUTTON, stoplights.WIZBACKBUTTON,
                                    graph2.WIZBACKBUTTON, graphs.WIZBACKBUTTON, columns.WIZBACKBUTTON, options.WIZBACKBUTTON}
            Click(back)
        Next
        For Each forward As Button In {symbology.WIZNEXTBUTTON, options.WIZNEXTBUTTON, columns.WIZNEXTBUTTON, graphs.WIZNEXTBUTTON, graph2.WIZNEXTBUTTON,
                                       stoplights.WIZNEXTBUTTON, title.WIZNEXTBUTTON, text.NEXTBUTTON, layout.WIZNEXTBUTTON, theme.WIZFINISHBUTTON}
            Click(forward)
        Next

        ' A row per task, with the columns, title, graph and stoplight chosen.
        Assert.Equal(13, RowIds(chart).Count)
        Dim pack As MilestonesChart.ChartLine = chart.Lines(RowIds(chart).IndexOf("9"))
        Assert.Equal({"baselinefinish", "baselinestart", "finish", "start"}, pack.Symbols.Select(Function(s) Split(s("symboltag"), ",")(1)).OrderBy(Function(k) k))
        Assert.Equal("Pack offices", pack.Cells(1))
        Assert.Equal("6 days", pack.Cells(2))
        Assert.Equal("50%", pack.Cells(11))
        Assert.Equal("Office move", chart.gettitle1())
        Assert.Equal("on", chart.getdatagraphproperty(1, "showgraph"))
        ' The second cost type is none, so the graph's sets are the first and the third.
        Assert.Equal("cost|bcws", chart.getdatagraphproperty(1, "valuesets"))
        Assert.Equal("status", chart.getcolumnproperty(13, "columntag"))
        Assert.Equal("On Schedule", pack.Cells(13))
        Assert.Equal("On Schedule", chart.Settings("legend.entry.1.text1"))
        Ribbon.PerformClose()

        ' Started again, the pages show the choices made.
        StartWizard(Function(m) m.BTNWizard)
        Click(CommonFunctions1.FormWizardChooseSymbologyx.WIZNEXTBUTTON)
        Assert.False(CommonFunctions1.FormWizardSymbologyOptionsx.CHKDateLine.Checked)
        Click(CommonFunctions1.FormWizardSymbologyOptionsx.WIZNEXTBUTTON)
        Click(CommonFunctions1.FormWizardChooseColumnsx.WIZNEXTBUTTON)
        Click(CommonFunctions1.FormWizardDataGraphsx.WIZNEXTBUTTON)
        Click(CommonFunctions1.FormWizardDataGraph2x.WIZNEXTBUTTON)
        Click(CommonFunctions1.FormWizardStoplightsx.WIZNEXTBUTTON)
        Assert.Equal("Office move", CommonFunctions1.FormWizardChartTitlex.TBtitle1override.Text)
        Ribbon.PerformClose()
    End Sub

    <Fact>
    Public Sub CustomTemplateMakesTheChartFromASavedChart()
        ' A finish dates chart made earlier and saved; the chart program lists it as a template.
        Dim chart As MilestonesChart = StartWizard(Function(m) m.BTNBuiltIn)
        CommonFunctions1.FormWizardChartTypesx.CBMajorType.Text = "Milestone"
        CommonFunctions1.FormWizardChartTypesx.CBMinorType.Text = "Finish Dates"
        Click(CommonFunctions1.FormWizardChartTypesx.WIZFINISHBUTTON)
        Dim template As String = IO.Path.Combine(IO.Path.GetTempPath(), "WizardJobTests.mlq")
        chart.settitle1("Template title")
        chart.DeleteAllTaskLines()
        chart.SaveFile(template)
        SaveSetting("milestones", "milespc", "customtemplates", template)

        chart = StartWizard(Function(m) m.BTNCustomTemplate)
        Dim titles As FormWizardCustomOptions = CommonFunctions1.FormWizardCustomOptionsx
        AssertPreview(titles, "Picture2")
        Click(titles.WIZBACKBUTTON)
        Dim page As FormWizardCustomTemplate = CommonFunctions1.FormWizardCustomTemplatex
        AssertPreview(page, "Picture3")
        ' The options follow the template's type: a finish dates chart has no start texts.
        Assert.False(page.CBStartSymbolTextLine1.Enabled)
        Assert.True(page.CBFinishSymbolTextLine1.Enabled)
        Click(page.WIZFINISHBUTTON)

        Assert.Equal("Template title", chart.gettitle1())
        Assert.Equal(Enumerable.Range(1, 13).Select(Function(i) CStr(i)), RowIds(chart))
        Assert.Empty(WorkingTasks.Except(Symbols(chart, "finish")))
        Assert.Contains("Main choice: customtemplate Import Choice: finishdates", String.Join(vbLf, chart.Log))
        IO.File.Delete(template)
        Ribbon.PerformClose()
    End Sub

    <Fact>
    Public Sub SwimlaneChartHasARowOfTasksPerCode()
        Dim chart As MilestonesChart = StartWizard(Function(m) m.BTNCoded)
        Dim page As FormWizardCodedMain = CommonFunctions1.FormWizardCodedMainx
        AssertPreview(page, "Picture1")
        page.CBcodedtype.Text = "Coded Finish Dates"
        page.CBCodeField.Text = "Text1"
        Click(page.WIZNEXTBUTTON)
        Click(CommonFunctions1.FormWizardAddTextx.NEXTBUTTON)
        Click(CommonFunctions1.FormWizardScheduleLayoutOptionsx.WIZBACKBUTTON)
        Click(CommonFunctions1.FormWizardAddTextx.BACKBUTTON)
        Click(page.WIZNEXTBUTTON)
        Click(CommonFunctions1.FormWizardAddTextx.NEXTBUTTON)
        Click(CommonFunctions1.FormWizardScheduleLayoutOptionsx.WIZFINISHBUTTON)

        Dim project As MSProject.Project = CommonFunctions1.OBJProject
        Assert.Equal({"pm", "ft", "ml"}, chart.Lines.Select(Function(l) l.Cells(1)))
        For Each row As MilestonesChart.ChartLine In chart.Lines
            Dim tasks As IEnumerable(Of String) = project.Tasks.Cast(Of MSProject.Task)().
                Where(Function(t) LCase(CStr(t.Text1)) = row.Cells(1)).Select(Function(t) CStr(t.UniqueID))
            Assert.Equal(tasks.OrderBy(Function(t) CInt(t)), row.Symbols.Select(Function(s) Split(s("symboltag"), ",")(0)).OrderBy(Function(t) CInt(t)))
        Next
        Ribbon.PerformClose()
    End Sub

    ''' <summary>
    ''' The category and template chosen on the built-in page decide the family of chart the engine
    ''' makes (MPCMain.MakeChart.vb's switch on ptemplatename).
    ''' </summary>
    <Fact>
    Public Sub BuiltInChoiceDecidesTheFamilyOfChart()
        Dim chart As MilestonesChart = MakeBuiltIn("Resource", "Overallocated")
        Dim movers As MSProject.Resource = CommonFunctions1.OBJProject.Resources.Cast(Of MSProject.Resource)().First(Function(r) CBool(r.Overallocated))
        Assert.Equal(movers.Name, chart.Lines(0).Cells(1))

        chart = MakeBuiltIn("Summary", "Space Saver")
        Assert.Single(chart.Lines)
        Assert.Equal(WorkingTasks, Symbols(chart, "start"))

        chart = MakeBuiltIn("Earned Value", "Performance Indicators (timephased)")
        Assert.Equal("PV|EV|AC", chart.getdatagraphproperty(1, "valuesets"))

        ' Multiple baselines, baseline 1 ticked on the options page.
        chart = StartWizard(Function(m) m.BTNBuiltIn)
        CommonFunctions1.FormWizardChartTypesx.CBMajorType.Text = "Gantt"
        CommonFunctions1.FormWizardChartTypesx.CBMinorType.Text = "Multiple Baselines"
        Click(CommonFunctions1.FormWizardChartTypesx.BTNOptions)
        CommonFunctions1.FormWizardChartTypesBaselineOptionsx.CHKBaseline1.Checked = True
        Click(CommonFunctions1.FormWizardChartTypesBaselineOptionsx.Button1)
        Click(CommonFunctions1.FormWizardChartTypesx.WIZFINISHBUTTON)
        Assert.Equal({"3", "4"}, Symbols(chart, "baseline1start").Intersect(WorkingTasks))
        Ribbon.PerformClose()

        chart = MakeBuiltIn("Summary", "Presentation Timeline")
        Assert.Equal(WorkingTasks, Symbols(chart, "finish"))
        Assert.InRange(chart.Lines.Count, 1, 2)

        ' Scatter Chart finished from its first page: each point carries its task's name.
        chart = MakeBuiltIn("Milestone", "Scatter Chart")
        Dim points As List(Of Dictionary(Of String, String)) = chart.Lines.SelectMany(Function(l) l.Symbols).ToList()
        Assert.Equal(WorkingTasks, Symbols(chart, "finish"))
        Assert.All(points, Sub(p) Assert.Equal(CStr(BrasaFenSettingsTests.TaskByUid(CommonFunctions1.OBJProject, CInt(Split(p("symboltag"), ",")(0))).Name), p("symboltext1")))
    End Sub

    Private Function MakeBuiltIn(ByVal category As String, ByVal template As String) As MilestonesChart
        Dim chart As MilestonesChart = StartWizard(Function(m) m.BTNBuiltIn)
        CommonFunctions1.FormWizardChartTypesx.CBMajorType.Text = category
        CommonFunctions1.FormWizardChartTypesx.CBMinorType.Text = template
        Click(CommonFunctions1.FormWizardChartTypesx.WIZFINISHBUTTON)
        Ribbon.PerformClose()
        Return chart
    End Function

    ''' <summary>
    ''' On the build-your-own page the symbology decides the family: the space saver packs the
    ''' Gantt bars onto shared rows; milestones, made after it in the same session, put each task's
    ''' finish on its row, the columns page's boxes that the space saver turned off on again; started
    ''' again, the page shows the finish dates stored last and finishes on their template.
    ''' </summary>
    <Fact>
    Public Sub BuildYourOwnSymbologyDecidesTheFamilyOfChart()
        Dim chart As MilestonesChart = StartWizard(Function(m) m.BTNWizard)
        CommonFunctions1.FormWizardChooseSymbologyx.CBsymbology.Text = "Gantt bars - spacesaver"
        Click(CommonFunctions1.FormWizardChooseSymbologyx.WIZNEXTBUTTON)
        Click(CommonFunctions1.FormWizardChooseColumnsx.WIZFINISHBUTTON)
        Assert.InRange(chart.Lines.Count, 1, 8)
        Assert.Equal(WorkingTasks, Symbols(chart, "start"))

        Ribbon.CreateMilestones.PerformClick()
        Click(CommonFunctions1.FormMainWindowx.BTNWizard)
        chart = CommonFunctions1.OBJMilestonesTemp
        CommonFunctions1.FormWizardChooseSymbologyx.CBsymbology.Text = "Milestones - finish dates"
        Click(CommonFunctions1.FormWizardChooseSymbologyx.WIZNEXTBUTTON)
        Click(CommonFunctions1.FormWizardSymbologyOptionsx.WIZNEXTBUTTON)
        Assert.True(CommonFunctions1.FormWizardChooseColumnsx.CBcolumnleft1.Enabled)
        Click(CommonFunctions1.FormWizardChooseColumnsx.WIZNEXTBUTTON)
        Click(CommonFunctions1.FormWizardDataGraphsx.WIZFINISHBUTTON)
        Assert.Empty(WorkingTasks.Except(Symbols(chart, "finish")))
        Assert.Empty(WorkingTasks.Intersect(Symbols(chart, "start")))
        Ribbon.PerformClose()

        chart = StartWizard(Function(m) m.BTNWizard)
        Assert.Equal("Milestones - finish dates", CommonFunctions1.FormWizardChooseSymbologyx.CBsymbology.Text)
        Click(CommonFunctions1.FormWizardChooseSymbologyx.WIZFINISHBUTTON)
        Assert.Contains("setting chart.template=FinishDates" & vbLf, SavedChart(chart))
        Ribbon.PerformClose()
    End Sub

    ''' <summary>
    ''' The layout page's rows per page and legend reach the engine: the built-in chart's 13 rows on
    ''' pages of 6, without a legend.
    ''' </summary>
    <Fact>
    Public Sub LayoutPageSetsRowsPerPageAndLegend()
        Dim chart As MilestonesChart = StartWizard(Function(m) m.BTNBuiltIn)
        Dim page As FormWizardChartTypes = CommonFunctions1.FormWizardChartTypesx
        page.CBMajorType.Text = "Gantt"
        page.CBMinorType.Text = "Detailed Gantt"
        Click(page.WIZNEXTBUTTON)
        Click(CommonFunctions1.FormWizardSymbologyOptionsx.WIZNEXTBUTTON)
        Click(CommonFunctions1.FormWizardChartTitlex.WIZNEXTBUTTON)
        Click(CommonFunctions1.FormWizardAddTextx.NEXTBUTTON)
        Dim layout As FormWizardScheduleLayoutOptions = CommonFunctions1.FormWizardScheduleLayoutOptionsx
        layout.UpdownLinesPerPage.Value = 6
        layout.CHKLegend.Checked = False
        layout.CHKSetBestFit.Checked = False
        Click(layout.WIZFINISHBUTTON)

        Assert.Equal(13, RowIds(chart).Count)
        Assert.Equal(6, chart.getlinesperpage())
        Assert.Equal(3, chart.getnumberofpages())
        Assert.Equal(0.0, CDbl(chart.getlegendproperty(0, "height")))
        Ribbon.PerformClose()
    End Sub

End Class
