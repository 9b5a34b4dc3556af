' Runs the add-in's ribbon inside the host Project application. On load it fills the
' task-selection drop-down, restores checkbox states and the window position from the registry,
' and records the schedule program's system folder in sysfolder. The button handlers then open a
' schedule file through GetObject, prepare it, and pass the active project and that schedule
' object to forms, or build a chart straight from the last saved template. Settings move between
' handlers and forms through registry values written by Saveregistrysetting. Option Strict Off
' lets the schedule object's members be called late-bound.
Option Strict Off
Option Explicit On
Imports BrasaFen.BrasaFen
Imports Microsoft.Office.Interop
Imports Microsoft.VisualStudio.Tools.Applications
Imports Microsoft.Office.Tools

Public Class Ribbon1
    ''' <summary>
    ''' Used at load to turn the host window's screen position into the point that places the
    ''' add-in's windows.
    ''' </summary>
    Public MilestonesOptionsX As New MilestonesOptions
    Private milesp As New MiilesProjMain

    Private Sub Ribbon1_Load(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonUIEventArgs) Handles MyBase.Load

        ' Clears the dialog flag so that a new ribbon load starts with no dialog marked as shown.
        bIsADialogBoxShown = False

        Whattoshow.Items.Clear()

        Dim ProjectLeft, ProjectTop As Object
        Dim ProjectWidth, ProjectHeight As Integer
        Dim ScreenPos As Point
        Dim SelectedTasks As Integer

        ' Reads the last saved selection and falls back to "all tasks" the first time the ribbon
        ' loads.
        Dim colortext As String = Getregistrysetting("Selectionflag", "all tasks")

        Dim RibbonDropDownItemImpl1 As Microsoft.Office.Tools.Ribbon.RibbonDropDownItem = _
               Globals.Factory.GetRibbonFactory.CreateRibbonDropDownItem
        RibbonDropDownItemImpl1.Label = "all tasks"
        Whattoshow.Items.Add(RibbonDropDownItemImpl1)
        RibbonDropDownItemImpl1 = Nothing

        RibbonDropDownItemImpl1 = _
               Globals.Factory.GetRibbonFactory.CreateRibbonDropDownItem
        RibbonDropDownItemImpl1.Label = "selected tasks"
        Whattoshow.Items.Add(RibbonDropDownItemImpl1)
        RibbonDropDownItemImpl1 = Nothing

        ' Adds "flag 1" to "flag 20" after the two fixed entries, for 22 items in all. Str puts a
        ' leading space before positive numbers, so the label for 3 is "flag  3", with two spaces.
        Dim ix As Integer
        For ix = 1 To 20
            RibbonDropDownItemImpl1 = _
                   Globals.Factory.GetRibbonFactory.CreateRibbonDropDownItem
            RibbonDropDownItemImpl1.Label = "flag " & Str(ix)
            Whattoshow.Items.Add(RibbonDropDownItemImpl1)
            RibbonDropDownItemImpl1 = Nothing
        Next

        ' This item is never added to the list. It only carries the saved text into the
        ' drop-down's Text, so a value such as "alltasks" shows even though no list entry matches
        ' it.
        RibbonDropDownItemImpl1 = Globals.Factory.GetRibbonFactory.CreateRibbonDropDownItem
        RibbonDropDownItemImpl1.Label = colortext
        Whattoshow.Text = RibbonDropDownItemImpl1.Label
        ' Writes a flag choice back unchanged. Any other value, including the "all tasks" default,
        ' is normalized to "alltasks", the same spelling CreateMilestones produces by removing
        ' spaces.
        If (InStr(colortext, "flag", CompareMethod.Binary) <> 0) Then Saveregistrysetting("Selectionflag", colortext) Else Saveregistrysetting("Selectionflag", "alltasks")

        RibbonDropDownItemImpl1 = Nothing
        ' A schedule object is needed only to ask for the system folder. It is then closed without
        ' saving and released, so the ribbon holds no schedule open after loading.
        If OBJMilestonesTemp Is Nothing Then
            GetMilestonesNoActivate()
        End If


        sysfolder = OBJMilestonesTemp.GetMilestonesSystemFolder()
        Saveregistrysetting("sysfolder", sysfolder)

        OBJMilestonesTemp.close("nosave")
        OBJMilestonesTemp = Nothing

        OBJProject = Globals.MilestonesProjectAddIn.Application.ActiveProject

        ProjectLeft = Globals.MilestonesProjectAddIn.Application.Left
        ProjectTop = Globals.MilestonesProjectAddIn.Application.Top
        ProjectWidth = Globals.MilestonesProjectAddIn.Application.Width
        ProjectHeight = Globals.MilestonesProjectAddIn.Application.Height
        ScreenPos.X = ProjectLeft
        ScreenPos.Y = ProjectTop
        GetCustomEnterpriseFieldsFromRegistry()
        ' The offset point is moved right by a third of the host window's width. For example, X =
        ' 100 and width 1200 give a stored left position of 500. Str adds a leading space to the
        ' stored text.
        Dim ScreenPos1 As Point = MilestonesOptionsX.getthepoint(ScreenPos)
        ProjectLeft = ScreenPos1.X + (ProjectWidth / 3)
        ProjectTop = ScreenPos.Y
        Saveregistrysetting("ProjectLeftPos", Str(ProjectLeft))
        Saveregistrysetting("ProjectTopPos", Str(ProjectTop))

        bLastSettings = False
        ' Every load resets "show selected" to 0, so a selected-tasks choice from an earlier
        ' session does not carry over until the drop-down text changes again.
        Saveregistrysetting("showselected", CStr(0))
        SelectedTasks = Getregistrysetting("showselected", "0")

        ' Restores both checkboxes from the values that CHKPpt_Click and LastSettings_Click
        ' persist.
        If Getregistrysetting("projwizppt", "no") = "yes" Then CHKPpt.Checked = 1
        If Getregistrysetting("projwizlast", "no") = "yes" Then
            bLastSettings = True
            LastSettings.Checked = 1

        End If

    End Sub

    ''' <summary>
    ''' Opens the schedule at a fixed path with GetObject, prepares it the same way the refresh and
    ''' import handlers do, then minimizes its window.
    ''' </summary>
    Private Sub ADD_Clickxxx(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)

        Dim activeTasks As MSProject.Tasks = Globals.MilestonesProjectAddIn.Application.Application.ActiveSelection.Tasks

        OBJMilestonesTemp = GetObject("c:\tempmiles\test.mlq")
        OBJMilestonesTemp.activate()
        OBJMilestonesTemp.allcolorsarergb()
        OBJMilestonesTemp.use20columns()

        OBJMilestonesTemp.minimizewindow()

    End Sub


    Private Sub RefreshChart_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles RefreshChart.Click
        Dim filepath As String
        Dim iNumberOpen As Integer
        ' The interface type is stored in the registry so the refresh form can read which mode
        ' started it. It may later be changed to "refreshmulti".
        ProjectInterfaceType = "refresh"
        OBJProject = Globals.MilestonesProjectAddIn.Application.ActiveProject

        Saveregistrysetting("sysfolder", sysfolder)

        ' The check requires the system folder recorded at load to contain "25". On failure it
        ' cleans up and stops before any dialog opens.
        If InStr(sysfolder, "25") < 1 Then
            MsgBox("Milestones Professional 2025 is needed for this add-in.")
            cleanupandend()
            Exit Sub
        End If


        ' Resets the report text before each refresh, so a result from an earlier run is never
        ' shown for this one.
        Saveregistrysetting("refreshreportstring", "Refresh Results: None")

        Saveregistrysetting("ProjectInterfacetype", ProjectInterfaceType)

        OpenFileDialog1.Title = "Select Milestones Schedule to refresh"
        OpenFileDialog1.Filter = "Milestones Professional|*.mlq;*.mlp;*.mlj;*.mlh;*.mlg"
        ' The second Title assignment is the one the dialog shows.
        OpenFileDialog1.Title = "Select a Milestones Professional File"
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            filepath = OpenFileDialog1.FileName
            OBJProject = Globals.MilestonesProjectAddIn.Application.ActiveProject
            ' The refresh page refreshes from this schedule only when its file name is stored.
            Saveregistrysetting("msprojectfilename", OBJProject.FullName)


            OBJMilestonesTemp = GetObject(filepath)
            OBJMilestonesTemp.activate()
            OBJMilestonesTemp.allcolorsarergb()
            OBJMilestonesTemp.use20columns()

            ' With several schedules open, GetObject may leave a different window in front.
            ' Switching by path makes sure the chosen file is the active one.
            Dim vcurrentprojects = OBJMilestonesTemp.GetProjectRefreshList()
            iNumberOpen = OBJMilestonesTemp.GetNumberOfOpenSchedules()

            If iNumberOpen > 1 Then
                OBJMilestonesTemp.SwitchToWindowOfOpenFile(filepath)
            End If

            ' When the returned refresh list is longer than 10 characters, the stored mode changes
            ' from "refresh" to "refreshmulti".
            If Len(vcurrentprojects) > 10 Then
                Saveregistrysetting("ProjectInterfacetype", "refreshmulti")
            End If

            ' The form is reused when one exists. If showing it throws, for example because the
            ' cached instance was closed and disposed, a fresh form replaces it.
            Try
                If FormRefreshScreenx Is Nothing Then FormRefreshScreenx = New FormRefreshScreen
                FormRefreshScreenx.Show()

            Catch ex As Exception
                FormRefreshScreenx = New FormRefreshScreen
                FormRefreshScreenx.Show()
            End Try

        End If


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CreateButton.Click

        If InStr(sysfolder, "25") < 1 Then
            MsgBox("Milestones Professional 2025 is needed for this add-in.")
            cleanupandend()
            Exit Sub
        End If


        ' getallwindows creates the forms lazily on first use. Later clicks reuse the same
        ' FormMainWindowx.
        If FormMainWindowx Is Nothing Then getallwindows()
        FormMainWindowx.Show()
        FormMainWindowx.BringToFront()

        updatepic(FormMainWindowx)

    End Sub

    Private Sub CreateMilestones_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CreateMilestones.Click


        OBJProject = Globals.MilestonesProjectAddIn.Application.ActiveProject

        ' The PowerPoint choice is saved before the version check, so it is stored even when the
        ' handler stops there.
        If CHKPpt.Checked = True Then
            Saveregistrysetting("Powerpoint", "yes")
        Else
            Saveregistrysetting("Powerpoint", "no")
        End If

        If InStr(sysfolder, "25") < 1 Then
            MsgBox("Milestones Professional 2025 is needed for this add-in.")
            cleanupandend()
            Exit Sub
        End If


        ' Lowercases the selection and removes its spaces, so "flag  3" becomes "flag3" and
        ' "selected tasks" becomes "selectedtasks".
        Saveregistrysetting("Selectionflag", LCase(Replace(Whattoshow.Text, " ", "")))

        ' With "last settings" on, no form is shown. The stored custom template, if any, is loaded
        ' into the schedule along with its tags and codes, and HandleFinish builds the chart
        ' directly.
        If LastSettings.Checked = True Then
            WhichMain = "customtemplate"
            Saveregistrysetting("whichmain", WhichMain)

            GetMilestones()

            customptemplatename = Getregistrysetting("currentcustomtemplate", "none")
            If customptemplatename <> "none" Then
                OBJMilestonesTemp.loadfile(customptemplatename)
                GetScheduleTags()
                CurrentCodesGetSet(2)
            End If

            HandleFinish()

        Else
            If FormMainWindowx Is Nothing Then getallwindows()
            ' The choice is copied once the main form exists (an earlier run may have cleared the
            ' pages). Any failure while copying is ignored, and the run goes on.
            Try
                FormMainWindowx.CBFlagged.Text = Whattoshow.Text
            Catch ex As Exception

            End Try
            FormMainWindowx.Show()
            FormMainWindowx.BringToFront()
            updatepic(FormMainWindowx)
        End If

    End Sub

    Private Sub Whattoshow_TextChanged(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Whattoshow.TextChanged

        Dim newwhat As String = Whattoshow.Text
        ' The registry keeps the FixedUpText form of the text. Only values containing "flag" are
        ' kept as the selection flag; all others become "alltasks".
        newwhat = FixedUpText(newwhat)
        Saveregistrysetting("whattoshowproject", newwhat)
        If InStr(newwhat, "flag") > 0 Then
            Saveregistrysetting("Selectionflag", newwhat)
        Else

            Saveregistrysetting("Selectionflag", "alltasks")
        End If

        ' Only the exact text "selectedtasks" turns on selected-task mode. Every other choice
        ' stores 0.
        If newwhat = "selectedtasks" Then
            SelectedTasks = 1
        Else
            SelectedTasks = 0
        End If
        Saveregistrysetting("showselected", SelectedTasks)
    End Sub

    Private Sub CHKPpt_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles CHKPpt.Click
        ' Persisted so Ribbon1_Load can restore the checkbox next session.
        If CHKPpt.Checked = True Then
            Saveregistrysetting("projwizppt", "yes")
        Else
            Saveregistrysetting("projwizppt", "no")
        End If
    End Sub

    Private Sub LastSettings_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles LastSettings.Click
        ' Keeps the registry value and bLastSettings in step. CreateMilestones reads the checkbox
        ' itself, not the flag.
        If LastSettings.Checked = True Then
            Saveregistrysetting("projwizlast", "yes")
            bLastSettings = True

        Else
            Saveregistrysetting("projwizlast", "no")
            bLastSettings = False
        End If

    End Sub

    Private Sub OpenMilestonesChart_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Button1.Click
        Dim filepath As String
        Dim iNumberOpen As Integer

        ' Follows the same steps as RefreshChart, but in "Export" mode. It also records the chosen
        ' file's path and passes the project and schedule objects to the open-schedule form.
        ProjectInterfaceType = "Export"
        OBJProject = Globals.MilestonesProjectAddIn.Application.ActiveProject
        Saveregistrysetting("sysfolder", sysfolder)
        If InStr(sysfolder, "25") < 1 Then
            MsgBox("Milestones Professional 2025 is needed for this add-in.")
            cleanupandend()
            Exit Sub
        End If

        Saveregistrysetting("ProjectInterfacetype", ProjectInterfaceType)


        OpenFileDialog1.Title = "Select Milestones Schedule to import"


        OpenFileDialog1.Filter = "Milestones Professional|*.mlq;*.mlp;*.mlj;*.mlh;*.mlg"
        OpenFileDialog1.Title = "Select a Milestones Professional File"
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            filepath = OpenFileDialog1.FileName
            Saveregistrysetting("Milestonesfilename", filepath)
            MilestonesFileName = filepath
            OBJProject = Globals.MilestonesProjectAddIn.Application.ActiveProject

            OBJMilestonesTemp = GetObject(filepath)
            OBJMilestonesTemp.activate()
            OBJMilestonesTemp.allcolorsarergb()
            OBJMilestonesTemp.use20columns()

            Dim vcurrentprojects = OBJMilestonesTemp.GetProjectRefreshList()
            iNumberOpen = OBJMilestonesTemp.GetNumberOfOpenSchedules()
            If iNumberOpen > 1 Then
                OBJMilestonesTemp.SwitchToWindowOfOpenFile(filepath)
            End If

            If Len(vcurrentprojects) > 10 Then
                Saveregistrysetting("ProjectInterfacetype", "refreshmulti")
            End If
            ' A failure while creating or showing the form is reported in a message box rather
            ' than retried.
            Try
                If FormOpenMilestonesSchedulex Is Nothing Then getallwindows()
                FormOpenMilestonesSchedulex.Showtheform(OBJProject, OBJMilestonesTemp)
            Catch ex As Exception
                MsgBox("The Milestones schedule form could not be shown: " & ex.Message)
            End Try

        End If


    End Sub


    ''' <summary>
    ''' Both the Disposed and Close events run the same cleanup, so closing the ribbon ends the
    ''' add-in's work either way.
    ''' </summary>
    Private Sub Ribbon1_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

        cleanupandend()

    End Sub

    Private Sub Ribbon1_Close(sender As Object, e As EventArgs) Handles Me.Close


        cleanupandend()

    End Sub
End Class
