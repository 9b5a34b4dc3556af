' Cancel and clean-up: a wizard page's Cancel closes the chart without saving and deletes the
' temporary files; the ribbon's Close (Project's window closing) clears the add-in's pages; the
' next "Make Milestones chart" opens the pages anew and makes the chart.
Imports ProjectAddIn1

Public Class CancelJobTests

    <Fact>
    Public Sub CancelThenCloseThenANewChart()
        Dim ribbon As Ribbon1 = ScheduleFromChartTests.StartAddIn()
        BrasaFenSettingsTests.SaveGanttChoice("all tasks", 20)
        ribbon.CreateMilestones.PerformClick()
        CommonFunctions1.FormMainWindowx.BTNWizard.PerformClick()
        Dim preview As Object = CommonFunctions1.OBJMilestonesTemp
        ' The preview pictures and a temporary text file as the add-in makes them.
        Dim tempfiles As New List(Of String)(IO.Directory.GetFiles(IO.Path.GetTempPath(), "*.emf"))
        tempfiles.Add(CommonFunctions1.MakeTempFileName("txt"))
        Assert.True(tempfiles.Count > 1)

        CommonFunctions1.FormWizardChooseSymbologyx.WIZCANCELBUTTON.PerformClick()
        Assert.DoesNotContain(preview, MilestonesChart.OpenCharts)
        Assert.Equal("", preview.FilePath)
        Assert.Empty(tempfiles.Where(Function(f) IO.File.Exists(f)))

        ' Project's window closes and opens again with a new ribbon.
        ribbon.PerformClose()
        Assert.Null(CommonFunctions1.FormWizardChooseSymbologyx)
        ribbon = New Ribbon1
        ribbon.PerformLoad()
        ribbon.CreateMilestones.PerformClick()
        CommonFunctions1.FormMainWindowx.BTNWizard.PerformClick()
        Dim chart As Object = CommonFunctions1.OBJMilestonesTemp
        CommonFunctions1.FormWizardChooseSymbologyx.WIZFINISHBUTTON.PerformClick()
        Assert.Equal(13, BrasaFenSettingsTests.RowIds(chart).Count)
    End Sub

End Class
