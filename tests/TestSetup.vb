' The add-in and the engine keep their state in module fields and in the settings store, so
' the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>What every test of the add-in starts from, whatever test ran before it.</summary>
Friend Module AddInSession

    ''' <summary>
    ''' The add-in as after the user closed its pages: the pages an earlier test left open are
    ''' disposed (an open page still gets the window system's events, which the engine lets through
    ''' with DoEvents), and the program's own clean-up releases the pages and the chart
    ''' (cleanupandend); the ribbon's buttons make the pages anew (getallwindows). The wizard's
    ''' symbology type an earlier test's wizard chart left in memory is dropped, as in a new Project
    ''' session: the built-in branch's title page goes on by it (a custom one skips the text page).
    ''' </summary>
    Friend Sub Clean()
        Dim addin As Reflection.Assembly = GetType(ProjectAddIn1.CommonFunctions1).Assembly
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Assembly Is addin).ToList()
            f.Dispose()
        Next
        ProjectAddIn1.MPCWizMain.cleanupandend()
        ProjectAddIn1.MPCWizMain.WizardSymbologyType = Nothing
    End Sub

    ''' <summary>
    ''' Answers the file dialog, when it next shows, with the path, as a user types it and presses
    ''' Open. The dialog opens in the file's folder, not in one Mono's dialog remembers from an
    ''' earlier run (which may be gone).
    ''' </summary>
    Friend Sub AnswerFileDialog(ByVal filedialog As FileDialog, ByVal path As String)
        filedialog.InitialDirectory = IO.Path.GetDirectoryName(path)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.AcceptButton IsNot Nothing)
                If dialog Is Nothing Then Exit Sub
                timer.Stop()
                Dim controls As New Stack(Of Control)({dialog})
                Do While controls.Count > 0
                    Dim c As Control = controls.Pop()
                    If c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = path
                    For Each child As Control In c.Controls
                        controls.Push(child)
                    Next
                Loop
                dialog.AcceptButton.PerformClick()
            End Sub
        timer.Start()
    End Sub

End Module
