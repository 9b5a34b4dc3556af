' The engine's chart families, each made through MiilesProjMain.Makeschedule from the sample
' schedule (stubs/samples/Simple.xml: an office move, phases 1, 5, 6 and 10 over the working tasks
' 2, 3, 4, 7, 8, 9, 11, 12 and 13, owners PM/FT/ML in Text1) with the template saved as the add-in
' saves it, checking what the chart stand-in received from the tasks.
Imports Microsoft.Office.Interop

Public Class BrasaFenChartFamilyTests

    Private Shared ReadOnly WorkingTasks As String() = {"2", "3", "4", "7", "8", "9", "11", "12", "13"}

    ''' <summary>Makes the chart of the sample with a template and further settings (key, value ...).</summary>
    Private Shared Function MakeChart(ByVal template As String, ParamArray settings As String()) As MilestonesChart
        BrasaFenSettingsTests.SaveGanttChoice("all tasks", 20)
        BrasaFenSettingsTests.Store("ptemplatename", template)
        BrasaFenSettingsTests.Store("FinishSymbolTextLine1", "name")
        For i As Integer = 0 To settings.Length - 1 Step 2
            BrasaFenSettingsTests.Store(settings(i), settings(i + 1))
        Next
        Try
            Return CType(BrasaFenSettingsTests.MakeChart(BrasaFenSettingsTests.OpenSample("Simple.xml")), MilestonesChart)
        Finally
            ' The other tests find the settings store without these choices.
            For i As Integer = 0 To settings.Length - 1 Step 2
                DeleteSetting("milestones", "milespc", LCase(settings(i)))
            Next
        End Try
    End Function

    ''' <summary>The symbols of each row as their task and kind ("9,finish"), in the row's order.</summary>
    Private Shared Function Rows(ByVal chart As MilestonesChart) As List(Of List(Of String))
        Return chart.Lines.Select(Function(l) l.Symbols.Select(Function(s) String.Join(",", Split(s("symboltag"), ",").Take(2))).ToList()).ToList()
    End Function

    Private Shared Function Finishes(ByVal chart As MilestonesChart) As String()
        Return Rows(chart).SelectMany(Function(r) r).Where(Function(t) t.EndsWith(",finish")).Select(Function(t) Split(t, ",")(0)).OrderBy(Function(t) CInt(t)).ToArray()
    End Function

    <Fact>
    Public Sub MilestoneGraphsPutEachTasksFinishOnTheChart()
        Dim chart As MilestonesChart = MakeChart("finishdates")
        Assert.Empty(WorkingTasks.Except(Finishes(chart)))
        Assert.Equal({"9,finish"}, Rows(chart)(BrasaFenSettingsTests.RowIds(chart).IndexOf("9")))

        ' Condensed: the same finishes, packed onto fewer rows.
        chart = MakeChart("condensedfinishdates")
        Assert.Equal(WorkingTasks, Finishes(chart))
        Assert.InRange(chart.Lines.Count, 2, 8)
    End Sub

    <Fact>
    Public Sub DateComparisonDrawsEachDateAtItsOwnTime()
        Dim chart As MilestonesChart = MakeChart("datecomparison")
        Dim project As MSProject.Project = BrasaFenSettingsTests.OpenSample("Simple.xml")
        Dim kinds As New HashSet(Of String)
        For Each symbol In chart.Lines.SelectMany(Function(l) l.Symbols)
            Dim tag As String() = Split(symbol("symboltag"), ",")
            Dim task As MSProject.Task = BrasaFenSettingsTests.TaskByUid(project, CInt(tag(0)))
            ' The symbol's date and time are those of the task's field its tag names.
            Dim taskDate As Date = CDate(CallByName(task, tag(1), CallType.Get))
            Assert.Equal(CStr(taskDate.Hour), symbol("symbolhour"))
            kinds.Add(tag(1))
        Next
        Assert.Superset(New HashSet(Of String)({"baselinestart", "baselinefinish", "actualstart", "actualfinish", "deadline"}), kinds)
    End Sub

    <Fact>
    Public Sub SummaryGraphsGatherTheTasksOnFewRows()
        Dim chart As MilestonesChart = MakeChart("presentationtimeline")
        Assert.Equal(WorkingTasks, Finishes(chart))
        Assert.Equal(7, chart.Lines(0).Symbols.Count)

        ' Combination: a row per phase, its bar and its tasks' finishes.
        chart = MakeChart("combination")
        Assert.Equal({"1,finish", "1,start", "2,finish", "3,finish", "4,finish"}, Rows(chart)(0).OrderBy(Function(t) t))
        Assert.Equal(4, chart.Lines.Count)

        ' Scatter: each task on the row of its outline level.
        chart = MakeChart("scatterchart")
        Assert.Equal({"7,finish", "8,finish"}, Rows(chart)(2))
    End Sub

    <Fact>
    Public Sub SpaceSaverAndCompactGanttBarsShareRows()
        For Each template As String In {"spacesaver", "compactsequentialtasks"}
            Dim chart As MilestonesChart = MakeChart(template)
            Dim rowsOfChart As List(Of List(Of String)) = Rows(chart)
            Assert.InRange(rowsOfChart.Count, 1, 8)
            For Each uid As String In WorkingTasks
                Assert.Single(rowsOfChart, Function(r) r.Contains(uid & ",start") AndAlso r.Contains(uid & ",finish"))
            Next
        Next
    End Sub

    <Fact>
    Public Sub CodedFinishDatesGiveEachOwnerARowOfItsTasks()
        Dim chart As MilestonesChart = MakeChart("codedfinishdates", "whichmain", "coded", "CodeFieldforDynamicRollup", "text1")
        Dim project As MSProject.Project = BrasaFenSettingsTests.OpenSample("Simple.xml")
        For Each owner As String In {"PM", "FT", "ML"}
            Dim row As Integer = chart.Lines.FindIndex(Function(l) l.Cells(1) = LCase(owner))
            Dim tasks As String() = project.Tasks.Cast(Of MSProject.Task)().Where(Function(t) CStr(t.Text1) = owner).
                Select(Function(t) CStr(t.UniqueID)).OrderBy(Function(t) CInt(t)).ToArray()
            Assert.Equal(tasks, Rows(chart)(row).Select(Function(t) Split(t, ",")(0)).OrderBy(Function(t) CInt(t)))
        Next

        ' Dynamic rollup: a bar per owner from its tasks' first start to last finish, then the bar
        ' of their earliest baseline start (PM: 3/4, before 3/11 and 3/14, which US dates write
        ' before it as text) and latest baseline finish.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Try
            chart = MakeChart("dynamicrollup", "whichmain", "coded", "CodeFieldforDynamicRollup", "text1", "iShowBaseline", "1")
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Dim pm As MilestonesChart.ChartLine = chart.Lines.Find(Function(l) l.Cells(1) = "pm")
        Assert.Equal({"3/4/2024", "4/4/2024", "3/4/2024", "4/1/2024"}, pm.Symbols.OrderBy(Function(s) CInt(s("symboltype"))).Select(Function(s) s("date")))

        ' A code set up longer than the four characters compared still takes its tasks: the
        ' tasks named Kickoff meeting go on its row, not on a new row "kick".
        chart = MakeChart("codedfinishdates", "whichmain", "coded", "CodeFieldforDynamicRollup", "name",
                          "currentcodedcodes", "30,Kickoff meeting" & New String(","c, 29), "currentcodedtitles", "30,Kickoff" & New String(","c, 29))
        Assert.Equal({"2,finish"}, Rows(chart)(chart.Lines.FindIndex(Function(l) l.Cells(1) = "Kickoff")))
        Assert.DoesNotContain(chart.Lines, Function(l) l.Cells(1) = "kick")
    End Sub

    <Fact>
    Public Sub CodedSymbolsAndBarsPlaceEachTaskByItsFields()
        ' Row from the task's ID; symbology from its outline level: 2 a start symbol, 3 a bar.
        Dim chart As MilestonesChart = MakeChart("codedsymbolsandbars", "whichmain", "coded", "codedsymbolsandbarsrownumber", "id",
                                                 "codedsymbolsandbarssymbology", "outline level", "codedsymbolsandbarstoolbox", "outline level")
        Assert.Equal({"7,start", "7,finish"}, Rows(chart)(6))
        Assert.Equal({"2,start"}, Rows(chart)(1))
    End Sub

    <Fact>
    Public Sub ResourceGraphListsTheOverallocatedResourceWithItsAssignments()
        Dim chart As MilestonesChart = MakeChart("overallocated")
        Dim project As MSProject.Project = BrasaFenSettingsTests.OpenSample("Simple.xml")
        Dim movers As MSProject.Resource = project.Resources.Cast(Of MSProject.Resource)().First(Function(r) CBool(r.Overallocated))
        Assert.Equal(movers.Name, chart.Lines(0).Cells(1))
        Dim row As Integer = 1
        For Each a As MSProject.Assignment In movers.Assignments
            Assert.Equal(a.TaskName, chart.Lines(row).Cells(1))
            Assert.Equal({CDate(a.Start).Date, CDate(a.Finish).Date}, chart.Lines(row).Symbols.Select(Function(s) CDate(s("date")).Date))
            row += 1
        Next
        Assert.Equal(row, chart.Lines.Count)

        ' One resource's tasks, with the finish texts' first and second lines in columns 3 and 4.
        chart = MakeChart("singleresource", "singleresource", "projectmanager", "FinishSymbolTextLine2", "text1")
        Assert.Equal({"Gather requirements", "PM"}, {chart.Lines(1).Cells(3), chart.Lines(1).Cells(4)})
    End Sub

    <Fact>
    Public Sub MultipleBaselinesShowBaselineOneWhereTheTaskHasIt()
        Dim chart As MilestonesChart = MakeChart("multiplebaselines", "iMultBase", "1", "iMultBase1", "1")
        Dim rowOf = Function(uid As String) Rows(chart).First(Function(r) r.Contains(uid & ",start"))
        Assert.Contains("3,baseline1start", rowOf("3"))
        Assert.Contains("4,baseline1finish", rowOf("4"))
        Assert.DoesNotContain("9,baseline1start", rowOf("9"))
        Assert.Contains("9,baselinestart", rowOf("9"))
    End Sub

    <Fact>
    Public Sub EarnedValueGraphShowsTheProjectsValueSets()
        Dim chart As MilestonesChart = MakeChart("graphonschedule")
        Dim project As MSProject.Project = BrasaFenSettingsTests.OpenSample("Simple.xml")
        Assert.Equal("Baseline Cost|EV|PV|AC", chart.getdatagraphproperty(1, "valuesets"))
        Assert.Equal(CDbl(project.ProjectSummaryTask.BaselineCost), ValueSetTotal(chart, "1"), 0)
    End Sub

    <Fact>
    Public Sub WizardValueSetsAreFilledFromTheChosenCostField()
        Dim chart As MilestonesChart = MakeChart("none", "whichmain", "wizard", "wizardsymbologytype", "ganttbars-current",
                                                 "costtype1", "Cost", "GraphUnits", "monthly")
        Dim project As MSProject.Project = BrasaFenSettingsTests.OpenSample("Simple.xml")
        Assert.Equal("monthly", chart.getvaluesetdatealignment())
        Assert.Equal(CDbl(project.ProjectSummaryTask.Cost), ValueSetTotal(chart, "cost"), 0)
    End Sub

    <Fact>
    Public Sub EarnedValueDashboardShowsEachTasksActualCost()
        ' Programme.xml: Target architecture (9) done over budget, Core services (16) 70 % done,
        ' User interface (19) not started.
        BrasaFenSettingsTests.SaveGanttChoice("all tasks", 20)
        BrasaFenSettingsTests.Store("ptemplatename", "earnedvaluedashboard")
        Dim chart As MilestonesChart = CType(BrasaFenSettingsTests.MakeChart(BrasaFenSettingsTests.OpenSample("Programme.xml")), MilestonesChart)
        Dim ids As List(Of String) = BrasaFenSettingsTests.RowIds(chart)
        Assert.Equal({"7680", "11088", "0"}, {"9", "16", "19"}.Select(Function(uid) chart.Lines(ids.IndexOf(uid)).Cells(3)))
        Assert.Equal("5760", chart.Lines(ids.IndexOf("9")).Cells(4))
    End Sub

    Private Shared Function ValueSetTotal(ByVal chart As MilestonesChart, ByVal key As String) As Double
        Return chart.Settings.Where(Function(kv) kv.Key.StartsWith("valueset." & key & ".value.", StringComparison.OrdinalIgnoreCase)).Sum(Function(kv) CDbl(kv.Value))
    End Function

    <Fact>
    Public Sub PowerPointGetsASlideForEachPageOfTheChart()
        Dim chart As MilestonesChart = MakeChart("basicgantt", "LinesPerPage", "5", "Powerpoint", "yes")
        Dim slides As PowerPoint.Slides = BrasaFen.MPCPowerPoint.objPowerPointApplication.ActivePresentation.Slides
        Assert.Equal(3, chart.getnumberofpages())
        Assert.Equal(3, slides.Count())
        Assert.Equal(1, slides.Item(3).Shapes.Count)
    End Sub

End Class
