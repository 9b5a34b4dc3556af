' Collects the options for appending tasks: either all tasks or only those with a chosen flag
' field, and either adding them at the bottom or adding/merging them on a row given by a numeric
' field. On load, it fills both combo boxes and restores earlier choices from the registry. The
' radio-button handlers enable only the combo box that the current choice uses. Finish checks the
' row field, saves every choice back to the registry and hides the form, while Finish, Cancel and
' closing all show the refresh screen.
Imports MilestonesProjectAddIn
Public Class FormAppendTaskOptions
    ''' <summary>
    ''' After Finish this holds the row field in lowercase with spaces removed, so "Number 12"
    ''' becomes "number12".
    ''' </summary>
    Public AppendSymbologyRowNumberfield As String
    Public AppendFlag As String
    ''' <summary>
    ''' 1 means add or merge on the row named by the row field; 0 means append at the bottom.
    ''' </summary>
    Public iAppendMergeMode As Integer
    ''' <summary>
    ''' 1 means all tasks are appended; 0 means only tasks with the selected flag.
    ''' </summary>
    Public IAppendAllTasks As Integer
    Private Sub BTNCustomize_Click(sender As Object, e As EventArgs) Handles BTNCustomize.Click
        If FormCustomConstructsx Is Nothing Then FormCustomConstructsx = New FormCustomConstructs()
        Shownewform(FormCustomConstructsx, Me)
    End Sub
    ''' <summary>
    ''' The list holds Flag1 to Flag20 and then the enterprise flag names, read from index 1 up to
    ''' nEnterpriseFlagFields.
    ''' </summary>
    Public Sub Addenterprisefieldstoflaglistcontrol()
        Logthis("1", "addenterprisefieldstoflaglist")
        CBFlagged.Items.Clear()
        For i = 1 To 20
            tempstring = "Flag" & Trim(Str(i)) 'add 20 flag fields being Flag1 to Flag20 to the list
            CBFlagged.Items.Add(tempstring)
        Next i
        If nEnterpriseFlagFields > 0 Then
            'add all enterprise flag fields to this list control
            For xx = 1 To nEnterpriseFlagFields
                CBFlagged.Items.Add(EnterpriseFlagFieldNames(xx))
            Next
        End If

        ' A value such as "Flag1" has 5 characters and is kept; any shorter value falls back to
        ' "All tasks". Load then replaces this text with AppendFlag.
        If Len(SelectionFlag) > 4 Then
            CBFlagged.Text = SelectionFlag
        Else
            CBFlagged.Text = "All tasks"
        End If
    End Sub
    Private Sub FormAppendOptions_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If FormRefreshScreenx Is Nothing Then FormRefreshScreenx = New FormRefreshScreen()
        Shownewform(FormRefreshScreenx, Me)
    End Sub
    Private Sub FormAppendOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim tempstring As String
        Addenterprisefieldstoflaglistcontrol()
        AppendFlag = Getregistrysetting("AppendFlag", "Flag 1")
        WizardSymbologyType = Getregistrysetting("wizardsymbologytype", "Gantt bars - current")
        AppendFlag = GetFullUpperCaseText(AppendFlag, AppendFlag)
        CBFlagged.Text = AppendFlag
        Try
            MoveTheForm(Me)
        Catch ex As Exception
            Logerrormessage("E1", "frmAppendOptions_Load")
        End Try
        ' Setting Checked here also fires the CheckedChanged handlers, which set the same Enabled
        ' state.
        IAppendAllTasks = Getregistrysettinginteger("iAppendAllTasks", "1")
        If IAppendAllTasks = 1 Then
            RBAppendAllTasks.Checked = True
            CBFlagged.Enabled = False
        Else
            RBAppendTasksWithFlag.Checked = True
            CBFlagged.Enabled = True
        End If

        iAppendMergeMode = Getregistrysettinginteger("iAppendMergeMode", "0")
        If iAppendMergeMode = 1 Then
            RBAddorMergeonSpecifiedRow.Checked = True
            CBMilestonesRowToAppend.Enabled = True
        Else
            RBAppendAtBottom.Checked = True
            CBMilestonesRowToAppend.Enabled = False
        End If

        ' The row list offers "Number 1" to "Number 30".
        CBMilestonesRowToAppend.Items.Clear()
        AppendSymbologyRowNumberfield = Getregistrysetting("AppendSymbologyRowNumberfield", "number1")
        AppendSymbologyRowNumberfield = GetFullUpperCaseText(AppendSymbologyRowNumberfield, "Number 1")
        codedsymbolsandbarsSymbology = GetFullUpperCaseText(codedsymbolsandbarsSymbology, "Number 2")
        For lngA = 1 To 30
            tempstring = "Number " & CStr(lngA)
            CBMilestonesRowToAppend.Items.Add(tempstring)
        Next lngA

        CBMilestonesRowToAppend.Text = AppendSymbologyRowNumberfield
    End Sub
    Private Sub RbAppendAllTasks_CheckedChanged(sender As Object, e As EventArgs) Handles RBAppendAllTasks.CheckedChanged
        If RBAppendAllTasks.Checked = True Then
            CBFlagged.Enabled = False
        Else
            CBFlagged.Enabled = True
        End If
    End Sub
    Private Sub RBAppendAtBottom_CheckedChanged(sender As Object, e As EventArgs) Handles RBAppendAtBottom.CheckedChanged
        If RBAppendAtBottom.Checked = True Then
            CBMilestonesRowToAppend.Enabled = False
        Else
            CBMilestonesRowToAppend.Enabled = True
        End If
    End Sub
    Private Sub CANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        If FormRefreshScreenx Is Nothing Then FormRefreshScreenx = New FormRefreshScreen()
        Shownewform(FormRefreshScreenx, Me)
    End Sub

    Private Sub FINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click
        If RBAddorMergeonSpecifiedRow.Checked = True Then
            iAppendMergeMode = 1
        Else
            iAppendMergeMode = 0
        End If
        ' The text is lowercased and stripped of spaces, so "None" is rejected and the form stays
        ' open.
        If iAppendMergeMode = 1 And LCase(Replace(CBMilestonesRowToAppend.Text, " ", "")) = "none" Then
            MsgBox("Please select a Microsoft Project field to use for Add/Merge on rows specified.")

        Else

            If FormRefreshScreenx Is Nothing Then FormRefreshScreenx = New FormRefreshScreen()
            Shownewform(FormRefreshScreenx, Me)

            ' The same normalisation used for the "none" check is applied before saving.
            AppendSymbologyRowNumberfield = LCase(Replace(CBMilestonesRowToAppend.Text, " ", ""))
            Saveregistrysetting("AppendSymbologyRowNumberfield", AppendSymbologyRowNumberfield)

            If RBAppendAllTasks.Checked = True Then
                IAppendAllTasks = 1
            Else
                IAppendAllTasks = 0
            End If
            Saveregistrysetting("iAppendAllTasks", CStr(IAppendAllTasks))
            Saveregistrysetting("iAppendMergeMode", CStr(iAppendMergeMode))
            Saveregistrysetting("AppendSymbologyRowNumberfield", AppendSymbologyRowNumberfield)
            Saveregistrysetting("wizardsymbologytype", FixedUpText(WizardSymbologyType))
            ' The registry gets the flag text as shown in the box, while the AppendFlag field gets
            ' the FixedUpText result.
            Saveregistrysetting("AppendFlag", CBFlagged.Text)
            AppendFlag = FixedUpText(CBFlagged.Text)
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' The form is repositioned each time it regains focus, as well as once on load.
    ''' </summary>
    Private Sub FormAppendTaskOptions_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        MoveTheForm(Me)
    End Sub
End Class
