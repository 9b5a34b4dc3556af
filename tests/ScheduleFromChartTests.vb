' Creating a Project schedule from a chart (the ribbon's "Create Project schedule from chart"): the
' chart file chosen is opened, its column headings offered for the task names, and a new project
' in Project gets a task per chart row with the row's dates, outline level and column texts.
Imports Microsoft.Office.Interop
Imports ProjectAddIn1

Public Class ScheduleFromChartTests

    ''' <summary>
    ''' A Gantt chart of the schedule made by the engine, with the task name and owner columns that
    ''' the wizard's column page sets on the chart, saved to a file.
    ''' </summary>
    Private Shared Function SavedChart(ByVal project As MSProject.Project) As String
        BrasaFenSettingsTests.SaveGanttChoice("all tasks", 20)
        BrasaFenSettingsTests.Store("iShowBaseline", "0")
        Dim chart As Object = CreateObject("Milestones")
        chart.setcolumnproperty(1, "columntag", "name")
        chart.setcolumnproperty(1, "ColumnHeadingLine1", "Task Name")
        chart.setcolumnproperty(2, "columntag", "text1")
        chart.setcolumnproperty(2, "ColumnHeadingLine1", "Owner")
        Dim engine As New BrasaFen.BrasaFen.MiilesProjMain
        engine.Makeschedule(project, chart)
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "ScheduleFromChart.mlq")
        chart.SaveAs(file)
        chart.close("nosave")
        Return file
    End Function

    <Fact>
    Public Sub ScheduleFromASavedChartHasATaskPerRowWithItsDatesAndOutline()
        AddInSession.Clean()
        Dim ribbon As Ribbon1 = ProjectHost.StartAddIn(BrasaFenSettingsTests.SamplePath("Simple.xml"))
        Dim sample As MSProject.Project = CommonFunctions1.OBJProject
        Dim file As String = SavedChart(sample)
        ' A wizard page or the refresh report closed earlier has cleaned up the add-in's pages.
        MPCWizMain.cleanupandend()

        ' The user cancels on the page once, then opens the chart again and creates the schedule.
        AddInSession.AnswerFileDialog(ribbon.OpenFileDialog1, file)
        ribbon.Button1.PerformClick()
        Assert.True(CommonFunctions1.FormOpenMilestonesSchedulex.Visible)
        CommonFunctions1.FormOpenMilestonesSchedulex.WIZCANCELBUTTON.PerformClick()
        AddInSession.AnswerFileDialog(ribbon.OpenFileDialog1, file)
        ribbon.Button1.PerformClick()
        Dim page As FormOpenMilestonesSchedule = CommonFunctions1.FormOpenMilestonesSchedulex
        Assert.Equal({"Task Name ", "Owner "}, page.CBProjectNameField.Items.Cast(Of String)())
        page.CBProjectNameField.SelectedIndex = 0
        page.WIZCREATESCHEDBUTTON.PerformClick()

        Dim made As MSProject.Project = CommonFunctions1.MicrosoftProjectObject.ActiveProject
        Assert.NotSame(sample, made)
        Dim tasks As List(Of MSProject.Task) = made.Tasks.Cast(Of MSProject.Task)().ToList()
        ' The chart's title (blank here) names the first task.
        Assert.Equal({"Project", "Planning", "Kickoff meeting", "Gather requirements", "Budget approved", "Preparation", "Select movers",
                      "Request quotes", "Sign contract", "Pack offices", "Move", "Move day", "Unpack and set up", "Office open"},
                     tasks.Select(Function(t) t.Name))
        ' Each row's level moved up so that the chart's lowest level, 2, becomes 1.
        Assert.Equal({1, 1, 2, 2, 2, 1, 2, 3, 3, 2, 1, 2, 2, 2}, tasks.Select(Function(t) CInt(t.OutlineLevel)))
        Dim pack As MSProject.Task = tasks(9)
        Assert.Equal(#3/20/2024#, CDate(pack.Start).Date)
        Assert.Equal(#3/27/2024#, CDate(pack.Finish).Date)
        Assert.Equal("FT", pack.Text2)
        ' The chart's symbols now name the new tasks, so the chart refreshes from the new schedule.
        Dim chart As Object = CommonFunctions1.OBJMilestonesTemp
        Dim tags As New List(Of String)
        For k As Integer = 1 To CInt(chart.getnumberofsymbolsinline(9))
            tags.Add(chart.getsymbolproperty(9, k, "SymbolTag"))
        Next
        Assert.Equal({pack.UniqueID & ",finish,name", pack.UniqueID & ",start,name"}, tags.OrderBy(Function(t) t))
    End Sub

End Class
