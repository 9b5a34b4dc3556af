' The start (job J1): the add-in is started as ProjectHost does, on a sample schedule, and the
' ribbon's Load fills the task choices and stores what the other jobs read.
Imports ProjectAddIn1

Public Class StartTests

    <Fact>
    Public Sub RibbonLoadListsTheTaskChoicesAndStoresTheStartSettings()
        ' A saved flag choice is kept and shown; anything else is stored as "alltasks".
        BrasaFenSettingsTests.Store("Selectionflag", "flag  3")
        Dim ribbon As ProjectAddIn1.Ribbon1 = ProjectHost.StartAddIn(BrasaFenSettingsTests.SamplePath("Simple.xml"))

        Dim labels As List(Of String) = ribbon.Whattoshow.Items.Select(Function(i) i.Label).ToList()
        Assert.Equal(22, labels.Count)
        Assert.Equal({"all tasks", "selected tasks", "flag  1"}, labels.Take(3))
        Assert.Equal("flag  20", labels.Last())
        Assert.Equal("flag  3", ribbon.Whattoshow.Text)
        Assert.Equal("flag  3", CommonFunctions1.Getregistrysetting("Selectionflag", ""))
        Assert.Contains("25", CommonFunctions1.Getregistrysetting("sysfolder", ""))
        Assert.Equal("0", CommonFunctions1.Getregistrysetting("showselected", ""))
        ribbon.PerformClose()

        BrasaFenSettingsTests.Store("Selectionflag", "selected tasks")
        ribbon = ProjectHost.StartAddIn(BrasaFenSettingsTests.SamplePath("Simple.xml"))
        Assert.Equal("alltasks", CommonFunctions1.Getregistrysetting("Selectionflag", ""))
        ribbon.PerformClose()
    End Sub

End Class
