' The add-in's forms (ProjectAddIn1): every page opens under Xvfb with its resources and its Load,
' and the rules of the pages whose choices the engine reads back from the settings store.
Imports ProjectAddIn1

Public Class AddInFormsTests

    ''' <summary>
    ''' One of each form, with the chart open and the other pages made as getallwindows makes them;
    ''' a page fails on an exception or on an error its own code logs to the chart (E...).
    ''' </summary>
    <Fact>
    Public Sub EveryFormOpensAndCloses()
        KeepingTheSettings(
            Sub()
                Dim chart As Object = StartAddIn()
                ' A saved set of swimlane codes (toolbox and chart rows 1) and one custom template,
                ' as the coded pages and the custom template page save them; the symbol chooser
                ' opens for symbol 1 of a construct whose symbol 1 has shape 1.
                For i = 1 To 30
                    MPCCodedFunctions.codedtoolboxrow(i) = 1
                    MPCCodedFunctions.codedmilestonesrow(i) = 1
                Next
                MPCCodedFunctions.CurrentCodesGetSet(2)
                SaveSetting("milestones", "milespc", "customtemplates", chart.GetMilestonesSystemFolder() & "msp\FinishDates.mlq")
                MPCWizMain.Getsymbolandconnectorbitmapnames(32)
                MPCWizMain.WhichCustomConstructSymbol = 1
                MPCWizMain.CCSymShape(1) = 1
                CommonFunctions1.getallwindows()

                Dim formtypes = GetType(CommonFunctions1).Assembly.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t)).ToList()
                Assert.Equal(34, formtypes.Count)
                Dim failures As New List(Of String)
                ' An exception in a form's event handler reaches Application.ThreadException, where
                ' Mono would otherwise end the application and dispose every open form.
                Dim current As String = ""
                Dim onthreadexception As Threading.ThreadExceptionEventHandler = Sub(sender, e) failures.Add(current & ": " & e.Exception.ToString())
                AddHandler Application.ThreadException, onthreadexception
                Try
                    For Each t In formtypes
                        current = t.Name
                        Dim logcount As Integer = chart.Log.Count
                        Try
                            Dim f As Form = CType(Activator.CreateInstance(t), Form)
                            f.Show()
                            Application.DoEvents()
                            f.Dispose()
                        Catch ex As Exception
                            failures.Add(t.Name & ": " & If(ex.InnerException, ex).ToString())
                        End Try
                        For i = logcount To chart.Log.Count - 1
                            If InStr(chart.Log(i), "logging: E") > 0 Then failures.Add(t.Name & ": " & chart.Log(i))
                        Next
                    Next
                Finally
                    RemoveHandler Application.ThreadException, onthreadexception
                End Try
                Assert.True(failures.Count = 0, String.Join(vbLf, failures))
            End Sub)
    End Sub

    ''' <summary>
    ''' Each symbology the build-your-own page lists is saved under the name its own loader knows,
    ''' which shows it again and loads a wizard template that the chart program holds.
    ''' </summary>
    <Fact>
    Public Sub EverySymbologyListedLoadsItsOwnTemplate()
        KeepingTheSettings(
            Sub()
                Dim chart As Object = StartAddIn()
                MPCWizMain.WhichMain = "wizard"
                Dim page As New FormWizardChooseSymbology
                page.Show()
                Assert.Equal(11, page.CBsymbology.Items.Count)
                For Each item As String In page.CBsymbology.Items
                    CommonFunctions1.Saveregistrysetting("WizardSymbologyType", CommonFunctions1.FixedUpText(item))
                    page.LoadTemplateForWizardAndApplySettings()
                    Assert.Equal(LCase(item), LCase(page.CBsymbology.Text))
                    Dim template As String = CommonFunctions1.Getregistrysetting("symbologytemplatename", "")
                    Assert.True(IO.File.Exists(chart.GetMilestonesSystemFolder() & "msp/" & template), item & ": " & template)
                Next
                ' The engine knows finish dates under its short name.
                CommonFunctions1.Saveregistrysetting("WizardSymbologyType", "milestones-finishdates")
                page.LoadTemplateForWizardAndApplySettings()
                Assert.Equal("finishdates", CommonFunctions1.Getregistrysetting("WizardSymbologyType", ""))
                page.Dispose()
            End Sub)
    End Sub

    ''' <summary>
    ''' A paper size picked on the layout page stores the page size the engine reads, the same as
    ''' the size the page works out from the saved paper name; a page too narrow for the chart's
    ''' columns is widened to the columns plus 3 inches.
    ''' </summary>
    <Fact>
    Public Sub EnterpriseFieldsFoundAreListedOnceAfterTheOthers()
        KeepingTheSettings(
            Sub()
                StartAddIn()
                ' Two fields found on the server: slots 0 and 1, the count being the last slot.
                MPCWizMain.enterprisefields(0) = "Region"
                MPCWizMain.enterprisefields(1) = "Phase code"
                MPCWizMain.enterprisefieldcount = 1
                Dim page As New FormGetEnterpriseFieldsStatus
                page.Show()
                page.WIZFINISHBUTTON.PerformClick()
                Dim fields As ArrayList = CommonFunctions1.getarraylist()
                Assert.Equal({"------Enterprise------", "Region", "Phase code"}, fields.Cast(Of String)().Skip(fields.Count - 3))
                page.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub PaperSizeGivesThePageSizeTheEngineReads()
        KeepingTheSettings(
            Sub()
                Dim chart As Object = StartAddIn()
                Dim page As New FormWizardScheduleLayoutOptions
                page.Show()
                ' Narrow columns (the template loaded for the preview has its own), so every paper fits.
                For Each c In {1, 2, 3, 4, 5, 11, 12, 13, 14, 15}
                    chart.setcolumnproperty(c, "width", "0.5")
                Next
                For i = 0 To page.CBPaperSizes.Items.Count - 1
                    page.CBPaperSizes.SelectedIndex = -1
                    page.CBPaperSizes.SelectedIndex = i
                    Dim picked As String = CommonFunctions1.Getregistrysetting("pagesizex", "") & " by " & CommonFunctions1.Getregistrysetting("pagesizey", "")
                    page.getpagesizesfrompagedimensions(CStr(page.CBPaperSizes.Items(i)))
                    Assert.Equal(CStr(MPCWizMain.pagesizex) & " by " & CStr(MPCWizMain.pagesizey), picked)
                Next
                Assert.Equal("Letter Size(11 by 8.5 in)", page.CBPaperSizes.Items(0))
                page.CBPaperSizes.SelectedItem = "Ansi C(22 by 17 in)"
                Assert.Equal("17", CommonFunctions1.Getregistrysetting("pagesizey", ""))
                page.CBPaperSizes.SelectedItem = "A2(59.4 by 42 cm)"
                Assert.Equal("16.53", CommonFunctions1.Getregistrysetting("pagesizey", ""))
                ' Columns of 0.96 in: 9.6 + 3 does not fit on 11 in, so the page becomes 13 in.
                For Each c In {1, 2, 3, 4, 5, 11, 12, 13, 14, 15}
                    chart.setcolumnproperty(c, "width", "0.96")
                Next
                page.CBPaperSizes.SelectedIndex = -1
                page.CBPaperSizes.SelectedIndex = 0
                Assert.Equal("13", CommonFunctions1.Getregistrysetting("pagesizex", ""))
                Assert.Equal("8.5", CommonFunctions1.Getregistrysetting("pagesizey", ""))
                page.Dispose()
            End Sub)
    End Sub

    ''' <summary>
    ''' Project has the add-in loaded with a schedule open (what an earlier test left open closed
    ''' first, as Project's close does); the ribbon has taken the active project, opened the chart,
    ''' which is returned, and made the wizard's pages.
    ''' </summary>
    Friend Shared Function StartAddIn() As Object
        AddInSession.Clean()
        Dim app As New Microsoft.Office.Interop.MSProject.Application
        app.FileOpenEx(BrasaFenSettingsTests.SamplePath("Simple.xml"))
        Dim addin As New MilestonesProjectAddIn
        addin.Application = app
        addin.Startup()
        CommonFunctions1.OBJProject = app.ActiveProject
        CommonFunctions1.GetMilestones()
        CommonFunctions1.getallwindows()
        Return CommonFunctions1.OBJMilestonesTemp
    End Function

    ''' <summary>
    ''' The pages write their choices to the settings store, which the other tests share; the store
    ''' is put back as it was.
    ''' </summary>
    Friend Shared Sub KeepingTheSettings(ByVal action As Action)
        Dim saved As New Dictionary(Of String, String)
        Dim before As String(,) = GetAllSettings("milestones", "milespc")
        For i = 0 To If(before Is Nothing, -1, before.GetUpperBound(0))
            saved(before(i, 0)) = before(i, 1)
        Next
        Try
            action()
        Finally
            Dim after As String(,) = GetAllSettings("milestones", "milespc")
            For i = 0 To If(after Is Nothing, -1, after.GetUpperBound(0))
                If Not saved.ContainsKey(after(i, 0)) Then DeleteSetting("milestones", "milespc", after(i, 0))
            Next
            For Each kv In saved
                SaveSetting("milestones", "milespc", kv.Key, kv.Value)
            Next
        End Try
    End Sub

End Class
