' BrasaFen's own settings module and the rules the Gantt path rests on, through the engine's code
' on a sample schedule opened in the Project stand-in: the wizard's choices read back from the
' settings store, which tasks make it onto the chart, a task's field value by name, and numbers
' read out of Project's texts.
Imports Microsoft.Office.Interop

Public Class BrasaFenSettingsTests

    ''' <summary>Stores a setting as the add-in's Saveregistrysetting does (key lowercased).</summary>
    Friend Shared Sub Store(ByVal key As String, ByVal value As String)
        SaveSetting("milestones", "milespc", LCase(key), value)
    End Sub

    Friend Shared Function SamplePath(ByVal name As String) As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.Directory.Exists(IO.Path.Combine(dir, "stubs", "samples"))
            dir = IO.Path.GetDirectoryName(dir.TrimEnd("/"c, "\"c))
        Loop
        Return IO.Path.Combine(dir, "stubs", "samples", name)
    End Function

    Friend Shared Function OpenSample(ByVal name As String) As MSProject.Project
        Dim app As New MSProject.Application
        app.FileOpenEx(SamplePath(name))
        Return app.ActiveProject
    End Function

    Friend Shared Function TaskByUid(ByVal project As MSProject.Project, ByVal uid As Integer) As MSProject.Task
        For Each t As MSProject.Task In project.Tasks
            If t.UniqueID = uid Then Return t
        Next
        Return Nothing
    End Function

    ''' <summary>The settings the add-in leaves for a built-in Gantt chart of the tasks chosen.</summary>
    Friend Shared Sub SaveGanttChoice(ByVal selectionflag As String, ByVal outlinelevel As Integer)
        Store("whichmain", "builtin")
        Store("ptemplatename", "basicgantt")
        Store("SelectionFlag", selectionflag)
        Store("ShowSelected", If(selectionflag = "selectedtasks", "1", "0"))
        Store("useroutlinelevel", CStr(outlinelevel))
        Store("projectrefreshvariable", "uniqueid")
        Store("StartSymbolTextLine1", "name")
        For Each key As String In {"StartSymbolTextLine2", "StartSymbolTextLine3", "FinishSymbolTextLine1", "FinishSymbolTextLine2", "FinishSymbolTextLine3", "StartSymbolNote", "FinishSymbolNote"}
            Store(key, "none")
        Next
        Store("iShowBaseline", "1")
        Store("Powerpoint", "no")
        ' Pages of 10 lines, whatever an earlier test left: the 11th row starts page 2.
        Store("LinesPerPage", "10")
    End Sub

    Friend Shared Function MakeChart(ByVal project As MSProject.Project) As Object
        ' No page an earlier test left open reacts to the events the engine lets through.
        AddInSession.Clean()
        Dim chart As Object = CreateObject("Milestones")
        Dim engine As New BrasaFen.BrasaFen.MiilesProjMain
        engine.Makeschedule(project, chart)
        Return chart
    End Function

    ''' <summary>The unique ids of the tasks on the chart's rows, top to bottom.</summary>
    Friend Shared Function RowIds(ByVal chart As Object) As List(Of String)
        Dim ids As New List(Of String)
        For i As Integer = 1 To CInt(chart.getnumberoflines())
            ids.Add(CStr(chart.getcelltag(i, 1)))
        Next
        Return ids
    End Function

    <Fact>
    Public Sub GanttChartHasARowOfSymbolsPerTask()
        SaveGanttChoice("all tasks", 20)
        Dim chart As Object = MakeChart(OpenSample("Simple.xml"))

        Dim ids As List(Of String) = RowIds(chart)
        Assert.Equal(13, ids.Count)
        Dim row As Integer = ids.IndexOf("9") + 1
        ' Pack offices: start and finish joined by a bar, its baseline, its name, its progress.
        Dim symbols As New Dictionary(Of String, Integer)
        For k As Integer = 1 To CInt(chart.getnumberofsymbolsinline(row))
            symbols.Add(Split(chart.getsymbolproperty(row, k, "symboltag"), ",")(1), k)
        Next
        Assert.Equal({"baselinefinish", "baselinestart", "finish", "start"}, symbols.Keys.OrderBy(Function(t) t))
        Dim start As Integer = symbols("start")
        Assert.Equal("9,start,name,,,,", chart.getsymbolproperty(row, start, "symboltag"))
        Assert.Equal("Pack offices", chart.getsymbolproperty(row, start, "SymbolText", 1))
        Assert.Equal("03/20/2024", chart.getsymbolproperty(row, start, "Date"))
        Assert.Equal(CStr(symbols("finish")), chart.getsymbolproperty(row, start, "horizontalconnection"))
        Assert.Equal(50.0, CDbl(chart.getpercentcomplete(row)))
    End Sub

    <Fact>
    Public Sub ChartKeepsTheTasksOfTheChosenFlagOutlineLevelOrSelection()
        Dim project As MSProject.Project = OpenSample("Simple.xml")

        SaveGanttChoice("flag 1", 20)
        Assert.Equal({"1", "2", "4", "10", "13"}, RowIds(MakeChart(project)))

        ' Request quotes and Sign contract sit at outline level 3.
        SaveGanttChoice("all tasks", 2)
        Dim ids As List(Of String) = RowIds(MakeChart(project))
        Assert.Equal(11, ids.Count)
        Assert.DoesNotContain("7", ids)
        Assert.DoesNotContain("8", ids)

        ' The ribbon's "selected tasks" charts the tasks selected in Project.
        project.Application.ActiveSelection.Tasks = New MSProject.Tasks({TaskByUid(project, 3), TaskByUid(project, 9)})
        SaveGanttChoice("selectedtasks", 20)
        Assert.Equal({"3", "9"}, RowIds(MakeChart(project)))
    End Sub

    <Fact>
    Public Sub WizardSettingsSavedByTheAddInAreReadBack()
        ' Keys as the add-in's saveregistrysettings and wizard pages write them.
        Store("ptemplatename", "detailedgantt")
        Store("LinesPerPage", "27")
        Store("iBestFit", "0")
        Store("shrink", "0")
        Store("stoplight1", "start")
        Store("columnleft2", "duration")
        Store("wizardsymbologytype", "ganttbars-currentandbaseline")
        Store("StartSymbolNote", "notes")
        Store("iMultBase3", "1")
        Store("ganttoptionalSymbolText2", "text5")
        Store("pagesizex", "8.5")

        BrasaFen.MPCWizMain.Getsetregistrysettings(2)

        Assert.Equal("detailedgantt", BrasaFen.MPCWizMain.ptemplatename)
        Assert.Equal(27, BrasaFen.MPCWizMain.LinesPerPage)
        Assert.Equal(0, BrasaFen.MPCWizMain.iSetBestFit)
        Assert.Equal(0, BrasaFen.MPCWizMain.iReduceRows)
        Assert.Equal("start", BrasaFen.MPCWizMain.ganttstoplight1)
        Assert.Equal("duration", BrasaFen.MPCWizMain.columnleft(2))
        Assert.Equal("ganttbars-currentandbaseline", BrasaFen.MPCWizMain.WizardSymbologyType)
        Assert.Equal("notes", BrasaFen.MPCWizMain.StartSymbolNoteField)
        Assert.Equal(1, BrasaFen.MPCWizMain.iMultipleBaseline3)
        Assert.Equal("text5", BrasaFen.MPCWizMain.ganttoptionalSymbolText(2))
        Assert.Equal(8.5, BrasaFen.MPCWizMain.pagesizex)

        ' Mode 1 stores the fields back under the same keys, so the add-in reads what the
        ' engine used.
        BrasaFen.MPCWizMain.LinesPerPage = 31
        BrasaFen.MPCWizMain.Getsetregistrysettings(1)
        Assert.Equal("31", GetSetting("milestones", "milespc", LCase("LinesPerPage")))
        Assert.Equal("detailedgantt", GetSetting("milestones", "milespc", LCase("ptemplatename")))
    End Sub

    <Fact>
    Public Sub GetTaskValueGivesAFieldAsProjectShowsIt()
        Dim project As MSProject.Project = OpenSample("Simple.xml")
        Dim pack As MSProject.Task = TaskByUid(project, 9)
        BrasaFen.MPCMain.bGettingAssignmentData = False

        Assert.Equal("Pack offices", BrasaFen.CommonFunctions1.GetTaskValue(pack, "Name", project, Nothing))
        Assert.Equal("50%", BrasaFen.CommonFunctions1.GetTaskValue(pack, "% Complete", project, Nothing))
        Assert.Equal("Yes", BrasaFen.CommonFunctions1.GetTaskValue(pack, "flag3", project, Nothing))
        ' A custom field by the alias the schedule gives it.
        Assert.Equal("FT", BrasaFen.CommonFunctions1.GetTaskValue(pack, "Owner", project, Nothing))
        ' "none", and names Project does not know, give no text.
        Assert.Equal("", BrasaFen.CommonFunctions1.GetTaskValue(pack, "none", project, Nothing))
        Assert.Equal("", BrasaFen.CommonFunctions1.GetTaskValue(pack, "leave", project, Nothing))
        ' Dates come back valid through GetTaskValueDate; an unset baseline does not.
        Assert.Equal(#3/27/2024 5:00:00 PM#, BrasaFen.MPCMilespcaux.GetTaskValueDate(pack, "finish", project, Nothing))
        Assert.True(BrasaFen.CommonFunctions1.BGetTaskValueDateValid)
        BrasaFen.MPCMilespcaux.GetTaskValueDate(pack, "baseline1finish", project, Nothing)
        Assert.False(BrasaFen.CommonFunctions1.BGetTaskValueDateValid)
    End Sub

    <Fact>
    Public Sub GetTaskValueKnowsEveryFieldTheAddInOffers()
        Dim project As MSProject.Project = OpenSample("Programme.xml")
        Dim chart As MilestonesChart = CType(CreateObject("Milestones"), MilestonesChart)
        BrasaFen.MPCMain.CommonMilesObject = chart
        BrasaFen.MPCMain.bGettingAssignmentData = False
        For Each list As ArrayList In {ProjectAddIn1.CommonFunctions1.getarraylist(), ProjectAddIn1.CommonFunctions1.GetNumberArrayList(),
                                       ProjectAddIn1.CommonFunctions1.GetDatearrayList(), ProjectAddIn1.CommonFunctions1.GetValueSetArrayList()}
            For Each name As String In list
                For Each t As MSProject.Task In project.Tasks
                    BrasaFen.CommonFunctions1.GetTaskValue(t, name, project, chart)
                Next
            Next
        Next
        Assert.Empty(chart.Log)
    End Sub

    <Theory>
    <InlineData("3.14159 days", "en-US", 3.14)>
    <InlineData("7.", "en-US", 7.0)>
    <InlineData("2.5", "de-DE", 2.5)>
    <InlineData("3 days", "en-US", 3.0)>
    Public Sub SmartstringtodoubleKeepsTwoDecimalsWhateverTheCulture(ByVal text As String, ByVal culture As String, ByVal expected As Double)
        Dim before = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(culture)
        Try
            Assert.Equal(expected, BrasaFen.CommonFunctions1.Smartstringtodouble(text), 6)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = before
        End Try
    End Sub

End Class
