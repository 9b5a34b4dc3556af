''' <summary>
''' Edits up to thirty code definitions, each made of a code string, a title and a colour. Entries 1
''' to 15 live on this form's own controls. Entries 16 to 30 live on the companion form held in
''' FormCodeDefinitions3Morex, which is created whenever it is Nothing. The shared arrays codedcode,
''' codedtitle and codedcolor, indexed 1 to 30, link the controls to the rest of the program:
''' SetcontrolsforCodedDefinition3 copies the arrays into the controls, and
''' GetCodeDefinitions3FromControls copies the controls back, trims the text and calls
''' SaveAllCodeSettingsToRegistry. OK writes back before returning to the coded wizard's main form,
''' while Cancel and closing the form return without reading the controls. Named sets listed in
''' CBListOfSets are saved, retrieved and deleted through FilterGetSetGet and Deletefilter.
''' </summary>
Public Class FormCodeDefinitions3

    ''' <summary>
    ''' Each colour button opens the shared ColorDialog1 and copies the chosen colour into its own
    ''' BackColor only when the user presses OK. Until GetCodeDefinitions3FromControls reads it with
    ''' ToArgb, the button's BackColor is the only place the pick is held, so cancelling the dialog
    ''' keeps the earlier colour. This class handles BTNColor1 to BTNColor15.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor1.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor1.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as BTNColor1. All buttons share one ColorDialog, and it keeps its Color between
    ''' calls, so it opens preset to the colour picked last by any button.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor2.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor2.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Same dialog pattern; only the target button differs.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles BTNColor3.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor3.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles BTNColor4.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor4.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles BTNColor5.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor5.BackColor = ColorDialog1.Color
        End If
    End Sub


    ''' <summary>
    ''' Copies all thirty entries from the controls into the shared arrays and then saves them.
    ''' Slots 16 to 30 are read from FormCodeDefinitions3Morex, which SetcontrolsforCodedDefinition3
    ''' creates during Load, so this method relies on Load having run. Any exception jumps to the
    ''' outer Catch and is logged as E1. In that case the slots already copied keep their new values
    ''' and the registry save is skipped.
    ''' </summary>
    Private Sub GetCodeDefinitions3FromControls()
        Try
            ' The preview flag is raised before any reading, so it is set even if a later step
            ' fails.
            bNeedtoShowPreview = True

            ' ToArgb packs alpha, red, green and blue into one Integer. Opaque white gives -1
            ' (0xFFFFFFFF), and opaque red (255, 0, 0) gives 0xFFFF0000, which is -65536.
            codedcolor(1) = BTNColor1.BackColor.ToArgb
            codedcolor(2) = BTNColor2.BackColor.ToArgb
            codedcolor(3) = BTNColor3.BackColor.ToArgb
            codedcolor(4) = BTNColor4.BackColor.ToArgb
            codedcolor(5) = BTNColor5.BackColor.ToArgb
            codedcolor(6) = BTNColor6.BackColor.ToArgb
            codedcolor(7) = BTNColor7.BackColor.ToArgb
            codedcolor(8) = BTNColor8.BackColor.ToArgb
            codedcolor(9) = BTNColor9.BackColor.ToArgb
            codedcolor(10) = BTNColor10.BackColor.ToArgb
            codedcolor(11) = BTNColor11.BackColor.ToArgb
            codedcolor(12) = BTNColor12.BackColor.ToArgb
            codedcolor(13) = BTNColor13.BackColor.ToArgb
            codedcolor(14) = BTNColor14.BackColor.ToArgb
            codedcolor(15) = BTNColor15.BackColor.ToArgb
            ' Slots 16 to 30 come from the companion form instance. Its controls keep whatever was
            ' typed there for as long as FormCodeDefinitions3Morex refers to the same instance.
            codedcolor(16) = FormCodeDefinitions3Morex.BTNColor16.BackColor.ToArgb
            codedcolor(17) = FormCodeDefinitions3Morex.BTNColor17.BackColor.ToArgb
            codedcolor(18) = FormCodeDefinitions3Morex.BTNColor18.BackColor.ToArgb
            codedcolor(19) = FormCodeDefinitions3Morex.BTNColor19.BackColor.ToArgb
            codedcolor(20) = FormCodeDefinitions3Morex.BTNColor20.BackColor.ToArgb
            codedcolor(21) = FormCodeDefinitions3Morex.BTNColor21.BackColor.ToArgb
            codedcolor(22) = FormCodeDefinitions3Morex.BTNColor22.BackColor.ToArgb
            codedcolor(23) = FormCodeDefinitions3Morex.BTNColor23.BackColor.ToArgb
            codedcolor(24) = FormCodeDefinitions3Morex.BTNColor24.BackColor.ToArgb
            codedcolor(25) = FormCodeDefinitions3Morex.BTNColor25.BackColor.ToArgb
            codedcolor(26) = FormCodeDefinitions3Morex.BTNColor26.BackColor.ToArgb
            codedcolor(27) = FormCodeDefinitions3Morex.BTNColor27.BackColor.ToArgb
            codedcolor(28) = FormCodeDefinitions3Morex.BTNColor28.BackColor.ToArgb
            codedcolor(29) = FormCodeDefinitions3Morex.BTNColor29.BackColor.ToArgb
            codedcolor(30) = FormCodeDefinitions3Morex.BTNColor30.BackColor.ToArgb

            Dim tempx = BTNColor1.BackColor.ToArgb()

            Dim objColor As System.Drawing.Color
            objColor = Nothing
            objColor = System.Drawing.Color.FromArgb(tempx)

            ' Code and title text are copied as typed; the loop below trims them.
            codedcode(1) = TBcodedcode1.Text
            codedcode(2) = TBcodedcode2.Text
            codedcode(3) = TBcodedcode3.Text
            codedcode(4) = TBcodedcode4.Text
            codedcode(5) = TBcodedcode5.Text
            codedcode(6) = TBcodedcode6.Text
            codedcode(7) = TBcodedcode7.Text
            codedcode(8) = TBcodedcode8.Text
            codedcode(9) = TBcodedcode9.Text
            codedcode(10) = TBcodedcode10.Text
            codedcode(11) = TBcodedcode11.Text
            codedcode(12) = TBcodedcode12.Text
            codedcode(13) = TBcodedcode13.Text
            codedcode(14) = TBcodedcode14.Text
            codedcode(15) = TBcodedcode15.Text
            codedcode(16) = FormCodeDefinitions3Morex.TBcodedcode16.Text
            codedcode(17) = FormCodeDefinitions3Morex.TBcodedcode17.Text
            codedcode(18) = FormCodeDefinitions3Morex.TBcodedcode18.Text
            codedcode(19) = FormCodeDefinitions3Morex.TBcodedcode19.Text
            codedcode(20) = FormCodeDefinitions3Morex.TBcodedcode20.Text
            codedcode(21) = FormCodeDefinitions3Morex.TBcodedcode21.Text
            codedcode(22) = FormCodeDefinitions3Morex.TBcodedcode22.Text
            codedcode(23) = FormCodeDefinitions3Morex.TBcodedcode23.Text
            codedcode(24) = FormCodeDefinitions3Morex.TBcodedcode24.Text
            codedcode(25) = FormCodeDefinitions3Morex.TBcodedcode25.Text
            codedcode(26) = FormCodeDefinitions3Morex.TBcodedcode26.Text
            codedcode(27) = FormCodeDefinitions3Morex.TBcodedcode27.Text
            codedcode(28) = FormCodeDefinitions3Morex.TBcodedcode28.Text
            codedcode(29) = FormCodeDefinitions3Morex.TBcodedcode29.Text
            codedcode(30) = FormCodeDefinitions3Morex.TBcodedcode30.Text

            codedtitle(1) = TBcodedtitle1.Text
            codedtitle(2) = TBcodedtitle2.Text
            codedtitle(3) = TBcodedtitle3.Text
            codedtitle(4) = TBcodedtitle4.Text
            codedtitle(5) = TBcodedtitle5.Text
            codedtitle(6) = TBcodedtitle6.Text
            codedtitle(7) = TBcodedtitle7.Text
            codedtitle(8) = TBcodedtitle8.Text
            codedtitle(9) = TBcodedtitle9.Text
            codedtitle(10) = TBcodedtitle10.Text
            codedtitle(11) = TBcodedtitle11.Text
            codedtitle(12) = TBcodedtitle12.Text
            codedtitle(13) = TBcodedtitle13.Text
            codedtitle(14) = TBcodedtitle14.Text
            codedtitle(15) = TBcodedtitle15.Text
            codedtitle(16) = FormCodeDefinitions3Morex.TBcodedtitle16.Text
            codedtitle(17) = FormCodeDefinitions3Morex.TBcodedtitle17.Text
            codedtitle(18) = FormCodeDefinitions3Morex.TBcodedtitle18.Text
            codedtitle(19) = FormCodeDefinitions3Morex.TBcodedtitle19.Text
            codedtitle(20) = FormCodeDefinitions3Morex.TBcodedtitle20.Text
            codedtitle(21) = FormCodeDefinitions3Morex.TBcodedtitle21.Text
            codedtitle(22) = FormCodeDefinitions3Morex.TBcodedtitle22.Text
            codedtitle(23) = FormCodeDefinitions3Morex.TBcodedtitle23.Text
            codedtitle(24) = FormCodeDefinitions3Morex.TBcodedtitle24.Text
            codedtitle(25) = FormCodeDefinitions3Morex.TBcodedtitle25.Text
            codedtitle(26) = FormCodeDefinitions3Morex.TBcodedtitle26.Text
            codedtitle(27) = FormCodeDefinitions3Morex.TBcodedtitle27.Text
            codedtitle(28) = FormCodeDefinitions3Morex.TBcodedtitle28.Text
            codedtitle(29) = FormCodeDefinitions3Morex.TBcodedtitle29.Text
            codedtitle(30) = FormCodeDefinitions3Morex.TBcodedtitle30.Text
            Try

                ' Trim$ strips leading and trailing spaces only, so "  A1 " is stored as "A1" and
                ' "A 1" keeps its inner space. The inner Try swallows errors, so a failure here
                ' still lets the registry save run.
                For i = 1 To 30
                    codedtitle(i) = Trim$(codedtitle(i))
                    codedcode(i) = Trim$(codedcode(i))
                Next
            Catch ex As Exception
            End Try

            ' The save comes after trimming, so the registry receives the trimmed strings.
            SaveAllCodeSettingsToRegistry()

        Catch ex As Exception
            ' The label passed to the log names this step, so errors can be told apart from the E1
            ' logged by SetcontrolsforCodedDefinition3.
            Call Logerrormessage("E1", "savesettingsforcodedoptions")
        End Try
    End Sub
    ''' <summary>
    ''' The controls are copied back and saved first. Only then do the two CurrentCodesGetSet calls
    ''' run (argument 2, then 1), so they see the edited arrays. Load calls CurrentCodesGetSet(1)
    ''' alone.
    ''' </summary>
    Private Sub HandleOK()
        fnname = "frmCsodedOptions_OK"

        GetCodeDefinitions3FromControls()

        CurrentCodesGetSet(2)
        CurrentCodesGetSet(1)

        ' The wizard main form is created only when FormWizardCodedMainx is Nothing and is reused
        ' afterwards. Shownewform receives this form as its second argument.
        If FormWizardCodedMainx Is Nothing Then FormWizardCodedMainx = New FormWizardCodedMain()
        Shownewform(FormWizardCodedMainx, Me)

    End Sub

    ''' <summary>
    ''' Load runs in this order: position the form, fill the dialog's custom colours, load the list
    ''' of saved sets, load the current set into the arrays, and copy the arrays into the controls.
    ''' The arrays must be filled before SetcontrolsforCodedDefinition3 runs, or the controls show
    ''' stale values.
    ''' </summary>
    Private Sub FormCodedOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Dim crr(33) gives indices 0 to 33, thirty-four Integers all starting at 0. The loop
        ' fills 1 to 25, so 0 and 26 to 33 stay 0, and milestone colours 16 to 25 are read but
        ' then dropped by the Take.
        Dim crr(33) As Integer
        Call MoveTheForm(Me)

        With OBJMilestonesTemp
            For i = 1 To 25
                crr(i) = .getMilestonesColor(i)
            Next
        End With

        ' The dialog keeps at most 16 custom colours and reads them as 0x00BBGGRR. Only crr(0),
        ' left at 0, and milestone colours 1 to 15 reach it; Mono's dialog refuses a longer array.
        ColorDialog1.CustomColors = crr.Take(16).ToArray()

        ' GetListOfCodedSets comes before SetcontrolsforCodedDefinition3 because that method
        ' rebuilds CBListOfSets from ListOfCodedSets.
        Call GetListOfCodedSavedSets()

        Call CurrentCodesGetSet(1)
        Call SetcontrolsforCodedDefinition3()

        ' The flag is set last, only after every earlier step in Load has finished.
        bCodedOptionsInitialized = True
    End Sub

    ''' <summary>
    ''' Copies the shared arrays into the controls of both forms, the inverse of
    ''' GetCodeDefinitions3FromControls. It creates the companion form first if needed, so slots 16
    ''' to 30 always have controls to write to. Text and colours sit in separate Try blocks, logged
    ''' as E1 and E2, so a failure in the text part still lets the colours load. The set list is
    ''' then rebuilt outside both blocks.
    ''' </summary>
    Private Sub SetcontrolsforCodedDefinition3()
        Try
            If FormCodeDefinitions3Morex Is Nothing Then FormCodeDefinitions3Morex = New FormCodeDefinitions3More()

            ' Assigning Nothing to a TextBox's Text leaves it empty, so an unset array slot shows
            ' as a blank box.
            TBcodedcode1.Text = codedcode(1)
            TBcodedcode2.Text = codedcode(2)
            TBcodedcode3.Text = codedcode(3)
            TBcodedcode4.Text = codedcode(4)
            TBcodedcode5.Text = codedcode(5)
            TBcodedcode6.Text = codedcode(6)
            TBcodedcode7.Text = codedcode(7)
            TBcodedcode8.Text = codedcode(8)
            TBcodedcode9.Text = codedcode(9)
            TBcodedcode10.Text = codedcode(10)
            TBcodedcode11.Text = codedcode(11)
            TBcodedcode12.Text = codedcode(12)
            TBcodedcode13.Text = codedcode(13)
            TBcodedcode14.Text = codedcode(14)
            TBcodedcode15.Text = codedcode(15)
            FormCodeDefinitions3Morex.TBcodedcode16.Text = codedcode(16)
            FormCodeDefinitions3Morex.TBcodedcode17.Text = codedcode(17)
            FormCodeDefinitions3Morex.TBcodedcode18.Text = codedcode(18)
            FormCodeDefinitions3Morex.TBcodedcode19.Text = codedcode(19)
            FormCodeDefinitions3Morex.TBcodedcode20.Text = codedcode(20)
            FormCodeDefinitions3Morex.TBcodedcode21.Text = codedcode(21)
            FormCodeDefinitions3Morex.TBcodedcode22.Text = codedcode(22)
            FormCodeDefinitions3Morex.TBcodedcode23.Text = codedcode(23)
            FormCodeDefinitions3Morex.TBcodedcode24.Text = codedcode(24)
            FormCodeDefinitions3Morex.TBcodedcode25.Text = codedcode(25)
            FormCodeDefinitions3Morex.TBcodedcode26.Text = codedcode(26)
            FormCodeDefinitions3Morex.TBcodedcode27.Text = codedcode(27)
            FormCodeDefinitions3Morex.TBcodedcode28.Text = codedcode(28)
            FormCodeDefinitions3Morex.TBcodedcode29.Text = codedcode(29)
            FormCodeDefinitions3Morex.TBcodedcode30.Text = codedcode(30)

            TBcodedtitle1.Text = codedtitle(1)
            TBcodedtitle2.Text = codedtitle(2)
            TBcodedtitle3.Text = codedtitle(3)
            TBcodedtitle4.Text = codedtitle(4)
            TBcodedtitle5.Text = codedtitle(5)
            TBcodedtitle6.Text = codedtitle(6)
            TBcodedtitle7.Text = codedtitle(7)
            TBcodedtitle8.Text = codedtitle(8)
            TBcodedtitle9.Text = codedtitle(9)
            TBcodedtitle10.Text = codedtitle(10)
            TBcodedtitle11.Text = codedtitle(11)
            TBcodedtitle12.Text = codedtitle(12)
            TBcodedtitle13.Text = codedtitle(13)
            TBcodedtitle14.Text = codedtitle(14)
            TBcodedtitle15.Text = codedtitle(15)
            FormCodeDefinitions3Morex.TBcodedtitle16.Text = codedtitle(16)
            FormCodeDefinitions3Morex.TBcodedtitle17.Text = codedtitle(17)
            FormCodeDefinitions3Morex.TBcodedtitle18.Text = codedtitle(18)
            FormCodeDefinitions3Morex.TBcodedtitle19.Text = codedtitle(19)
            FormCodeDefinitions3Morex.TBcodedtitle20.Text = codedtitle(20)
            FormCodeDefinitions3Morex.TBcodedtitle21.Text = codedtitle(21)
            FormCodeDefinitions3Morex.TBcodedtitle22.Text = codedtitle(22)
            FormCodeDefinitions3Morex.TBcodedtitle23.Text = codedtitle(23)
            FormCodeDefinitions3Morex.TBcodedtitle24.Text = codedtitle(24)
            FormCodeDefinitions3Morex.TBcodedtitle25.Text = codedtitle(25)
            FormCodeDefinitions3Morex.TBcodedtitle26.Text = codedtitle(26)
            FormCodeDefinitions3Morex.TBcodedtitle27.Text = codedtitle(27)
            FormCodeDefinitions3Morex.TBcodedtitle28.Text = codedtitle(28)
            FormCodeDefinitions3Morex.TBcodedtitle29.Text = codedtitle(29)
            FormCodeDefinitions3Morex.TBcodedtitle30.Text = codedtitle(30)

        Catch ex As Exception
            Call Logerrormessage("E1", "getcolorsettings")
        End Try

        Try
            ' Color.FromArgb(Integer) unpacks the value that ToArgb produced: -65536 gives opaque
            ' red (A 255, R 255, G 0, B 0). A slot holding 0 gives alpha 0, which is transparent
            ' black.
            BTNColor1.BackColor = Color.FromArgb(codedcolor(1))
            BTNColor2.BackColor = Color.FromArgb(codedcolor(2))
            BTNColor3.BackColor = Color.FromArgb(codedcolor(3))
            BTNColor4.BackColor = Color.FromArgb(codedcolor(4))
            BTNColor5.BackColor = Color.FromArgb(codedcolor(5))
            BTNColor6.BackColor = Color.FromArgb(codedcolor(6))
            BTNColor7.BackColor = Color.FromArgb(codedcolor(7))
            BTNColor8.BackColor = Color.FromArgb(codedcolor(8))
            BTNColor9.BackColor = Color.FromArgb(codedcolor(9))
            BTNColor10.BackColor = Color.FromArgb(codedcolor(10))
            BTNColor11.BackColor = Color.FromArgb(codedcolor(11))
            BTNColor12.BackColor = Color.FromArgb(codedcolor(12))
            BTNColor13.BackColor = Color.FromArgb(codedcolor(13))
            BTNColor14.BackColor = Color.FromArgb(codedcolor(14))
            BTNColor15.BackColor = Color.FromArgb(codedcolor(15))
            FormCodeDefinitions3Morex.BTNColor16.BackColor = Color.FromArgb(codedcolor(16))
            FormCodeDefinitions3Morex.BTNColor17.BackColor = Color.FromArgb(codedcolor(17))
            FormCodeDefinitions3Morex.BTNColor18.BackColor = Color.FromArgb(codedcolor(18))
            FormCodeDefinitions3Morex.BTNColor19.BackColor = Color.FromArgb(codedcolor(19))
            FormCodeDefinitions3Morex.BTNColor20.BackColor = Color.FromArgb(codedcolor(20))
            FormCodeDefinitions3Morex.BTNColor21.BackColor = Color.FromArgb(codedcolor(21))
            FormCodeDefinitions3Morex.BTNColor22.BackColor = Color.FromArgb(codedcolor(22))
            FormCodeDefinitions3Morex.BTNColor23.BackColor = Color.FromArgb(codedcolor(23))
            FormCodeDefinitions3Morex.BTNColor24.BackColor = Color.FromArgb(codedcolor(24))
            FormCodeDefinitions3Morex.BTNColor25.BackColor = Color.FromArgb(codedcolor(25))
            FormCodeDefinitions3Morex.BTNColor26.BackColor = Color.FromArgb(codedcolor(26))
            FormCodeDefinitions3Morex.BTNColor27.BackColor = Color.FromArgb(codedcolor(27))
            FormCodeDefinitions3Morex.BTNColor28.BackColor = Color.FromArgb(codedcolor(28))
            FormCodeDefinitions3Morex.BTNColor29.BackColor = Color.FromArgb(codedcolor(29))
            FormCodeDefinitions3Morex.BTNColor30.BackColor = Color.FromArgb(codedcolor(30))

        Catch ex As Exception
            Call Logerrormessage("E2", "getcolorsettings")
        End Try

        ' The list is cleared first so that repeated calls, such as after Retrieve, do not
        ' duplicate entries. Only ListOfCodedSets(1) to (49) are read. Len returns 0 for both an
        ' empty string and Nothing, so either kind of entry is skipped.
        CBListOfSets.Items.Clear()
        For i = 1 To 49
            If Len(ListOfCodedSets(i)) > 0 Then
                CBListOfSets.Items.Add(ListOfCodedSets(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same dialog pattern as the other colour buttons.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor6.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor6.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Same dialog pattern; only BTNColor7's BackColor is changed.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor7.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor7.BackColor = ColorDialog1.Color

            Dim CompColor As Color = ColorDialog1.Color
            Dim selRed As Byte = CompColor.R
            Dim selBlue As Byte = CompColor.B
            Dim selGreen As Byte = CompColor.G

        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor8.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor8.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor9.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor9.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor10.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor10.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Returns to the wizard main form without reading the controls, so unsaved edits on either
    ''' form are not written back. A Clear already carried out has emptied codedcode and codedtitle
    ''' and written colour keys, and Cancel leaves those changes in place.
    ''' </summary>
    Private Sub HandleCancel()
        If FormWizardCodedMainx Is Nothing Then FormWizardCodedMainx = New FormWizardCodedMain()
        Shownewform(FormWizardCodedMainx, Me)
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor11.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor11.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor12.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor12.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor13.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor13.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor14.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor14.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNColor15.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            BTNColor15.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Showthehelp receives only the form, so the topic is placed in the shared HelpTopicName
    ''' before the call.
    ''' </summary>
    Private Sub HandleHelp()
        'show help
        HelpTopicName = "Microsoft_Project_Import_-_Make_a_swimlane_chart_with_codes.htm"

        Call Showthehelp(Me)

    End Sub

    ''' <summary>
    ''' After confirmation, empties every code and title box on both forms and sets every colour
    ''' button to white. It then writes "0" to each colour key and empties codedcode and codedtitle.
    ''' The codedcolor array itself is not changed here; it takes the white values from the buttons
    ''' the next time GetCodeDefinitions3FromControls runs.
    ''' </summary>
    Private Sub HandleClear()
        'clear all codes, titles and colors
        Dim reply As Integer
        reply = MsgBox("Are you sure you want to clear all codes, colors and text?", MsgBoxStyle.YesNo, "Project to Milestones Wizard")
        ' A YesNo box can only return Yes or No; No leaves the controls, arrays and registry
        ' untouched.
        If reply = vbNo Then
            Exit Sub
        End If

        TBcodedcode1.Text = ""
        TBcodedcode2.Text = ""
        TBcodedcode3.Text = ""
        TBcodedcode4.Text = ""
        TBcodedcode5.Text = ""
        TBcodedcode6.Text = ""
        TBcodedcode7.Text = ""
        TBcodedcode8.Text = ""
        TBcodedcode9.Text = ""
        TBcodedcode10.Text = ""
        TBcodedcode11.Text = ""
        TBcodedcode12.Text = ""
        TBcodedcode13.Text = ""
        TBcodedcode14.Text = ""
        TBcodedcode15.Text = ""
        ' The companion form is created here if needed, so Clear also works before "more codes"
        ' has ever been opened.
        If FormCodeDefinitions3Morex Is Nothing Then FormCodeDefinitions3Morex = New FormCodeDefinitions3More()
        FormCodeDefinitions3Morex.TBcodedcode16.Text = ""
        FormCodeDefinitions3Morex.TBcodedcode17.Text = ""
        FormCodeDefinitions3Morex.TBcodedcode18.Text = ""
        FormCodeDefinitions3Morex.TBcodedcode19.Text = ""
        FormCodeDefinitions3Morex.TBcodedcode20.Text = ""
        FormCodeDefinitions3Morex.TBcodedcode21.Text = ""
        FormCodeDefinitions3Morex.TBcodedcode22.Text = ""
        FormCodeDefinitions3Morex.TBcodedcode23.Text = ""
        FormCodeDefinitions3Morex.TBcodedcode24.Text = ""
        FormCodeDefinitions3Morex.TBcodedcode25.Text = ""
        FormCodeDefinitions3Morex.TBcodedcode26.Text = ""
        FormCodeDefinitions3Morex.TBcodedcode27.Text = ""
        FormCodeDefinitions3Morex.TBcodedcode28.Text = ""
        FormCodeDefinitions3Morex.TBcodedcode29.Text = ""
        FormCodeDefinitions3Morex.TBcodedcode30.Text = ""

        TBcodedtitle1.Text = ""
        TBcodedtitle2.Text = ""
        TBcodedtitle3.Text = ""
        TBcodedtitle4.Text = ""
        TBcodedtitle5.Text = ""
        TBcodedtitle6.Text = ""
        TBcodedtitle7.Text = ""
        TBcodedtitle8.Text = ""
        TBcodedtitle9.Text = ""
        TBcodedtitle10.Text = ""
        TBcodedtitle11.Text = ""
        TBcodedtitle12.Text = ""
        TBcodedtitle13.Text = ""
        TBcodedtitle14.Text = ""
        TBcodedtitle15.Text = ""
        FormCodeDefinitions3Morex.TBcodedtitle16.Text = ""
        FormCodeDefinitions3Morex.TBcodedtitle17.Text = ""
        FormCodeDefinitions3Morex.TBcodedtitle18.Text = ""
        FormCodeDefinitions3Morex.TBcodedtitle19.Text = ""
        FormCodeDefinitions3Morex.TBcodedtitle20.Text = ""
        FormCodeDefinitions3Morex.TBcodedtitle21.Text = ""
        FormCodeDefinitions3Morex.TBcodedtitle22.Text = ""
        FormCodeDefinitions3Morex.TBcodedtitle23.Text = ""
        FormCodeDefinitions3Morex.TBcodedtitle24.Text = ""
        FormCodeDefinitions3Morex.TBcodedtitle25.Text = ""
        FormCodeDefinitions3Morex.TBcodedtitle26.Text = ""
        FormCodeDefinitions3Morex.TBcodedtitle27.Text = ""
        FormCodeDefinitions3Morex.TBcodedtitle28.Text = ""
        FormCodeDefinitions3Morex.TBcodedtitle29.Text = ""
        FormCodeDefinitions3Morex.TBcodedtitle30.Text = ""

        Dim SubKeyName As String
        SubKeyName = ""

        Try
            ' Color.FromArgb with three components sets alpha to 255, so each reset button gets
            ' opaque white. A later ToArgb then stores -1.
            BTNColor1.BackColor = Color.FromArgb(255, 255, 255)
            BTNColor2.BackColor = Color.FromArgb(255, 255, 255)
            BTNColor3.BackColor = Color.FromArgb(255, 255, 255)
            BTNColor4.BackColor = Color.FromArgb(255, 255, 255)
            BTNColor5.BackColor = Color.FromArgb(255, 255, 255)
            BTNColor6.BackColor = Color.FromArgb(255, 255, 255)
            BTNColor7.BackColor = Color.FromArgb(255, 255, 255)
            BTNColor8.BackColor = Color.FromArgb(255, 255, 255)
            BTNColor9.BackColor = Color.FromArgb(255, 255, 255)
            BTNColor10.BackColor = Color.FromArgb(255, 255, 255)
            BTNColor11.BackColor = Color.FromArgb(255, 255, 255)
            BTNColor12.BackColor = Color.FromArgb(255, 255, 255)
            BTNColor13.BackColor = Color.FromArgb(255, 255, 255)
            BTNColor14.BackColor = Color.FromArgb(255, 255, 255)
            BTNColor15.BackColor = Color.FromArgb(255, 255, 255)

            '16 to 30
            FormCodeDefinitions3Morex.BTNColor16.BackColor = Color.FromArgb(255, 255, 255)
            FormCodeDefinitions3Morex.BTNColor17.BackColor = Color.FromArgb(255, 255, 255)
            FormCodeDefinitions3Morex.BTNColor18.BackColor = Color.FromArgb(255, 255, 255)
            FormCodeDefinitions3Morex.BTNColor19.BackColor = Color.FromArgb(255, 255, 255)
            FormCodeDefinitions3Morex.BTNColor20.BackColor = Color.FromArgb(255, 255, 255)
            FormCodeDefinitions3Morex.BTNColor21.BackColor = Color.FromArgb(255, 255, 255)
            FormCodeDefinitions3Morex.BTNColor22.BackColor = Color.FromArgb(255, 255, 255)
            FormCodeDefinitions3Morex.BTNColor23.BackColor = Color.FromArgb(255, 255, 255)
            FormCodeDefinitions3Morex.BTNColor24.BackColor = Color.FromArgb(255, 255, 255)
            FormCodeDefinitions3Morex.BTNColor25.BackColor = Color.FromArgb(255, 255, 255)
            FormCodeDefinitions3Morex.BTNColor26.BackColor = Color.FromArgb(255, 255, 255)
            FormCodeDefinitions3Morex.BTNColor27.BackColor = Color.FromArgb(255, 255, 255)
            FormCodeDefinitions3Morex.BTNColor28.BackColor = Color.FromArgb(255, 255, 255)
            FormCodeDefinitions3Morex.BTNColor29.BackColor = Color.FromArgb(255, 255, 255)
            FormCodeDefinitions3Morex.BTNColor30.BackColor = Color.FromArgb(255, 255, 255)

            ' The keys are "codedcolor1" to "codedcolor30", each given the string "0". The arrays
            ' are emptied in the same pass, so a Cancel right after Clear keeps blank codes and
            ' titles.
            For k = 1 To 30
                tempstring = "codedcolor" & k
                Saveregistrysetting(tempstring, "0")

                codedcode(k) = ""
                codedtitle(k) = ""
            Next k

        Catch ex As Exception
            ' This label differs from the method name; it is the text written to the log for
            ' failures in this block.
            Call Logerrormessage("E2", "frmcodedoptions_Button16_Click")
        End Try


    End Sub

    ''' <summary>
    ''' Saves the current entries under the name in CBListOfSets.Text, which may be typed rather
    ''' than picked from the list. GetCodeDefinitions3FromControls already calls
    ''' SaveAllCodeSettingsToRegistry, so the explicit call below makes it run twice.
    ''' FilterGetSetGet then receives argument 2 together with the set name.
    ''' </summary>
    Private Sub SavecolorSettings_Click(sender As Object, e As EventArgs) Handles BTNSavecolorSettings.Click
        Dim reply As Integer
        reply = MsgBox("Are you sure you want to save these settings as " + CBListOfSets.Text + " ?", MsgBoxStyle.YesNo)
        If reply = vbNo Then

            Exit Sub
        End If
        Call GetCodeDefinitions3FromControls()
        SaveAllCodeSettingsToRegistry()
        FilterGetSetGet(2, CBListOfSets.Text)

    End Sub

    ''' <summary>
    ''' Loads the named set with FilterGetSetGet argument 1 (the save handler passes 2).
    ''' SetcontrolsforCodedDefinition3 then refreshes both forms and rebuilds the list, replacing
    ''' any unsaved entries on the controls.
    ''' </summary>
    Private Sub RetrieveSettings_Click(sender As Object, e As EventArgs) Handles BTNRetrieveSettings.Click
        Dim reply As Integer
        reply = MsgBox("Are you sure you want to discard current settings and retrieve " + CBListOfSets.Text + " ?", MsgBoxStyle.YesNo)
        If reply = vbNo Then
            Exit Sub
        End If

        FilterGetSetGet(1, CBListOfSets.Text)
        Call SetcontrolsforCodedDefinition3()

    End Sub

    ''' <summary>
    ''' The Isstandardset check runs before the confirmation, so a protected set is refused without
    ''' asking.
    ''' </summary>
    Private Sub DeleteSettings_Click(sender As Object, e As EventArgs) Handles BTNDeleteSettings.Click
        If Isstandardset(CBListOfSets.Text) = True Then
            MsgBox("Sets 1-10 can not be deleted")
            Exit Sub
        End If

        Dim msg As Integer
        msg = MsgBox("Are you sure you want to delete the settings for " + CBListOfSets.Text + " ?", MsgBoxStyle.YesNo)
        If msg = vbNo Then
            Exit Sub
        End If
        Dim Sname As String
        ' The name is copied into Sname first, so Deletefilter and the list removal use the same
        ' string. Items.Remove does nothing when no item equals it.
        Sname = CBListOfSets.Text
        Deletefilter(Sname)
        CBListOfSets.Items.Remove(Sname)


    End Sub

    ''' <summary>
    ''' Closing the form runs two handlers, this one and ThisFormClosed.
    ''' </summary>
    Private Sub FormWizardCodedOptions_FormClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        Call cleanupandend()
    End Sub

    ''' <summary>
    ''' The TXT handlers have no Handles clause, so they run only when attached with AddHandler.
    ''' They route to the same Handle methods as the WIZ buttons.
    ''' </summary>
    Private Sub TXTClear_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        HandleClear()
    End Sub

    Private Sub TXTHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        HandleHelp()
    End Sub

    Private Sub TXTCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        HandleCancel()
    End Sub

    ''' <summary>
    ''' Closing the form takes the same path as Cancel and returns to the wizard main form without
    ''' reading the controls back.
    ''' </summary>
    Private Sub ThisFormClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        HandleCancel()

    End Sub

    Private Sub TXTOK_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        HandleOK()
    End Sub

    ''' <summary>
    ''' Shows the companion form for codes 16 to 30. The instance is created only when
    ''' FormCodeDefinitions3Morex is Nothing, so entries typed there survive until
    ''' GetCodeDefinitions3FromControls reads them.
    ''' </summary>
    Private Sub Addmorecodes_Click(sender As Object, e As EventArgs) Handles Addmorecodes.Click
        If FormCodeDefinitions3Morex Is Nothing Then FormCodeDefinitions3Morex = New FormCodeDefinitions3More()
        Shownewform(FormCodeDefinitions3Morex, Me)
    End Sub

    ''' <summary>
    ''' Each WIZ button calls the same Handle method as its TXT counterpart, so both routes behave
    ''' the same.
    ''' </summary>
    Private Sub WIZOKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZOKBUTTON.Click
        HandleOK()

    End Sub

    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        HandleCancel()
    End Sub

    Private Sub WIZCLEARBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCLEARBUTTON.Click
        HandleClear()
    End Sub

    Private Sub WIZHELPBUTTON_Click(sender As Object, e As EventArgs) Handles WIZHELPBUTTON.Click
        HandleHelp()
    End Sub

    ''' <summary>
    ''' MoveTheForm runs each time the form gains focus, as it does at the start of Load.
    ''' </summary>
    Private Sub FormCodeDefinitions3_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        Call MoveTheForm(Me)

    End Sub

    ''' <summary>
    ''' Every move of this form is passed to formmoved.
    ''' </summary>
    Private Sub FormCodeDefinitions3_Move(sender As Object, e As EventArgs) Handles Me.Move
        Call formmoved(Me)

    End Sub
End Class
