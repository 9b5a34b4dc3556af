' Stand-in for Microsoft Project as the add-in's host: opens the schedule given on the command
' line in the Project stand-in, starts the add-in as Project would, creates its ribbon, raises
' Load and shows the ribbon as a window. A click or an edit on the window raises that control's
' event; closing the window raises the ribbon's Close and ends the program. The window also lists
' the schedule's tasks: the ones picked there are Project's selection (ActiveSelection.Tasks); and
' Project's File > Save As for the active schedule, written as Project XML.
Imports Microsoft.Office.Tools.Ribbon
Imports ProjectAddIn1

Public Module ProjectHost

    ''' <summary>Opens the schedule, starts the add-in and returns its ribbon, loaded.</summary>
    Public Function StartAddIn(ByVal schedulePath As String) As Ribbon1
        Dim ProjectApp As New Microsoft.Office.Interop.MSProject.Application
        If Not ProjectApp.FileOpenEx(schedulePath) Then Throw New IO.FileNotFoundException("Cannot open the schedule", schedulePath)
        Dim AddIn As New MilestonesProjectAddIn
        AddIn.Application = ProjectApp
        AddIn.Startup()
        Dim Ribbon As New Ribbon1
        Ribbon.PerformLoad()
        Return Ribbon
    End Function

    Public Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: ProjectHost.exe <schedule.xml>")
            Environment.Exit(2)
        End If
        Dim Ribbon As Ribbon1 = StartAddIn(args(0))
        Dim Window As Form = RibbonWindow(Ribbon)
        Window.Text = "Project - " & IO.Path.GetFileName(args(0))
        AddHandler Window.FormClosed, Sub() Ribbon.PerformClose()
        Application.Run(Window)
    End Sub

    ''' <summary>The ribbon as a window: the Office menu's items, then each tab's groups, one row each.</summary>
    Private Function RibbonWindow(ByVal Ribbon As RibbonBase) As Form
        Dim Window As New Form With {.AutoScroll = True}
        Dim Top As Integer = 8
        Window.Controls.Add(GroupPanel("File", Ribbon.OfficeMenu.Items, Top))
        For Each Tab As RibbonTab In Ribbon.Tabs
            For Each Group As RibbonGroup In Tab.Groups
                Window.Controls.Add(GroupPanel(Tab.Label & ": " & Group.Label, Group.Items, Top))
            Next
        Next
        Window.Controls.Add(TaskList(Microsoft.Office.Interop.MSProject.Application.Current, Top))
        Window.Controls.Add(SaveButton(Microsoft.Office.Interop.MSProject.Application.Current, Top))
        Window.ClientSize = New Size(Window.Controls.Cast(Of Control).Max(Function(C) C.Right) + 8, Top)
        Return Window
    End Function

    ''' <summary>The active project's tasks as Project lists them, placed at Top; picking some selects them.</summary>
    Private Function TaskList(ByVal ProjectApp As Microsoft.Office.Interop.MSProject.Application, ByRef Top As Integer) As Control
        Dim Tasks As List(Of Microsoft.Office.Interop.MSProject.Task) = ProjectApp.ActiveProject.Tasks.Cast(Of Microsoft.Office.Interop.MSProject.Task)().ToList()
        Dim List As New ListBox With {.SelectionMode = SelectionMode.MultiExtended, .Left = 8, .Top = Top, .Width = 400, .Height = 150}
        For Each T In Tasks
            List.Items.Add(T.ID & "  " & New String(" "c, 2 * Math.Max(0, T.OutlineLevel - 1)) & T.Name)
        Next
        AddHandler List.SelectedIndexChanged, Sub() ProjectApp.ActiveSelection.Tasks = New Microsoft.Office.Interop.MSProject.Tasks(List.SelectedIndices.Cast(Of Integer)().Select(Function(i) Tasks(i)))
        Top = List.Bottom + 8
        Return List
    End Function

    ''' <summary>A group's visible controls left to right in a box placed at Top; Top moves below it.</summary>
    Private Function GroupPanel(ByVal Title As String, ByVal Items As List(Of RibbonControl), ByRef Top As Integer) As Control
        Dim Box As New GroupBox With {.Text = Title, .Left = 8, .Top = Top}
        Dim Left As Integer = 8
        For Each Item As RibbonControl In Items
            If Not Item.Visible Then Continue For
            Dim C As Control = ControlFor(Item)
            C.Left = Left
            C.Top = 22
            Box.Controls.Add(C)
            Left = C.Right + 8
        Next
        Box.Size = New Size(Math.Max(Left, 200), 60)
        Top = Box.Bottom + 8
        Return Box
    End Function

    ''' <summary>Project's File > Save As: writes the active schedule (the one last opened or made) as Project XML.</summary>
    Private Function SaveButton(ByVal ProjectApp As Microsoft.Office.Interop.MSProject.Application, ByRef Top As Integer) As Control
        Dim B As New Button With {.Text = "Save active schedule as...", .AutoSize = True, .Left = 8, .Top = Top}
        AddHandler B.Click, Sub()
                                Dim Dialog As New SaveFileDialog With {.Filter = "Project XML (*.xml)|*.xml", .FileName = ProjectApp.ActiveProject.Name}
                                If Dialog.ShowDialog() = DialogResult.OK Then ProjectApp.FileSaveAs(Dialog.FileName)
                            End Sub
        Top = B.Bottom + 8
        Return B
    End Function

    Private Function ControlFor(ByVal Item As RibbonControl) As Control
        If TypeOf Item Is RibbonButton Then
            Dim RB As RibbonButton = Item
            Dim B As New Button With {.Text = RB.Label, .AutoSize = True}
            AddHandler B.Click, Sub() RB.PerformClick()
            Return B
        ElseIf TypeOf Item Is RibbonCheckBox Then
            Dim RC As RibbonCheckBox = Item
            Dim C As New CheckBox With {.Text = RC.Label, .AutoSize = True, .Checked = RC.Checked, .AutoCheck = False}
            AddHandler C.Click, Sub()
                                    RC.PerformClick()
                                    C.Checked = RC.Checked
                                End Sub
            Return C
        ElseIf TypeOf Item Is RibbonComboBox Then
            Dim RCB As RibbonComboBox = Item
            Dim CB As New ComboBox With {.Width = 140, .Text = RCB.Text}
            For Each DropDownItem As RibbonDropDownItem In RCB.Items
                CB.Items.Add(DropDownItem.Label)
            Next
            CB.Text = RCB.Text
            AddHandler CB.SelectedIndexChanged, Sub() RCB.PerformTextChanged(CB.Text)
            AddHandler CB.Leave, Sub() If CB.Text <> RCB.Text Then RCB.PerformTextChanged(CB.Text)
            Return CB
        ElseIf TypeOf Item Is RibbonSeparator Then
            Return New Label With {.Width = 2, .Height = 40, .BorderStyle = BorderStyle.Fixed3D}
        End If
        Return New Label With {.Text = Item.Label, .AutoSize = True}
    End Function

End Module
