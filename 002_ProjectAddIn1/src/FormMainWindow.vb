''' <summary>
''' The wizard's first page: which tasks to chart (CBFlagged) and the four ways to make the chart.
''' Each way sets WhichMain, saves it as "whichmain" and shows the first page of its branch; those
''' pages' Back buttons return here.
''' </summary>
Public Class FormMainWindow

    Private Sub FormMainWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MoveTheForm(Me)
        Addenterprisefieldstoflaglist()
        ' The field lists the wizard pages fill their combos from, as the refresh page makes them.
        FieldArrayList = getarraylist()
        Valuesetarraylist = GetValueSetArrayList()
        DateArrayList = GetDatearrayList()
        numberfieldlist = GetNumberArrayList()
    End Sub

    ''' <summary>
    ''' Lists all tasks, selected tasks and flag 1 to flag 20 as the ribbon does, then the
    ''' enterprise flag names at indexes 1 to nEnterpriseFlagFields. The text shown is kept.
    ''' </summary>
    Public Sub Addenterprisefieldstoflaglist()
        Logthis("1", "addenterprisefieldstoflaglist")
        Dim shown As String = CBFlagged.Text
        CBFlagged.Items.Clear()
        CBFlagged.Items.Add("all tasks")
        CBFlagged.Items.Add("selected tasks")
        For i = 1 To 20
            CBFlagged.Items.Add("flag " & Str(i))
        Next i
        If nEnterpriseFlagFields > 0 Then
            'add all enterprise flag fields to this list control
            For xx = 1 To nEnterpriseFlagFields
                CBFlagged.Items.Add(EnterpriseFlagFieldNames(xx))
            Next
        End If
        If Len(shown) > 0 Then
            CBFlagged.Text = shown
        Else
            CBFlagged.Text = "all tasks"
        End If
    End Sub

    ''' <summary>
    ''' Saves the task choice as the ribbon's Make Milestones chart saves it (lowercase, no spaces,
    ''' so "flag  3" is "flag3"), then the branch, and shows the branch's first page.
    ''' </summary>
    Private Sub HandleChoice(ByVal whichchoice As String, ByVal newformname As Form)
        Dim newwhat As String = FixedUpText(CBFlagged.Text)
        Saveregistrysetting("Selectionflag", newwhat)
        If newwhat = "selectedtasks" Then
            Saveregistrysetting("showselected", "1")
        Else
            Saveregistrysetting("showselected", "0")
        End If
        WhichMain = whichchoice
        Saveregistrysetting("whichmain", WhichMain)
        updateposition(Me)
        Shownewform(newformname, Me)
    End Sub

    Private Sub BTNBuiltIn_Click(sender As Object, e As EventArgs) Handles BTNBuiltIn.Click
        If FormWizardChartTypesx Is Nothing Then FormWizardChartTypesx = New FormWizardChartTypes
        HandleChoice("builtin", FormWizardChartTypesx)
    End Sub

    Private Sub BTNWizard_Click(sender As Object, e As EventArgs) Handles BTNWizard.Click
        If FormWizardChooseSymbologyx Is Nothing Then FormWizardChooseSymbologyx = New FormWizardChooseSymbology
        HandleChoice("wizard", FormWizardChooseSymbologyx)
    End Sub

    Private Sub BTNCustomTemplate_Click(sender As Object, e As EventArgs) Handles BTNCustomTemplate.Click
        If FormWizardCustomOptionsx Is Nothing Then FormWizardCustomOptionsx = New FormWizardCustomOptions
        HandleChoice("customtemplate", FormWizardCustomOptionsx)
    End Sub

    Private Sub BTNCoded_Click(sender As Object, e As EventArgs) Handles BTNCoded.Click
        If FormWizardCodedMainx Is Nothing Then FormWizardCodedMainx = New FormWizardCodedMain
        HandleChoice("coded", FormWizardCodedMainx)
    End Sub

    ''' <summary>
    ''' Shows the status page and scans the active project for enterprise fields; its OK saves
    ''' them and refills CBFlagged here.
    ''' </summary>
    Private Sub BTNEnterpriseFields_Click(sender As Object, e As EventArgs) Handles BTNEnterpriseFields.Click
        If FormGetEnterpriseFieldsStatusx Is Nothing Then FormGetEnterpriseFieldsStatusx = New FormGetEnterpriseFieldsStatus
        FormGetEnterpriseFieldsStatusx.Show()
        FormGetEnterpriseFieldsStatusx.BringToFront()
        OBJProject = Globals.MilestonesProjectAddIn.Application.ActiveProject
        GetServerCustomEnterpriseTaskFields(OBJProject)
    End Sub

    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        updateposition(Me)
        Me.Hide()
        HandleUserCancel()
    End Sub

    Private Sub FormMainWindow_Move(sender As Object, e As EventArgs) Handles MyBase.Move
        formmoved(Me)
    End Sub
End Class
