' Refreshing a saved chart from the add-in's refresh page (FormRefreshScreen): the chart chosen as
' the ribbon's "Refresh Milestones" opens it, the options ticked on the page, Finish, the refresh
' report shown after it; single refresh, multi refresh over the chart's refresh list, and new
' Project tasks appended at the bottom or merged onto a row (FormAppendTaskOptions).
Imports Microsoft.Office.Interop
Imports System.Text.RegularExpressions
Imports ProjectAddIn1

Public Class AddInRefreshTests

    ''' <summary>The schedules and charts made here, in a folder of this run's own (others run the same tests beside it).</summary>
    Private Shared ReadOnly Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "AddInRefreshTests" & Process.GetCurrentProcess().Id)).FullName

    ''' <summary>Simple.xml with a task's XML changed (or a task added after it), saved under a new name.</summary>
    Private Shared Function ScheduleWith(ByVal name As String, ByVal change As Func(Of String, String, String)) As String
        Dim xml As String = IO.File.ReadAllText(BrasaFenSettingsTests.SamplePath("Simple.xml"))
        For Each t As Match In Regex.Matches(xml, "<Task>.*?</Task>", RegexOptions.Singleline)
            Dim uid As String = Regex.Match(t.Value, "<UID>(\d+)</UID>").Groups(1).Value
            xml = xml.Replace(t.Value, change(uid, t.Value))
        Next
        Dim path As String = IO.Path.Combine(Folder, name)
        IO.File.WriteAllText(path, xml)
        Return path
    End Function

    ''' <summary>Pack offices (9) moved by two days and 80% done.</summary>
    Private Shared Function PackOfficesLater(ByVal uid As String, ByVal task As String) As String
        If uid <> "9" Then Return task
        Return task.Replace("2024-03-20T08:00:00</Start>", "2024-03-22T08:00:00</Start>").Replace("2024-03-27T17:00:00</Finish>", "2024-03-29T17:00:00</Finish>").Replace("<PercentComplete>50<", "<PercentComplete>80<")
    End Function

    ''' <summary>A new milestone, Hand over keys (14), after Office open, its Number1 given.</summary>
    Private Shared Function HandOverKeysAdded(ByVal number1 As Integer) As Func(Of String, String, String)
        Return Function(uid, task)
                   If uid <> "13" Then Return task
                   Dim added As String = task.Replace("<UID>13<", "<UID>14<").Replace("<ID>13<", "<ID>14<").Replace("Office open", "Hand over keys").Replace("2024-04-04T17:00:00", "2024-04-05T17:00:00")
                   added = Regex.Replace(added, "(<FieldID>188743767</FieldID>\s*<Value>)0<", "${1}" & number1 & "<")
                   Return task & added
               End Function
    End Function

    ''' <summary>A Gantt chart of every task of Simple.xml, saved; its text is given to edit before saving.</summary>
    Private Shared Function SavedChart(ByVal name As String, Optional ByVal edit As Func(Of String, String) = Nothing) As String
        BrasaFenSettingsTests.SaveGanttChoice("all tasks", 20)
        Dim made As Object = BrasaFenSettingsTests.MakeChart(BrasaFenSettingsTests.OpenSample("Simple.xml"))
        Dim file As String = IO.Path.Combine(Folder, name)
        made.SaveAs(file)
        made.close("nosave")
        If edit IsNot Nothing Then IO.File.WriteAllText(file, edit(IO.File.ReadAllText(file)))
        Return file
    End Function

    ''' <summary>
    ''' Project runs the add-in on the schedule (what an earlier test left open closed first, as
    ''' Project's close does); the ribbon's Refresh Milestones, the chart file typed in its file
    ''' dialog and Open, opens the chart and the refresh page. Returns the chart.
    ''' </summary>
    Private Shared Function OpenRefreshPage(ByVal schedule As String, ByVal chartfile As String) As Object
        AddInSession.Clean()
        Dim ribbon As Ribbon1 = ProjectHost.StartAddIn(schedule)
        AddInSession.AnswerFileDialog(ribbon.OpenFileDialog1, chartfile)
        ribbon.RefreshChart.PerformClick()
        Return CommonFunctions1.OBJMilestonesTemp
    End Function

    ''' <summary>Every box on the page cleared, then those given ticked.</summary>
    Private Shared Sub Tick(ByVal page As FormRefreshScreen, ByVal boxes As Func(Of FormRefreshScreen, CheckBox()))
        Dim all As New Stack(Of Control)({page})
        While all.Count > 0
            Dim c As Control = all.Pop()
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = False
            For Each child As Control In c.Controls
                all.Push(child)
            Next
        End While
        For Each box As CheckBox In boxes(page)
            box.Checked = True
        Next
    End Sub

    ''' <summary>Finish on the refresh page; returns the text of the refresh report shown, then closes it.</summary>
    Private Shared Function Finish() As String
        CommonFunctions1.FormRefreshScreenx.WIZFINISHBUTTON.PerformClick()
        Dim report As FormRefreshReport = Application.OpenForms.OfType(Of FormRefreshReport)().Last()
        Dim text As String = report.RefreshReportRTB.Text
        report.Close()
        Return text
    End Function

    ''' <summary>The dates of a row's symbols by the date type in their tag (start, finish ...).</summary>
    Private Shared Function DatesOnRow(ByVal chart As Object, ByVal row As Integer) As Dictionary(Of String, String)
        Dim dates As New Dictionary(Of String, String)
        For k As Integer = 1 To CInt(chart.getnumberofsymbolsinline(row))
            dates(Split(chart.getsymbolproperty(row, k, "symboltag"), ",")(1)) = chart.getsymbolproperty(row, k, "Date")
        Next
        Return dates
    End Function

    <Fact>
    Public Sub FinishRefreshesTheChartAndShowsTheReport()
        Dim chartfile As String = SavedChart("AddInRefresh.mlq")
        Dim chart As Object = OpenRefreshPage(ScheduleWith("SimpleLater.xml", AddressOf PackOfficesLater), chartfile)
        Tick(CommonFunctions1.FormRefreshScreenx, Function(p) {p.CHKRefreshPC, p.CHKReportMissingProjectTasks})

        Dim report As String = Finish()

        Dim row As Integer = BrasaFenSettingsTests.RowIds(chart).IndexOf("9") + 1
        Assert.Equal("03/22/2024", DatesOnRow(chart, row)("start"))
        Assert.Equal("03/29/2024", DatesOnRow(chart, row)("finish"))
        Assert.Equal(80.0, CDbl(chart.getpercentcomplete(row)))
        Assert.Contains("Start Date change  | Pack offices | Old date: 03/20/2024 08:00| New date: 03/22/2024 08:00", report)
        Assert.Contains("Old: 50% New: 80%", report)
        Assert.Contains("2 date(s) changed", report)

        ' Refreshed again from the schedule as it was: the report tells of this refresh only.
        OpenRefreshPage(BrasaFenSettingsTests.SamplePath("Simple.xml"), chartfile)
        report = Finish()
        Assert.Equal("03/20/2024", DatesOnRow(chart, row)("start"))
        Assert.Contains("UniqueID: 9 (Pack offices)", report)
        Assert.Contains("Old date: 03/22/2024| New date: 03/20/2024", report)
        Assert.Contains("2 date(s) changed", report)
        Assert.DoesNotContain("New date: 03/22/2024", report)
    End Sub

    <Fact>
    Public Sub MultiRefreshTakesEachRowFromTheScheduleOfItsNickname()
        ' Gather requirements (3) moved in the schedule nicknamed ONE; Pack offices (9) moved in
        ' both, its row tagged TWO, whose schedule comes first on the refresh list.
        Dim one As String = ScheduleWith("SimpleOne.xml", Function(uid, task) If(uid = "3" Or uid = "9", New Regex("<Finish>[^<]*<").Replace(task, "<Finish>2024-04-03T17:00:00<", 1), task))
        Dim two As String = ScheduleWith("SimpleTwo.xml", AddressOf PackOfficesLater)
        Dim chartfile As String = SavedChart("AddInRefreshMulti.mlq",
            Function(text) Regex.Replace(text, "^(symbol (\d+) \d+ symboltag=.*)$", Function(m) m.Groups(1).Value & If(CInt(m.Groups(2).Value) < 8, "ONE", "TWO"), RegexOptions.Multiline) &
                           "setting chart.refreshlist=<TWO>" & two & "||||<ONE>" & one & "||||" & vbLf)
        Dim chart As Object = OpenRefreshPage(BrasaFenSettingsTests.SamplePath("Simple.xml"), chartfile)
        Tick(CommonFunctions1.FormRefreshScreenx, Function(p) {})

        Dim report As String = Finish()

        Dim ids As List(Of String) = BrasaFenSettingsTests.RowIds(chart)
        Assert.Equal("04/03/2024", DatesOnRow(chart, ids.IndexOf("3") + 1)("finish"))
        Assert.Equal("03/08/2024", DatesOnRow(chart, ids.IndexOf("3") + 1)("baselinefinish"))
        Assert.Equal("03/29/2024", DatesOnRow(chart, ids.IndexOf("9") + 1)("finish"))
        Assert.Matches("(?s)Refreshing with: SIMPLETWO.XML.*Pack offices.*Refreshing with: SIMPLEONE.XML.*Gather requirements", report)
        Assert.DoesNotContain("Old date: 03/27/2024 17:00| New date: 04/03/2024", report)
    End Sub

    <Fact>
    Public Sub RefreshPageKeepsTheUsersChoices()
        AddInFormsTests.KeepingTheSettings(
            Sub()
                ' Symbol texts refreshed from the fields named, as saved by the last refresh.
                SaveSetting("milestones", "milespc", "refreshsymboltexttype", "2")
                SaveSetting("milestones", "milespc", "irefreshsymboltext", "1")
                OpenRefreshPage(BrasaFenSettingsTests.SamplePath("Simple.xml"), SavedChart("AddInChoices.mlq"))
                Dim page As FormRefreshScreen = CommonFunctions1.FormRefreshScreenx
                Assert.True(page.RBUpdatesymbolsusingfieldsspecified.Checked)
                Assert.True(page.CBFinishSymbolTextLine1.Enabled)

                ' Focus passing over the help button leaves the page open.
                page.ActiveControl = page.WIZHELPBUTTON
                page.ActiveControl = page.CBFinishSymbolTextLine1
                Assert.True(page.Visible)
                page.WIZCANCELBUTTON.PerformClick()
            End Sub)
    End Sub

    ''' <summary>Customize on the refresh page, the append options chosen, OK back to the refresh page.</summary>
    Private Shared Sub ChooseAppendOptions(ByVal choose As Action(Of FormAppendTaskOptions))
        CommonFunctions1.FormRefreshScreenx.BTNCustomize.PerformClick()
        Dim options As FormAppendTaskOptions = CommonFunctions1.FormAppendTaskOptionsx
        Assert.True(options.Visible)
        choose(options)
        options.WIZFINISHBUTTON.PerformClick()
        Assert.True(CommonFunctions1.FormRefreshScreenx.Visible)
    End Sub

    <Fact>
    Public Sub NewTaskIsAppendedAtTheBottom()
        Dim chart As Object = OpenRefreshPage(ScheduleWith("SimpleAdded.xml", HandOverKeysAdded(0)), SavedChart("AddInAppend.mlq"))
        Tick(CommonFunctions1.FormRefreshScreenx, Function(p) {p.CHKAppendTasks})
        ChooseAppendOptions(Sub(o)
                                o.RBAppendAllTasks.Checked = True
                                o.RBAppendAtBottom.Checked = True
                            End Sub)

        Dim report As String = Finish()

        Dim ids As List(Of String) = BrasaFenSettingsTests.RowIds(chart)
        Assert.Contains("1 Tasks appended", report)
        Assert.Equal(14, ids.Count)
        Assert.Equal("14", ids(13))
        Assert.Equal("04/05/2024", DatesOnRow(chart, 14)("finish"))
    End Sub

    <Fact>
    Public Sub NewFlaggedTaskIsMergedOntoTheRowItsNumberGives()
        Dim chart As Object = OpenRefreshPage(ScheduleWith("SimpleMerged.xml", HandOverKeysAdded(4)), SavedChart("AddInMerge.mlq"))
        Tick(CommonFunctions1.FormRefreshScreenx, Function(p) {p.CHKAppendTasks})
        ChooseAppendOptions(Sub(o)
                                o.RBAppendTasksWithFlag.Checked = True
                                o.CBFlagged.Text = "Flag2"
                                o.RBAddorMergeonSpecifiedRow.Checked = True
                                o.CBMilestonesRowToAppend.Text = "Number 1"
                            End Sub)

        Dim report As String = Finish()

        Dim ids As List(Of String) = BrasaFenSettingsTests.RowIds(chart)
        Assert.Contains("Merged onto row 4: Hand over keys", report)
        Assert.Equal(13, ids.Count)
        Dim tags As New List(Of String)
        For k As Integer = 1 To CInt(chart.getnumberofsymbolsinline(4))
            tags.Add(Split(chart.getsymbolproperty(4, k, "symboltag"), ",")(0))
        Next
        Assert.Contains("4", tags)
        Assert.Contains("14", tags)
    End Sub

End Class
