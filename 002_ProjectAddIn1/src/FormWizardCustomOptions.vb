''' <summary>
''' Wizard page where the user picks the source of the three title lines on the chart object in
''' OBJMilestonesTemp: the template's own titles (option 0), lines typed into the override boxes
''' (option 1), or the project title and subject (option 2). Load reads the saved option, fills the
''' boxes and checks the matching radio button while bCustomOptionsInitialized is False, so the
''' change handlers raised by that setup do nothing. Only after the flag turns True do the radio and
''' text handlers push titles to the object. Updatecustomtitle stores the option and the overrides
''' in the registry, and the Back, Finish and Cancel buttons record the form position before leaving
''' the page.
''' </summary>
Public Class FormWizardCustomOptions
    ReadOnly numitemstodisplay As Integer
    ReadOnly xx As Integer
    ReadOnly nLen As Integer
    ReadOnly nPos As Integer
    ReadOnly lastcustomtemplate As String
    Private newformtoshow As Form

    Private Sub FormCustomOptions_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing the window ends the wizard through cleanupandend, the same call HandleCancel
        ' makes.
        cleanupandend()
    End Sub


    Private Sub FormCustomOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        fnname = "frmcustomoptions_Load"
        MoveTheForm(Me)
        Try
            Dim x As Object
            ' The page can be the first of its branch, before any page has opened the chart.
            If OBJMilestonesTemp Is Nothing Then Call GetMilestones()
            x = OBJMilestonesTemp

            ' Cleared before any control is set, because checking a radio button or assigning a
            ' text box below raises CheckedChanged or TextChanged. The radio handlers and
            ' Updatecustomtitle must exit early until every value is loaded.
            bCustomOptionsInitialized = False

            ' The default "0" means a first run starts on the template option.
            iCustomTitleOption = Getregistrysettinginteger("iCustomTitleOption", "0")

            ' The template's titles are captured before any option overwrites them on the object,
            ' so RBFromTemplate_CheckedChanged can restore them later.
            customtemplatetitleline1 = x.gettitle1
            customtemplatetitleline2 = x.gettitle2
            customtemplatetitleline3 = x.gettitle3

            TBtitle1override.Text = title1override
            TBtitle2override.Text = title2override
            TBtitle3override.Text = title3override

            TBFromProject1.Text = projecttitle
            TBFromProject2.Text = projectsubject


            Select Case iCustomTitleOption
                Case 0 ' custom template
                    RBFromTemplate.Checked = True
                    x.settitle1(customtemplatetitleline1)
                    ' A single space marks a blank template line; here the object keeps what it
                    ' already holds, whereas RBFromTemplate_CheckedChanged sets such a line to an
                    ' empty string.
                    If customtemplatetitleline2 <> " " Then
                        x.settitle2(customtemplatetitleline2)
                    End If
                    If customtemplatetitleline3 <> " " Then
                        x.settitle3(customtemplatetitleline3)
                    End If
                Case 1 ' options set in form and saved
                    RBEntered.Checked = True
                    x.settitle1(TBtitle1override.Text)
                    x.settitle2(TBtitle2override.Text)
                    x.settitle3(TBtitle3override.Text)
                Case 2 ' radio button populated from project transient values
                    RBfromproject.Checked = True
                    x.settitle1(projecttitle)
                    x.settitle2(projectsubject)
                    x.settitle3("")
            End Select
            ' From here on the handlers act; the Updatecustomtitle call below then stores the
            ' loaded option and, for option 1, the non-empty overrides.
            bCustomOptionsInitialized = True
            updatepic(Me)
            Updatecustomtitle()
            x = Nothing
        Catch ex As System.Exception
            Logerrormessage("E1", "frmcustomoptions_Load")
        End Try
    End Sub


    Public Sub Updatecustomtitle()
        fnname = "updatecustomtitle"
        Dim x As Object
        Dim key As String
        Const valueholder As String = ""

        Try
            x = OBJMilestonesTemp
            ' Both guards keep the registry from being written while Load is still filling the
            ' controls or while the page is hidden.
            If Not bCustomOptionsInitialized Then Exit Sub
            fnname = "updatetitle"

            If Not Me.Visible Then Exit Sub

            key = "icustomtitleoption"
            ' The option is saved on each call, yet a radio change alone never reaches this
            ' method, so it is stored on the next text change or by Finish.
            Saveregistrysetting(key, CStr(iCustomTitleOption))

            If (RBEntered.Checked) Then
                ' An empty override is skipped, so the object keeps its previous line and the
                ' registry keeps the last non-empty value; clearing a box does not clear the saved
                ' title.
                If title1override IsNot Nothing And title1override <> "" Then
                    x.settitle1(TBtitle1override.Text)
                    key = "title1override"
                    Saveregistrysetting(key, title1override)
                End If

                If title2override IsNot Nothing And title2override <> "" Then
                    x.settitle2(TBtitle2override.Text)
                    key = "title2override"
                    Saveregistrysetting(key, title2override)
                End If


                If title3override IsNot Nothing And title3override <> "" Then
                    x.settitle3(TBtitle3override.Text)
                    key = "title3override"
                    Saveregistrysetting(key, title3override)
                End If
            ElseIf RBfromproject.Checked Then
                x.settitle1(TBFromProject1.Text)
                x.settitle2(TBFromProject2.Text)
                x.settitle3(valueholder)

            End If
            x = Nothing
        Catch ex As System.Exception
            Logerrormessage("E1", "updatecustomtitle")
        End Try
    End Sub

    Private Sub MainMenuButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Shownewform(FormMainWindowx, Me)
        Me.Hide()
    End Sub

    Private Sub TBtitle1override_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBtitle1override.TextChanged
        ' The shared override is set first because Updatecustomtitle reads it to decide whether to
        ' push and save the line.
        title1override = TBtitle1override.Text
        Updatecustomtitle()

    End Sub

    Private Sub TBtitle2override_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBtitle2override.TextChanged
        title2override = TBtitle2override.Text

        Updatecustomtitle()
    End Sub

    Private Sub HandleNext()
        ' Only coded template types lead on to the custom template page; for any other type the
        ' call does nothing and this page stays shown.
        If Strings.Left(CustomTemplateType, 4) = "code" Then
            Shownewform(FormWizardCustomTemplatex, Me)
        End If
    End Sub

    Private Sub HandleCancel()
        Me.Hide()
        cleanupandend()
    End Sub

    Private Sub HandleBack()
        ' Coded chart types return to the coded main page and every other type returns to the
        ' custom template page; this page is hidden only after the next one is shown.
        Select Case FixedUpText(CustomTemplateType)

            Case "codedpresentationtimeline", "birdsonthewire", "codedganttchart", "codedfinishdates", "dynamicrollup"
                Shownewform(FormWizardCodedMainx, Me)
            Case Else
                Shownewform(FormWizardCustomTemplatex, Me)
        End Select

        Me.Hide()
    End Sub

    Private Sub BACKBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WIZBACKBUTTON.Click
        updateposition(Me)
        HandleBack()
    End Sub

    Private Sub FINISHBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WIZFINISHBUTTON.Click
        updateposition(Me)
        ' Saved here as well because a radio change by itself does not reach Updatecustomtitle.
        Saveregistrysetting("icustomtitleoption", CStr(iCustomTitleOption))
        HandleFinish()
    End Sub

    Private Sub CANCELBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WIZCANCELBUTTON.Click
        updateposition(Me)
        Me.Hide()
        HandleUserCancel()
    End Sub

    Private Sub HELPBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TBtitle3override_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBtitle3override.TextChanged
        title3override = TBtitle3override.Text
        Updatecustomtitle()

    End Sub

    Private Sub RBfromproject_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBfromproject.CheckedChanged
        ' Skips the event raised while Load checks the saved option. Only the newly checked button
        ' acts; the button being unchecked also raises CheckedChanged but falls through.
        If Not bCustomOptionsInitialized Then Exit Sub

        If RBfromproject.Checked Then
            iCustomTitleOption = 2

            ' Uses the shared project values, which Load copied into TBFromProject1 and
            ' TBFromProject2.
            OBJMilestonesTemp.settitle1(projecttitle)
            OBJMilestonesTemp.settitle2(projectsubject)
            OBJMilestonesTemp.settitle3("")
        End If

    End Sub

    Private Sub RBEntered_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBEntered.CheckedChanged
        Dim x As Object
        x = OBJMilestonesTemp

        If Not bCustomOptionsInitialized Then Exit Sub

        If RBEntered.Checked Then
            iCustomTitleOption = 1

            ' The boxes are pushed as they are, empty ones included, unlike Updatecustomtitle,
            ' which skips empty overrides.
            x.settitle1(TBtitle1override.Text)
            x.settitle2(TBtitle2override.Text)
            x.settitle3(TBtitle3override.Text)

        End If
        x = Nothing
    End Sub

    Private Sub RBFromTemplate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBFromTemplate.CheckedChanged
        Dim x As Object
        x = OBJMilestonesTemp
        If Not bCustomOptionsInitialized Then Exit Sub

        If RBFromTemplate.Checked Then
            iCustomTitleOption = 0
            x.settitle1(customtemplatetitleline1)
            ' A single-space template line is turned into an empty title on the object.
            If customtemplatetitleline2 <> " " Then
                x.settitle2(customtemplatetitleline2)
            Else
                x.settitle2("")
            End If
            If customtemplatetitleline3 <> " " Then
                x.settitle3(customtemplatetitleline3)
            Else
                x.settitle3("")
            End If
        End If
        x = Nothing

    End Sub

    Private Sub FormWizardCustomOptions_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus

        ' Refreshes through the shared instance of this page and repositions it with MoveTheForm,
        ' as Load does, whenever focus returns.
        updatepic(FormWizardCustomOptionsx)
        MoveTheForm(Me)
    End Sub

    Private Sub FormWizardCustomOptions_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        formmoved(Me)
    End Sub

    Private Sub FormWizardCustomOptions_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        updatepic(Me)
    End Sub
End Class
