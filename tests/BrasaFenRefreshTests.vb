' Refreshing a chart from Project (MiilesProjMain.RefreshSingle): chart symbols are matched to
' Project tasks by unique id, moved to the tasks' new dates and progress, and the refresh report
' in the settings store names what changed and what did not match.
Imports Microsoft.Office.Interop
Imports System.Text.RegularExpressions

''' <summary>
''' Each test builds a chart from the sample schedule, saves only the refresh options it wants, runs
''' RefreshSingle, then checks both the chart and the report text left in the settings store.
''' </summary>
Public Class BrasaFenRefreshTests

    ''' <summary>The refresh options as the add-in's refresh page stores them; all off but those given.</summary>
    Private Shared Sub SaveRefreshChoice(ParamArray optionson As String())
        ' Every option in the list is written on each call, so a value left by an earlier test
        ' cannot switch on a report or highlight; any key not passed in optionson is stored as
        ' "0".
        For Each key As String In {"iReportInactiveTasks", "iHighlightInactiveTasks", "iLeaveSchedulesOpen", "iReportRasksNotTagged",
                                   "SetIndividualPercentComplete", "highlightchangeddates", "highlightobsoletemilestones", "refreshPC",
                                   "Ignoretimes", "iAppendtasks", "iReportProjectTasksNotMatched", "iRefreshOnlyVisibleTasks",
                                   "RefreshAllColumns", "iRefreshSymbolText", "Refreshappendtasks", "iReportExceptions", "ResetDates",
                                   "refreshnotes", "RefreshDependentSymbols"}
            BrasaFenSettingsTests.Store(key, If(optionson.Contains(key), "1", "0"))
        Next
        BrasaFenSettingsTests.Store("ProjectInterfaceType", "refresh")
        ' Resetting the report means the text Refresh reads back afterwards comes from this
        ' refresh, not from an earlier one.
        BrasaFenSettingsTests.Store("refreshreportstring", "Refresh Results: None")
    End Sub

    ''' <summary>
    ''' A new engine runs on the given project and chart; the report is read back from the
    ''' refreshreportstring setting, not taken from RefreshSingle's return.
    ''' </summary>
    Private Shared Function Refresh(ByVal project As MSProject.Project, ByVal chart As Object) As String
        Dim engine As New BrasaFen.BrasaFen.MiilesProjMain
        engine.RefreshSingle(project.Application, project, chart)
        Return GetSetting("milestones", "milespc", "refreshreportstring")
    End Function

    ''' <summary>The chart's symbols on a row, by the date type in their tag (start, finish ...).</summary>
    Private Shared Function SymbolsOnRow(ByVal chart As Object, ByVal row As Integer) As Dictionary(Of String, Integer)
        Dim symbols As New Dictionary(Of String, Integer)
        For k As Integer = 1 To CInt(chart.getnumberofsymbolsinline(row))
            ' The key is the tag's second field, so "9,start,name,,,," gives "start", and the
            ' value is the symbol's 1-based index; a repeated date type keeps its last index,
            ' because assignment replaces rather than adds.
            symbols(Split(chart.getsymbolproperty(row, k, "symboltag"), ",")(1)) = k
        Next
        Return symbols
    End Function

    <Fact>
    Public Sub RefreshMovesTheSymbolsOfChangedTasksAndReportsThem()
        BrasaFenSettingsTests.SaveGanttChoice("all tasks", 20)
        Dim project As MSProject.Project = BrasaFenSettingsTests.OpenSample("Simple.xml")
        Dim made As Object = BrasaFenSettingsTests.MakeChart(project)
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "BrasaFenRefresh.mlq")
        ' The chart is saved, closed without saving and reopened through GetObject, so the refresh
        ' runs on a chart loaded from the file.
        made.SaveAs(file)
        made.close("nosave")
        Dim chart As Object = BrasaFen.StandInGetObjectModule.GetObject(file)

        Dim pack As MSProject.Task = BrasaFenSettingsTests.TaskByUid(project, 9)
        ' Task 9 moves from 03/20 to 03/22 and from 50 % to 80 % complete; with refreshPC on, the
        ' progress change should reach the chart too.
        pack.Start = #3/22/2024 8:00:00 AM#
        pack.PercentComplete = 80
        SaveRefreshChoice("refreshPC")
        Dim report As String = Refresh(project, chart)

        ' RowIds is zero-based while chart rows count from 1.
        Dim row As Integer = BrasaFenSettingsTests.RowIds(chart).IndexOf("9") + 1
        Dim symbols As Dictionary(Of String, Integer) = SymbolsOnRow(chart, row)
        Assert.Equal("03/22/2024", chart.getsymbolproperty(row, symbols("start"), "Date"))
        Assert.Equal("03/29/2024", chart.getsymbolproperty(row, symbols("finish"), "Date"))
        ' The baseline start is expected to stay at 03/18 after the refresh.
        Assert.Equal("03/18/2024", chart.getsymbolproperty(row, symbols("baselinestart"), "Date"))
        Assert.Equal(80.0, CDbl(chart.getpercentcomplete(row)))
        Assert.Contains("UniqueID: 9 (Pack offices)", report)
        Assert.Contains("Start Date change  | Pack offices | Old date: 03/20/2024 08:00| New date: 03/22/2024 08:00", report)
        Assert.Contains("Old: 50% New: 80%", report)
        Assert.Contains("2 date(s) changed", report)
        ' Tasks that did not change are not named.
        Assert.DoesNotContain("Move day", report)
    End Sub

    <Fact>
    Public Sub RefreshReportsTasksNotOnTheChart()
        ' Only the flag 1 tasks (1, 2, 4, 10, 13) are charted, so Pack offices is in Project but
        ' not on the chart and must be reported, while Kickoff meeting is on the chart and must
        ' not be.
        BrasaFenSettingsTests.SaveGanttChoice("flag 1", 20)
        Dim project As MSProject.Project = BrasaFenSettingsTests.OpenSample("Simple.xml")
        Dim chart As Object = BrasaFenSettingsTests.MakeChart(project)

        SaveRefreshChoice("iReportProjectTasksNotMatched")
        Dim report As String = Refresh(project, chart)

        Assert.Contains("which are not on the Milestones schedule", report)
        Assert.Contains("Pack offices", report)
        Assert.DoesNotContain("Kickoff meeting", report)
        ' Reporting unmatched tasks leaves the chart's rows as they were made.
        Assert.Equal({"1", "2", "4", "10", "13"}, BrasaFenSettingsTests.RowIds(chart))
    End Sub

    <Fact>
    Public Sub RefreshMarksSymbolsOfInactiveAndVanishedTasks()
        BrasaFenSettingsTests.SaveGanttChoice("all tasks", 20)
        Dim chart As Object = BrasaFenSettingsTests.MakeChart(BrasaFenSettingsTests.OpenSample("Simple.xml"))

        ' The schedule later: Move day (11) set inactive, Unpack and set up (12) deleted.
        Dim xml As String = IO.File.ReadAllText(BrasaFenSettingsTests.SamplePath("Simple.xml"))
        ' Singleline lets the lazy pattern match each Task element across lines; task 11's Active
        ' flag is cleared and task 12's whole element removed before the copy is opened in a new
        ' Project instance.
        For Each t As Match In Regex.Matches(xml, "<Task>.*?</Task>", RegexOptions.Singleline)
            If t.Value.Contains("<UID>11</UID>") Then xml = xml.Replace(t.Value, t.Value.Replace("<Active>1</Active>", "<Active>0</Active>"))
            If t.Value.Contains("<UID>12</UID>") Then xml = xml.Replace(t.Value, "")
        Next
        Dim later As String = IO.Path.Combine(IO.Path.GetTempPath(), "SimpleLater.xml")
        IO.File.WriteAllText(later, xml)
        Dim app As New MSProject.Application
        app.FileOpenEx(later)

        SaveRefreshChoice("iReportInactiveTasks", "highlightobsoletemilestones")
        Dim report As String = Refresh(app.ActiveProject, chart)

        Dim ids As List(Of String) = BrasaFenSettingsTests.RowIds(chart)
        Assert.Contains("Symbols tagged to tasks marked Inactive", report)
        ' The inactive task's symbol is reported as Row/Sym, the deleted task's as Row/Symbol/Tag;
        ' task 11 must not appear in the tag form.
        Assert.Contains("Row: " & (ids.IndexOf("11") + 1) & " Sym: 1", report)
        Dim gone As Integer = ids.IndexOf("12") + 1
        Assert.Contains("Row: " & gone & " Symbol: 1 Tag: 12,", report)
        Assert.DoesNotContain("Tag: 11,", report)
        ' Symbols of the vanished and the inactive task take the unused symbol type chosen for
        ' obsolete ones; the other tasks' symbols keep theirs.
        Dim obsolete As String = chart.getsymbolproperty(gone, 1, "SymbolType")
        ' Symbol 1 of the deleted task's row gives the obsolete type, which all four symbols on
        ' rows 11 and 12 must share.
        For Each uid As String In {"11", "12"}
            For k As Integer = 1 To 4
                Assert.Equal(obsolete, CStr(chart.getsymbolproperty(ids.IndexOf(uid) + 1, k, "SymbolType")))
            Next
        Next
        Dim pack As Integer = ids.IndexOf("9") + 1
        ' Pack offices' start keeps type "3", so symbols of tasks still in the schedule are not
        ' retyped.
        Assert.Equal("3", CStr(chart.getsymbolproperty(pack, SymbolsOnRow(chart, pack)("start"), "SymbolType")))
    End Sub

End Class
