''' <summary>
''' Lets the user choose which milestones column supplies the project name and set three export
''' options before schedules are built. Showtheform fills the name list on
''' FormOpenMilestonesSchedulex from the milestones object's column headings and records in
''' realnames which column each entry came from. The create button maps the choice back through that
''' table, saves the choice and check-box states as registry settings, then calls Makeschedules.
''' Showtheform must run first so that realnames matches the list; cancel hands off to
''' HandleUserCancel and hides the form.
''' </summary>
Public Class FormOpenMilestonesSchedule
    
    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        HandleUserCancel()
        Me.Hide()
    End Sub

    Private Sub CBProjectNameField_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBProjectNameField.SelectedIndexChanged

    End Sub

    Private Sub FormOpenMilestonesSchedule_Load(sender As Object, e As EventArgs) Handles Me.Load
        MoveTheForm(Me)
    End Sub

    ''' <summary>
    ''' Reads all 20 column headings and shows the form; any error is logged under code "1" instead
    ''' of being raised.
    ''' </summary>
    Public Sub Showtheform(objproject, objmilestones1)
        fnname = "showtheform"
        Try

            Dim tempx, tempy, tempz As String
            Dim row As Integer
            Dim myvalue3 As String
            myvalue3 = "ExportmilestonesFileName"
            MilestonesFileName = Getregistrysetting(myvalue3, "")
            ' Resetting the count rebuilds realnames from index 1 on every call, so entries from
            ' an earlier call are overwritten.
            numberofrealentries = 0
            '
            objmilestones1.use20columns       'setting for this app
            FormOpenMilestonesSchedulex.CBProjectNameField.Items.Clear()
            For row = 1 To 20
                tempy = objmilestones1.getcolumnproperty(row, "HeadingLine1")
                tempz = objmilestones1.getcolumnproperty(row, "HeadingLine2")
                '
                tempx = Trim(tempy) & " " & Trim(tempz)
                ' The joined text always holds the separating space, so a length above 1 means at
                ' least one heading line is non-blank; for example, headings only on columns 3 and
                ' 7 give realnames(1)=3 and realnames(2)=7.
                If Len(tempx) > 1 Then
                    numberofrealentries = numberofrealentries + 1
                    realnames(numberofrealentries) = row
                    '
                    FormOpenMilestonesSchedulex.CBProjectNameField.Items.Add(tempx)
                End If
            Next
            '
            FormOpenMilestonesSchedulex.Show()
            '
        Catch exception As System.Exception
            Logerrormessage("1", "showtheform")
        End Try

    End Sub
    Private Sub HandleCreateProjectClick()
        Dim row As Integer
        Dim myvalue1, myvalue2 As String
        Dim iTagforrefresh
        Dim iSetExportPercentComplete
        Dim iBreakupindmilestones
        '
        ' get pick from the dialog - the item the user selected for the project name field (for the Milestones sheet)
        row = CBProjectNameField.SelectedIndex
        Me.Hide()
        ' The list index starts at 0 and realnames at 1, so picking index 1 in that example gives
        ' column 7; with no selection, column 1 is used.
        If row > -1 Then
            Milestonesnamefield = realnames(row + 1)
        Else
            'default
            Milestonesnamefield = 1
        End If
        myvalue1 = "milestonesnamefield"
        myvalue2 = CStr(Milestonesnamefield)
        Saveregistrysetting(myvalue1, myvalue2)
        '
        If Tagforrefresh.Checked Then
            iTagforrefresh = 1
        Else
            iTagforrefresh = 0
        End If
        myvalue2 = "iTagforrefresh"
        myvalue1 = CStr(iTagforrefresh)
        Saveregistrysetting(myvalue2, myvalue1)
        '
        If SetPercentComplete.Checked Then
            iSetExportPercentComplete = 1
        Else
            iSetExportPercentComplete = 0
        End If
        myvalue1 = "iSetExportPercentComplete"
        myvalue2 = CStr(iSetExportPercentComplete)
        Saveregistrysetting(myvalue1, myvalue2)
        '
        If CBBreakUpAllIndMilestones.Checked Then
            iBreakupindmilestones = 1
        Else
            iBreakupindmilestones = 0
        End If
        myvalue2 = "iBreakupindmilestones"
        myvalue1 = CStr(iBreakupindmilestones)
        Saveregistrysetting(myvalue2, myvalue1)
        '
        Makeschedules()
    End Sub


    Private Sub WIZCREATESCHEDBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCREATESCHEDBUTTON.Click
        HandleCreateProjectClick()
    End Sub

    ''' <summary>
    ''' Load and Activated both reposition the form, so it is placed again each time it regains
    ''' focus.
    ''' </summary>
    Private Sub FormOpenMilestonesSchedule_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        MoveTheForm(Me)

    End Sub
End Class
