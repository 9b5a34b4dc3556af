' The add-in's forms (ProjectAddIn1): every page opens under Xvfb with its resources and its Load,
' and the pages' own rules that the engine reads back from the settings store.
Imports ProjectAddIn1

Public Class AddInFormsTests

    ''' <summary>
    ''' One of each form, with the chart open and the other pages made as getallwindows makes them;
    ''' a page fails on an exception or on an error its own code logs to the chart (E...).
    ''' </summary>
    <Fact>
    Public Sub EveryFormOpensAndCloses()
        ' The pages write their choices to the settings store; the store is put back afterwards.
        Dim saved As New Dictionary(Of String, String)
        Dim before As String(,) = GetAllSettings("milestones", "milespc")
        For i = 0 To If(before Is Nothing, -1, before.GetUpperBound(0))
            saved(before(i, 0)) = before(i, 1)
        Next
        Try
            OpenEveryForm()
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

    Private Sub OpenEveryForm()
        ' Project has the add-in loaded and a schedule open; the ribbon has taken the active project
        ' and opened the chart.
        Dim app As New Microsoft.Office.Interop.MSProject.Application
        app.FileOpenEx(BrasaFenSettingsTests.SamplePath("Simple.xml"))
        Dim addin As New MilestonesProjectAddIn
        addin.Application = app
        addin.Startup()
        CommonFunctions1.OBJProject = app.ActiveProject
        CommonFunctions1.GetMilestones()
        Dim chart As Object = CommonFunctions1.OBJMilestonesTemp
        ' The symbol chooser opens for symbol 1 of a construct whose symbol 1 has shape 1.
        MPCWizMain.Getsymbolandconnectorbitmapnames(32)
        MPCWizMain.WhichCustomConstructSymbol = 1
        MPCWizMain.CCSymShape(1) = 1
        ' A saved set of swimlane codes (toolbox and chart rows 1) and one custom template, as the
        ' coded pages and the custom template page save them.
        For i = 1 To 30
            MPCCodedFunctions.codedtoolboxrow(i) = 1
            MPCCodedFunctions.codedmilestonesrow(i) = 1
        Next
        MPCCodedFunctions.CurrentCodesGetSet(2)
        SaveSetting("milestones", "milespc", "customtemplates", chart.GetMilestonesSystemFolder() & "msp\FinishDates.mlq")
        CommonFunctions1.getallwindows()
        Dim formtypes = GetType(CommonFunctions1).Assembly.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t)).ToList()
        Assert.Equal(34, formtypes.Count)
        Dim failures As New List(Of String)
        ' An exception in a form's event handler reaches Application.ThreadException, where Mono
        ' would otherwise end the application and dispose every open form.
        Dim current As String = ""
        Dim onthreadexception As Threading.ThreadExceptionEventHandler = Sub(sender, e) failures.Add(current & ": " & e.Exception.ToString())
        AddHandler Application.ThreadException, onthreadexception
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
        RemoveHandler Application.ThreadException, onthreadexception
        Assert.True(failures.Count = 0, String.Join(vbLf, failures))
    End Sub

End Class
