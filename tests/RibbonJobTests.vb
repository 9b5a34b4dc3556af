' The ribbon's jobs (ProjectAddIn1 Ribbon1) as a user runs them from the started program: which
' tasks to chart ("Use these tasks"), the copy to PowerPoint and the last custom template, each
' through the ribbon's handlers on a sample schedule, checking what the chart stand-in and the
' PowerPoint stand-in received.
Imports Microsoft.Office.Interop
Imports ProjectAddIn1

Public Class RibbonJobTests

    ''' <summary>
    ''' Project opens the schedule, starts the add-in and loads its ribbon, as ProjectHost does, after
    ''' closing an earlier one (its Close clears the wizard's pages, as closing a page does); the user
    ''' sets the ribbon's two boxes, which keep their state from the last session.
    ''' </summary>
    Private Shared Function StartAddIn(ByVal sample As String, Optional ByVal powerpoint As Boolean = False, Optional ByVal lastcustomtemplate As Boolean = False) As Ribbon1
        AddInSession.Clean()
        Dim ribbon As Ribbon1 = ProjectHost.StartAddIn(BrasaFenSettingsTests.SamplePath(sample))
        If ribbon.CHKPpt.Checked <> powerpoint Then ribbon.CHKPpt.PerformClick()
        If ribbon.LastSettings.Checked <> lastcustomtemplate Then ribbon.LastSettings.PerformClick()
        Return ribbon
    End Function

    ''' <summary>Make Milestones chart, then the wizard's Built-in chart types and Finish (Basic Gantt).</summary>
    Private Shared Function MakeBuiltInChart(ByVal ribbon As Ribbon1) As MilestonesChart
        ribbon.CreateMilestones.PerformClick()
        CommonFunctions1.FormMainWindowx.BTNBuiltIn.PerformClick()
        CommonFunctions1.FormWizardChartTypesx.WIZFINISHBUTTON.PerformClick()
        Return LastChart()
    End Function

    ''' <summary>The chart made last, left open for the user.</summary>
    Private Shared Function LastChart() As MilestonesChart
        Return MilestonesChart.OpenCharts.Last()
    End Function

    <Fact>
    Public Sub FlagChosenOnTheRibbonChartsOnlyTheFlaggedTasks()
        AddInFormsTests.KeepingTheSettings(
            Sub()
                Dim ribbon As Ribbon1 = StartAddIn("Simple.xml")
                ' The list's label for flag 2 ("flag  2", as Str writes the number).
                ribbon.Whattoshow.PerformTextChanged(ribbon.Whattoshow.Items(3).Label)
                Assert.Equal({"2", "6", "11", "13"}, BrasaFenSettingsTests.RowIds(MakeBuiltInChart(ribbon)))
            End Sub)
    End Sub

    <Fact>
    Public Sub SelectedTasksChartOnlyTheTasksSelectedInProject()
        AddInFormsTests.KeepingTheSettings(
            Sub()
                Dim ribbon As Ribbon1 = StartAddIn("Simple.xml")
                Dim project As MSProject.Project = CommonFunctions1.OBJProject
                project.Application.ActiveSelection.Tasks = New MSProject.Tasks({BrasaFenSettingsTests.TaskByUid(project, 3), BrasaFenSettingsTests.TaskByUid(project, 9)})
                ribbon.Whattoshow.PerformTextChanged("selected tasks")
                Assert.Equal({"3", "9"}, BrasaFenSettingsTests.RowIds(MakeBuiltInChart(ribbon)))
            End Sub)
    End Sub

    <Fact>
    Public Sub SendToPowerPointPutsEachPageOnASlide()
        AddInFormsTests.KeepingTheSettings(
            Sub()
                ' 30 tasks on pages of 25 lines, the Basic Gantt template's.
                Dim ribbon As Ribbon1 = StartAddIn("Programme.xml", powerpoint:=True)
                ribbon.Whattoshow.PerformTextChanged("all tasks")
                Dim chart As MilestonesChart = MakeBuiltInChart(ribbon)
                Dim slides As PowerPoint.Slides = BrasaFen.MPCPowerPoint.objPowerPointApplication.ActivePresentation.Slides
                Assert.Equal(2, chart.getnumberofpages())
                Assert.Equal(2, slides.Count())
            End Sub)
    End Sub

    <Fact>
    Public Sub LastCustomTemplateMakesTheChartWithoutTheWizard()
        AddInFormsTests.KeepingTheSettings(
            Sub()
                If GetSetting("milestones", "milespc", "currentcustomtemplate", "") <> "" Then DeleteSetting("milestones", "milespc", "currentcustomtemplate")
                Dim ribbon As Ribbon1 = StartAddIn("Simple.xml", lastcustomtemplate:=True)
                ribbon.Whattoshow.PerformTextChanged("all tasks")

                ' No custom template saved yet: the chart is still made, of every task.
                Dim charts As Integer = MilestonesChart.OpenCharts.Count
                ribbon.CreateMilestones.PerformClick()
                Assert.Equal(charts + 1, MilestonesChart.OpenCharts.Count)
                Assert.Contains("9", BrasaFenSettingsTests.RowIds(LastChart()))

                ' A custom template of finish dates, listed by the chart program and picked on the
                ' wizard's custom template page.
                Dim template As String = IO.Path.Combine(IO.Path.GetTempPath(), "ribbonjobtests-finishes.mlq")
                IO.File.WriteAllText(template, "MILESTONES STAND-IN CHART 1" & vbLf & "lines=0" & vbLf &
                                     "setting chart.expandedscheduletag=Refreshable,name,name,Milestone graphs,finishdates" & vbLf)
                SaveSetting("milestones", "milespc", "customtemplates", template)
                Dim page As New FormWizardCustomTemplate
                page.Show()
                page.CBCustomTemplate.SelectedIndex = 0
                page.Dispose()
                ribbon.Whattoshow.PerformTextChanged("flag " & Str(3))

                ribbon.CreateMilestones.PerformClick()
                Dim chart As MilestonesChart = LastChart()
                Assert.Equal(template, chart.FilePath)
                ' Finish dates of the tasks with flag 3 (Sign contract, Pack offices).
                Dim ids As List(Of String) = BrasaFenSettingsTests.RowIds(chart)
                Assert.Empty(ids.Except({"8", "9"}))
                Assert.Equal({"9,finish"}, chart.Lines(ids.IndexOf("9")).Symbols.Select(Function(s) String.Join(",", Split(s("symboltag"), ",").Take(2))))
                Assert.True(CommonFunctions1.FormMainWindowx Is Nothing OrElse Not CommonFunctions1.FormMainWindowx.Visible)
            End Sub)
    End Sub

End Class
