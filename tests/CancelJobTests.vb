' Cancel and clean-up: a wizard page's Cancel closes the chart without saving and deletes the
' temporary files; closing a page or the ribbon (Project's window) clears the add-in's pages; the
' next "Make Milestones chart" or "Create" opens the pages anew and makes the chart.
Imports ProjectAddIn1

Public Class CancelJobTests

    <Fact>
    Public Sub ANewChartAfterACancelAndAClose()
        AddInSession.Clean()
        ' Stored before Project starts: the ribbon shows the stored choice of tasks and hands it on.
        BrasaFenSettingsTests.SaveGanttChoice("all tasks", 20)
        Dim ribbon As Ribbon1 = ProjectHost.StartAddIn(BrasaFenSettingsTests.SamplePath("Simple.xml"))
        ribbon.CreateMilestones.PerformClick()
        CommonFunctions1.FormMainWindowx.BTNWizard.PerformClick()
        Dim preview As Object = CommonFunctions1.OBJMilestonesTemp
        ' The preview pictures and a temporary text file as the add-in makes them (the pages draw
        ' their pictures when shown, once the window messages are handled).
        Application.DoEvents()
        Dim tempfiles As New List(Of String)(IO.Directory.GetFiles(IO.Path.GetTempPath(), "*.emf"))
        tempfiles.Add(CommonFunctions1.MakeTempFileName("txt"))
        Assert.True(tempfiles.Count > 1)

        CommonFunctions1.FormWizardChooseSymbologyx.WIZCANCELBUTTON.PerformClick()
        Assert.DoesNotContain(preview, MilestonesChart.OpenCharts)
        Assert.Equal("", preview.FilePath)
        Assert.Empty(tempfiles.Where(Function(f) IO.File.Exists(f)))

        ' The user opens the page again and closes it: the add-in's pages are cleared.
        ribbon.CreateMilestones.PerformClick()
        CommonFunctions1.FormMainWindowx.BTNWizard.PerformClick()
        CommonFunctions1.FormWizardChooseSymbologyx.Close()
        Assert.Null(CommonFunctions1.FormMainWindowx)

        ' The pages are made anew, through to the stoplights, and the chart is made.
        ribbon.CreateMilestones.PerformClick()
        CommonFunctions1.FormMainWindowx.BTNWizard.PerformClick()
        Dim chart As Object = CommonFunctions1.OBJMilestonesTemp
        CommonFunctions1.FormWizardChooseSymbologyx.WIZNEXTBUTTON.PerformClick()
        CommonFunctions1.FormWizardSymbologyOptionsx.WIZNEXTBUTTON.PerformClick()
        CommonFunctions1.FormWizardChooseColumnsx.WIZNEXTBUTTON.PerformClick()
        CommonFunctions1.FormWizardDataGraphsx.CHKShowGraph1.Checked = True
        CommonFunctions1.FormWizardDataGraphsx.WIZNEXTBUTTON.PerformClick()
        CommonFunctions1.FormWizardDataGraph2x.WIZNEXTBUTTON.PerformClick()
        Assert.True(CommonFunctions1.FormWizardStoplightsx.Visible)
        CommonFunctions1.FormWizardStoplightsx.WIZFINISHBUTTON.PerformClick()
        Assert.Equal(13, BrasaFenSettingsTests.RowIds(chart).Count)

        ' Project's window closes and opens again with a new ribbon, whose File menu starts the wizard.
        ribbon.PerformClose()
        ribbon = New Ribbon1
        ribbon.PerformLoad()
        ribbon.CreateButton.PerformClick()
        Assert.True(CommonFunctions1.FormMainWindowx.Visible)
        CommonFunctions1.FormMainWindowx.WIZCANCELBUTTON.PerformClick()
    End Sub

End Class
