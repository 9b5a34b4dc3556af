' Stand-in for Microsoft Project as the add-in's host: opens the schedule given on the command
' line in the Project stand-in, starts the add-in as Project would, creates its ribbon, raises
' Load and shows the ribbon as a window. A click or an edit on the window raises that control's
' event; closing the window raises the ribbon's Close and ends the program. The window also lists
' the schedule's tasks: the ones picked there are Project's selection (ActiveSelection.Tasks).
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

    ''' <summary>The ribbon as a window: the Office menu's items, then each tab and its groups.</summary>
    Private Function RibbonWindow(ByVal Ribbon As RibbonBase) As Form
        Dim Window As New Form With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
        Dim Rows As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True, .WrapContents = False}
        Rows.Controls.Add(GroupPanel("File", Ribbon.OfficeMenu.Items))
        For Each Tab As RibbonTab In Ribbon.Tabs
            Rows.Controls.Add(New Label With {.Text = Tab.Label, .AutoSize = True, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold)})
            For Each Group As RibbonGroup In Tab.Groups
                Rows.Controls.Add(GroupPanel(Group.Label, Group.Items))
            Next
        Next
        Rows.Controls.Add(TaskList(Microsoft.Office.Interop.MSProject.Application.Current))
        Window.Controls.Add(Rows)
        Return Window
    End Function

    ''' <summary>The active project's tasks as Project lists them; picking some selects them.</summary>
    Private Function TaskList(ByVal ProjectApp As Microsoft.Office.Interop.MSProject.Application) As Control
        Dim Tasks As List(Of Microsoft.Office.Interop.MSProject.Task) = ProjectApp.ActiveProject.Tasks.Cast(Of Microsoft.Office.Interop.MSProject.Task)().ToList()
        Dim List As New ListBox With {.SelectionMode = SelectionMode.MultiExtended, .Width = 400, .Height = 150}
        For Each T In Tasks
            List.Items.Add(T.ID & "  " & New String(" "c, 2 * Math.Max(0, T.OutlineLevel - 1)) & T.Name)
        Next
        AddHandler List.SelectedIndexChanged, Sub() ProjectApp.ActiveSelection.Tasks = New Microsoft.Office.Interop.MSProject.Tasks(List.SelectedIndices.Cast(Of Integer)().Select(Function(i) Tasks(i)))
        Return List
    End Function

    Private Function GroupPanel(ByVal Title As String, ByVal Items As List(Of RibbonControl)) As Control
        Dim Box As New GroupBox With {.Text = Title, .AutoSize = True}
        Dim Row As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False}
        For Each Item As RibbonControl In Items
            If Item.Visible Then Row.Controls.Add(ControlFor(Item))
        Next
        Box.Controls.Add(Row)
        Return Box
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
