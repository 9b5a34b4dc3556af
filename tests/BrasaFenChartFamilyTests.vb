Imports BrasaFen
Imports Microsoft.Office.Interop

' The engine's chart families, each run straight on the sample schedule (stubs/samples/Simple.xml:
' an office move with three summary phases, ten working tasks, owners PM/FT/ML in Text1) with the
' chart stand-in, checking what the chart received from the tasks. The path through
' MiilesProjMain.Makeschedule lands with the refresh modules (issue 6).
Public Class BrasaFenChartFamilyTests

    Private proj As MSProject.Project
    Private chart As MilestonesChart

    Public Sub New()
        Dim dir = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(dir, "stubs", "samples", "Simple.xml"))
            dir = IO.Path.GetDirectoryName(dir.TrimEnd(IO.Path.DirectorySeparatorChar))
        Loop
        Dim app As New MSProject.Application()
        app.FileOpenEx(IO.Path.Combine(dir, "stubs", "samples", "Simple.xml"))
        proj = app.ActiveProject
        chart = CType(CreateObject("Milestones"), MilestonesChart)
        MPCWizMain.tasks = proj.Tasks
        MPCWizMain.useroutlinelevel = 20
        MPCWizMain.SelectionFlag = "all tasks"
        MPCWizMain.WhichMain = "builtin"
        MPCWizMain.StartSymbolTextLine1 = "name"
        MPCWizMain.FinishSymbolTextLine1 = "name"
        For Each f In {"StartSymbolTextLine2", "StartSymbolTextLine3", "StartSymbolNoteField", "FinishSymbolTextLine2", "FinishSymbolTextLine3", "FinishSymbolNoteField"}
            GetType(MPCWizMain).GetField(f).SetValue(Nothing, "none")
        Next
        MPCMain.projectrefreshvariable = "uniqueid"
        MPCMain.ProjectStartDate = CDate(proj.ProjectStart)
        MPCMain.ProjectFinishDate = CDate(proj.ProjectFinish)
        MPCMain.bcanceltasks = False
    End Sub

    ''' <summary>Non-summary tasks of the sample, as (name, finish day).</summary>
    Private Function WorkingTasks() As List(Of String)
        Return proj.Tasks.Cast(Of MSProject.Task)().Where(Function(t) Not t.Summary).
            Select(Function(t) t.Name & "@" & CDate(t.Finish).Date.ToString("yyyy-MM-dd")).OrderBy(Function(s) s).ToList()
    End Function

    ''' <summary>Symbols on the chart, as (first text line, day), for the symbols with text.</summary>
    Private Function LabelledSymbols() As List(Of String)
        Return chart.Lines.SelectMany(Function(l) l.Symbols).Where(Function(s) s("symboltext1") <> "").
            Select(Function(s) s("symboltext1") & "@" & CDate(s("date")).ToString("yyyy-MM-dd")).OrderBy(Function(s) s).ToList()
    End Function

    <Fact>
    Public Sub CondensedFinishDatesPacksEveryFinishOntoFewerRows()
        MPCMilestoneGraphs.CondensedFinishDates(proj, chart)
        Assert.Equal(WorkingTasks(), LabelledSymbols())
        Assert.InRange(chart.Lines.Count, 2, 9)
    End Sub

    <Fact>
    Public Sub PresentationTimelinePutsSevenFinishesToARow()
        MPCSummaryGraphs.PutOutTasksPresentationTimeline(proj, chart)
        Assert.Equal(WorkingTasks(), LabelledSymbols())
        Assert.Equal({7, 3}, chart.Lines.Select(Function(l) l.Symbols.Count).ToArray())
    End Sub

    <Fact>
    Public Sub ComboSummaryGivesEachSummaryARowWithItsChildrensFinishes()
        MPCSummaryGraphs.TasksComboSummary(proj, chart)
        Dim planning = chart.Lines(0).Symbols
        Assert.Equal("Planning", planning(0)("symboltext1"))
        Assert.Equal({"Kickoff meeting", "Gather requirements", "Budget approved"}, planning.Skip(2).Select(Function(s) s("symboltext1")).ToArray())
        Assert.Equal(proj.Tasks.Cast(Of MSProject.Task)().Count(Function(t) t.Summary AndAlso t.OutlineLevel > 0), chart.Lines.Count)
    End Sub

    <Fact>
    Public Sub SpaceSaverAndCompactSequentialShareRowsWithoutOverlap()
        For Each backfill In {True, False}
            chart = CType(CreateObject("Milestones"), MilestonesChart)
            If backfill Then MPCTasks.PutOutTasksSpaceSaver(proj, chart) Else MPCTasks.PutOutTasksCompactSequential(proj, chart)
            Dim bars = chart.Lines.Select(Function(l) l.Symbols.Select(Function(s) CDate(s("date"))).ToList()).ToList()
            Assert.Equal(20, bars.Sum(Function(b) b.Count))
            Assert.True(bars.Count < 10)
            Assert.All(bars, Sub(b) Assert.Equal(b.OrderBy(Function(d) d), b))
        Next
    End Sub

    <Fact>
    Public Sub CodedFinishDatesGiveEachOwnerCodeARowOfItsTasksFinishes()
        MPCWizMain.ptemplatename = "codedfinishdates"
        MPCCodedSummary.PutOutTasksCoded(proj, chart)
        Dim rows = chart.Lines.ToDictionary(Function(l) l.Cells(1), Function(l) l.Symbols.Select(Function(s) CDate(s("date")).Date).OrderBy(Function(d) d).ToList())
        For Each owner In {"pm", "ft", "ml"}
            Dim finishes = proj.Tasks.Cast(Of MSProject.Task)().Where(Function(t) LCase(CStr(t.Text1)) = owner).
                Select(Function(t) CDate(t.Finish).Date).OrderBy(Function(d) d).ToList()
            Assert.Equal(finishes, rows(owner))
        Next
    End Sub

    <Fact>
    Public Sub CodedSymbolsAndBarsPlaceEachTaskByItsNumberFields()
        ' Row from the task ID, symbology from the outline level: 2 is a start symbol, 3 a bar.
        MPCCodedFunctions.codedsymbolsandbarsRowNumber = "id"
        MPCCodedFunctions.codedsymbolsandbarsSymbology = "outline level"
        MPCCodedFunctions.codedsymbolsandbarsToolbox = "outline level"
        MPCCodedSummary.PutOutTasksCodedSymbolsAndBars(proj, chart)
        Dim request = proj.Tasks.Cast(Of MSProject.Task)().First(Function(t) t.Name = "Request quotes")
        Dim kickoff = proj.Tasks.Cast(Of MSProject.Task)().First(Function(t) t.Name = "Kickoff meeting")
        Assert.Equal({CDate(request.Start).Date, CDate(request.Finish).Date}, chart.Lines(request.ID - 1).Symbols.Select(Function(s) CDate(s("date")).Date).ToArray())
        Assert.Equal({CDate(kickoff.Start).Date}, chart.Lines(kickoff.ID - 1).Symbols.Select(Function(s) CDate(s("date")).Date).ToArray())
    End Sub

    <Fact>
    Public Sub EarnedValueSetsAreGraphedAndFilledFromTheProject()
        MPCEarnedValueGraphs.SetupTHEevvaluesets(proj, chart)
        MPCEarnedValueGraphs.AddValueSet("PV", 1, proj, chart)
        MPCEarnedValueGraphs.AddValueSet("EV", 1, proj, chart)
        MPCEarnedValueGraphs.Setglobalvaluesets(proj, chart)
        Assert.Equal("PV|EV", chart.getdatagraphproperty(1, "valuesets"))
        Assert.Equal(CDbl(proj.ProjectSummaryTask.BaselineCost), ValueSetTotal("1"), 0)
    End Sub

    <Fact>
    Public Sub WizardValueSetsAreFilledFromTheChosenCostFields()
        MPCMain.GraphUnits = "monthly"
        MPCWizMain.costtype(1) = "Cost"
        For i = 2 To 6
            MPCWizMain.costtype(i) = "none"
        Next
        MPCEarnedValueGraphs.PutOutValueSets(proj, chart)
        Assert.Equal("monthly", chart.getvaluesetdatealignment())
        Assert.Equal(CDbl(proj.ProjectSummaryTask.Cost), ValueSetTotal("cost"), 0)
    End Sub

    Private Function ValueSetTotal(key As String) As Double
        Return chart.Settings.Where(Function(kv) kv.Key.StartsWith("valueset." & key & ".value.", StringComparison.OrdinalIgnoreCase)).Sum(Function(kv) CDbl(kv.Value))
    End Function

    <Fact>
    Public Sub PowerPointGetsASlideForEachPageOfTheChart()
        MPCMilestoneGraphs.CondensedFinishDates(proj, chart)
        chart.setlinesperpage(2)
        MPCMain.bProjectToPowerPoint = True
        MPCPowerPoint.Copymilestopower(chart)
        Dim slides = MPCPowerPoint.objPowerPointApplication.ActivePresentation.Slides
        Assert.True(chart.getnumberofpages() > 1)
        Assert.Equal(chart.getnumberofpages(), slides.Count())
        Assert.Equal(1, slides.Item(2).Shapes.Count)
    End Sub

End Class
