' The add-in's own rules that its modules hold (CommonFunctions1): the text clean-up used to compare
' choices, numbers read out of Project's texts, long symbol notes, and the check boxes kept in the
' settings store ("milestones","milespc").
Imports ProjectAddIn1

Public Class AddInRulesTests

    <Fact>
    Public Sub FixedUpTextLowercasesAndDropsSpaces()
        ' The ribbon's "flag  3" (Str puts a space before the number) must match the engine's "flag3".
        Assert.Equal("flag3", CommonFunctions1.FixedUpText("Flag  3"))
        Assert.Equal("selectedtasks", CommonFunctions1.FixedUpText("Selected Tasks"))
    End Sub

    <Theory>
    <InlineData("3.14159 days", 3.14)>
    <InlineData("12.5", 12.5)>
    <InlineData("7.", 7.0)>
    <InlineData("3 days", 3.0)>
    <InlineData("days", -1.0)>
    Public Sub SmartstringtodoubleKeepsTwoDecimalsAndGivesMinusOneOnText(ByVal text As String, ByVal expected As Double)
        Assert.Equal(expected, CommonFunctions1.Smartstringtodouble(text), 6)
    End Sub

    <Fact>
    Public Sub FixupsymbolnoteBreaksLongNotesInto140CharacterLines()
        Dim shortnote As String = New String("a"c, 140)
        Assert.Equal(shortnote, CommonFunctions1.Fixupsymbolnote(shortnote))

        Dim longnote As String = New String("a"c, 140) & New String("b"c, 140) & New String("c"c, 20)
        Dim lines As String() = Split(CommonFunctions1.Fixupsymbolnote(longnote), vbCrLf)
        Assert.Equal({New String("a"c, 140), New String("b"c, 140), New String("c"c, 20), ""}, lines)
    End Sub

    <Fact>
    Public Sub SettingKeysAreFoundWhateverTheirCase()
        ' The ribbon writes "Selectionflag", the engine reads "SelectionFlag".
        CommonFunctions1.Saveregistrysetting("Selectionflag", "flag3")
        Assert.Equal("flag3", CommonFunctions1.Getregistrysetting("SelectionFlag", "all tasks"))
    End Sub

    <Fact>
    Public Sub CheckBoxValuesGoThroughTheSettingsStore()
        Dim box As New CheckBox
        box.Checked = True
        Assert.Equal(1, CommonFunctions1.Getcheckboxvalue(box, "testcheckbox"))
        Assert.Equal("1", GetSetting("milestones", "milespc", "testcheckbox"))

        Dim restored As New CheckBox
        Assert.Equal(1, CommonFunctions1.SetCheckBoxValue(restored, "testcheckbox"))
        Assert.True(restored.Checked)

        ' Only a stored 1 checks the box; a box left checked is cleared.
        SaveSetting("milestones", "milespc", "testcheckbox", "2")
        Assert.Equal(2, CommonFunctions1.SetCheckBoxValue(restored, "testcheckbox"))
        Assert.False(restored.Checked)

        box.Checked = False
        Assert.Equal(0, CommonFunctions1.Getcheckboxvalue(box, "testcheckbox"))
        Assert.Equal("0", GetSetting("milestones", "milespc", "testcheckbox"))
    End Sub

    <Fact>
    Public Sub PreviewPictureGoesToANewFileInTheTempFolder()
        ' updatepic has the chart saved into this file and reads the wizard's preview back from it.
        Dim emf As String = CommonFunctions1.getemf()
        Assert.True(IO.File.Exists(emf))
        Assert.Equal(IO.Path.GetFullPath(IO.Path.GetTempPath()), IO.Path.GetDirectoryName(emf) & IO.Path.DirectorySeparatorChar)
        Assert.EndsWith(".emf", emf)
        IO.File.Delete(emf)
    End Sub

    <Fact>
    Public Sub SavedWizardChoicesReachTheEngine()
        ' HandleFinish saves the wizard's choices; BrasaFen's Makeschedule reads them back.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            ProjectAddIn1.MPCWizMain.WhichMain = "wizard"
            ProjectAddIn1.MPCWizMain.ptemplatename = "ganttbars-currentandbaseline"
            ProjectAddIn1.MPCWizMain.LinesPerPage = 27
            ProjectAddIn1.MPCWizMain.iShowBaseline = 1
            ProjectAddIn1.MPCWizMain.icriticaltasksRed = 1
            ProjectAddIn1.MPCWizMain.ganttshowdependencies = 0
            ProjectAddIn1.MPCWizMain.pagesizex = 8.5
            CommonFunctions1.saveregistrysettings()
            ' Page sizes are stored with a dot whatever the culture's decimal separator.
            Assert.Equal("8.5", GetSetting("milestones", "milespc", "pagesizex"))

            BrasaFen.MPCWizMain.Getsetregistrysettings(2)
            Assert.Equal("ganttbars-currentandbaseline", BrasaFen.MPCWizMain.ptemplatename)
            Assert.Equal(27, BrasaFen.MPCWizMain.LinesPerPage)
            Assert.Equal(1, BrasaFen.MPCWizMain.iShowBaseline)
            Assert.Equal(1, BrasaFen.MPCWizMain.icriticaltasksRed)
            Assert.Equal(0, BrasaFen.MPCWizMain.ganttshowdependencies)
            Assert.Equal(8.5, BrasaFen.MPCWizMain.pagesizex)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

End Class
