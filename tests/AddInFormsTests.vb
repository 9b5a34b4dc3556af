' The add-in's forms (ProjectAddIn1): every page opens under Xvfb with its resources and its Load,
' and the pages' own rules that the engine reads back from the settings store.
Imports ProjectAddIn1

Public Class AddInFormsTests

    <Fact>
    Public Sub EveryFormOpensAndCloses()
        ' One of each form, each shown and closed with the chart open and the other pages made as
        ' getallwindows makes them (closing a page can clear them).
        Dim formtypes = GetType(CommonFunctions1).Assembly.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t)).ToList()
        Assert.Equal(34, formtypes.Count)
        Dim failures As New List(Of String)
        For Each t In formtypes
            CommonFunctions1.GetMilestones()
            Dim chart As Object = CommonFunctions1.OBJMilestonesTemp
            Dim logcount As Integer = chart.Log.Count
            Try
                CommonFunctions1.getallwindows()
                Dim f As Form = CType(Activator.CreateInstance(t), Form)
                f.Show()
                Application.DoEvents()
                f.Close()
                Application.DoEvents()
            Catch ex As Exception
                failures.Add(t.Name & ": " & If(ex.InnerException, ex).ToString())
            End Try
            For i = logcount To chart.Log.Count - 1
                If InStr(chart.Log(i), "logging: E") > 0 Then failures.Add(t.Name & ": " & chart.Log(i))
            Next
        Next
        Assert.True(failures.Count = 0, String.Join(vbLf, failures))
    End Sub

End Class
