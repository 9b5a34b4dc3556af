''' <summary>
''' Lets the user define fifteen coded rows, each with a code, a title, a colour and a symbology
''' choice, and keeps them in the shared arrays codedcode, codedtitle, codedcolor and
''' codedsymbology. Data moves two ways: SetControlsForCodeDefinitions1 normalizes the arrays and
''' copies them into the controls, and GetCodeDefinitions1FromControls copies the controls back, so
''' every path that stores values calls the latter first. On load, the list of saved sets and the
''' current set are fetched before the controls are filled. OK calls CurrentCodesGetSet with mode 2,
''' and named sets are retrieved with FilterGetSetGet mode 1 or saved with mode 2. Each colour lives
''' in its button's BackColor and is picked through the one shared ColorDialog1; OK and the "more
''' codes" button hide the form, while closing or cancelling goes through HandleCancel back to the
''' main wizard form.
''' </summary>
Public Class FormCodeDefinitions1
    ''' <summary>
    ''' Each colour button keeps its chosen colour in its own BackColor, and
    ''' GetCodeDefinitions1FromControls later reads it back with ToArgb; cancelling the shared
    ''' ColorDialog1 leaves the previous colour in place.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles BTNColor1.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            BTNColor1.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles BTNColor2.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            BTNColor2.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles BTNColor3.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            BTNColor3.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles BTNColor4.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            BTNColor4.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles BTNColor5.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            BTNColor5.BackColor = ColorDialog1.Color
        End If
    End Sub
    ''' <summary>
    ''' Copies the fifteen rows of controls into indices 1 to 15 of the shared arrays; the save and
    ''' OK handlers run it before storing anything, so the stored set matches the screen.
    ''' </summary>
    Private Sub GetCodeDefinitions1FromControls()
        ' Colours are kept as packed ARGB integers, so opaque red becomes &HFFFF0000, and
        ' Color.FromArgb in SetControlsForCodeDefinitions1 turns that back into the same opaque
        ' red.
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

        Dim x As System.Int32
        x = BTNColor1.BackColor.ToArgb
        Dim z As System.Drawing.Color
        z = Nothing
        z = System.Drawing.Color.FromArgb(x)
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

        ' Because the load handler makes these combos DropDownList, Text is one of the list's
        ' items, or an empty string when nothing is selected; SetControlsForCodeDefinitions1 later
        ' maps an empty value to "Milestone: Finish".
        codedsymbology(1) = CBCodedSymbology1.Text
        codedsymbology(2) = CBCodedSymbology2.Text
        codedsymbology(3) = CBCodedSymbology3.Text
        codedsymbology(4) = CBCodedSymbology4.Text
        codedsymbology(5) = CBCodedSymbology5.Text
        codedsymbology(6) = CBCodedSymbology6.Text
        codedsymbology(7) = CBCodedSymbology7.Text
        codedsymbology(8) = CBCodedSymbology8.Text
        codedsymbology(9) = CBCodedSymbology9.Text
        codedsymbology(10) = CBCodedSymbology10.Text
        codedsymbology(11) = CBCodedSymbology11.Text
        codedsymbology(12) = CBCodedSymbology12.Text
        codedsymbology(13) = CBCodedSymbology13.Text
        codedsymbology(14) = CBCodedSymbology14.Text
        codedsymbology(15) = CBCodedSymbology15.Text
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

        ' Codes and titles are trimmed for indices 1 to 30, so " A1 " is stored as "A1"; the VB
        ' Trim function also turns a Nothing entry into an empty string. An exception inside the
        ' loop is swallowed, and entries after the failing index stay untrimmed.
        Try
            Dim i As Integer
            For i = 1 To 30
                codedtitle(i) = Trim(codedtitle(i))
                codedcode(i) = Trim(codedcode(i))
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Retrieving a named set replaces what is on screen, so the user must confirm first.
    ''' </summary>
    Private Sub BTNRetrieveSettings_Click(sender As Object, e As EventArgs) Handles BTNRetrieveSettings.Click
        Dim x As Int32
        x = MsgBox("Are you sure you want to discard current settings and retrieve " & CBListOfSets.Text & " ?", vbYesNo)
        ' MsgBox returns 7 (vbNo) when the user answers No, and the handler then leaves both the
        ' arrays and the controls alone.
        If x = 7 Then Exit Sub
        ' Mode 1 is the retrieve direction for the set named in CBListOfSets; the save handler
        ' uses mode 2 with the same name.
        FilterGetSetGet(1, CBListOfSets.Text)
        ' Refills the controls from the arrays so the retrieved set appears; without this call the
        ' screen would keep showing the old values.
        SetControlsForCodeDefinitions1()

    End Sub

    Private Sub FormCodedOptionsSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        MoveTheForm(Me)
        ' DropDownList stops free typing, so each symbology combo can only hold one of its list
        ' items.
        CBCodedSymbology1.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology2.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology3.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology4.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology5.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology6.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology7.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology8.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology9.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology10.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology11.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology12.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology13.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology14.DropDownStyle = ComboBoxStyle.DropDownList
        CBCodedSymbology15.DropDownStyle = ComboBoxStyle.DropDownList

        'GET LIST OF SAVED SETS OF CODES AND SYMBOLOGY
        'AND THEN GET CURRENT SET OF CODES SAVED THE LAST TIME WIZARD WAS RUN
        GetListOfCodedSavedSets()
        ' Order matters: CurrentCodesGetSet(1) runs before SetControlsForCodeDefinitions1 copies
        ' the arrays into the controls, so the form opens with the current set.
        CurrentCodesGetSet(1)

        'GET VALUES OF CODES AND SYMBOLOGY SAVED THE LAST TIME WIZARD WAS RUN
        SetControlsForCodeDefinitions1()
        ' Set only after the controls are filled, so it stays False if any earlier step throws out
        ' of the handler.
        bCodedOptionsSelectInitialized = True
        Exit Sub

    End Sub

    ''' <summary>
    ''' Normalizes the symbology names for indices 1 to 30, then copies indices 1 to 15 of the
    ''' arrays into the colour buttons, text boxes and combos.
    ''' </summary>
    Public Sub SetControlsForCodeDefinitions1()
        Dim i As Integer
        For i = 1 To 30
            'if old symbology is saved, update it to work with current options
            If codedsymbology(i) = "Milestone: Finish(F)" Then
                codedsymbology(i) = "Milestone: Finish"
            End If
            If codedsymbology(i) = "Milestone: Start(S)" Then
                codedsymbology(i) = "Milestone: Start"
            End If
            If codedsymbology(i) = "Bar: Start(S) + Finish(F)" Then
                codedsymbology(i) = "Bar: Start + Finish"
            End If
            ' Only the three recognized names pass unchanged; anything else, including an empty
            ' string or Nothing, becomes "Milestone: Finish", so each combo receives one of three
            ' values.
            Select Case codedsymbology(i)
                Case "Milestone: Finish"

                Case "Milestone: Start"

                Case "Bar: Start + Finish"

                Case Else
                    codedsymbology(i) = "Milestone: Finish"
            End Select

        Next

        ' Color.FromArgb(Int32) uses all four bytes of the stored value, alpha included, so a
        ' stored 0 gives fully transparent black.
        Try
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


            CBCodedSymbology1.Text = codedsymbology(1)
            CBCodedSymbology2.Text = codedsymbology(2)
            CBCodedSymbology3.Text = codedsymbology(3)
            CBCodedSymbology4.Text = codedsymbology(4)
            CBCodedSymbology5.Text = codedsymbology(5)
            CBCodedSymbology6.Text = codedsymbology(6)
            CBCodedSymbology7.Text = codedsymbology(7)
            CBCodedSymbology8.Text = codedsymbology(8)
            CBCodedSymbology9.Text = codedsymbology(9)
            CBCodedSymbology10.Text = codedsymbology(10)
            CBCodedSymbology11.Text = codedsymbology(11)
            CBCodedSymbology12.Text = codedsymbology(12)
            CBCodedSymbology13.Text = codedsymbology(13)
            CBCodedSymbology14.Text = codedsymbology(14)
            CBCodedSymbology15.Text = codedsymbology(15)


        Catch ex As System.Exception

            ' Any exception in the block stops the remaining assignments and is logged under "E1";
            ' controls after the failing one keep their previous contents.
            Logerrormessage("E1", "getcolorsettingsselect")

        End Try

        ' After the controls are filled, the saved-set list and the current set are fetched again;
        ' on load, this means both calls run twice.
        GetListOfCodedSavedSets()
        CurrentCodesGetSet(1)

    End Sub

    Private Sub BTNColor6_Click(sender As Object, e As EventArgs) Handles BTNColor6.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            BTNColor6.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' However the form is closed, it ends in HandleCancel, which shows the main wizard form. OK
    ''' and "more codes" use Hide instead, which does not raise FormClosed.
    ''' </summary>
    Private Sub ThisFormClosed(sender As Object, e As EventArgs) Handles MyBase.FormClosed
        HandleCancel()
    End Sub

    Private Sub BTNColor7_Click(sender As Object, e As EventArgs) Handles BTNColor7.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            BTNColor7.BackColor = ColorDialog1.Color

            Dim SelectedColor As System.Drawing.Color = ColorDialog1.Color
            Dim iRed, iGreen, iBlue As Byte
            iRed = SelectedColor.R
            iBlue = SelectedColor.B
            iGreen = SelectedColor.G

        End If

    End Sub

    Private Sub BTNColor8_Click(sender As Object, e As EventArgs) Handles BTNColor8.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            BTNColor8.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor9_Click(sender As Object, e As EventArgs) Handles BTNColor9.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            BTNColor9.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor10_Click(sender As Object, e As EventArgs) Handles BTNColor10.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            BTNColor10.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor11_Click(sender As Object, e As EventArgs) Handles BTNColor11.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            BTNColor11.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor12_Click(sender As Object, e As EventArgs) Handles BTNColor12.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            BTNColor12.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor13_Click(sender As Object, e As EventArgs) Handles BTNColor13.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            BTNColor13.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub BTNColor14_Click(sender As Object, e As EventArgs) Handles BTNColor14.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            BTNColor14.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles BTNColor15.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            BTNColor15.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Repeats the clearing steps of HandleClear. The colour reset here builds each value with the
    ''' VB RGB function, a single integer that Color.FromArgb reads as packed ARGB.
    ''' </summary>
    Private Sub BTNClear_Click(sender As Object, e As EventArgs)
        'Perform clear function
        Dim x As Integer
        x = MsgBox("Are you sure you want to clear all codes, colors and text?", vbYesNo, "Project to Milestones Wizard")
        If x = 7 Then Exit Sub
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

        Dim mysetting As String
        mysetting = ""

        Dim i As Int32
        For i = 1 To 30
            Saveregistrysetting("codedcode" & i, mysetting)
            Saveregistrysetting("codedtitle" & i, mysetting)
        Next

        BTNColor1.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor2.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor3.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor4.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor5.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor6.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor7.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor8.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor9.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor10.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor11.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor12.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor13.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor14.BackColor = Color.FromArgb(RGB(255, 255, 255))
        BTNColor15.BackColor = Color.FromArgb(RGB(255, 255, 255))

        For i = 1 To 30
            tempstring = "codedcolor" & i
            Saveregistrysetting(tempstring, "0")

            codedcode(i) = ""
            codedtitle(i) = ""

        Next

    End Sub
    ''' <summary>
    ''' GetCodeDefinitions1FromControls must run before FilterGetSetGet(2); reversing them would
    ''' store the arrays as they were at the last load or retrieve, not what is on screen.
    ''' </summary>
    Private Sub BTNSavecolorSettings_Click(sender As Object, e As EventArgs) Handles BTNSavecolorSettings.Click

        'make sure we can save these settings

        Dim x As Int32
        x = MsgBox("Are you sure you want to save these settings as " & CBListOfSets.Text & " ?", vbYesNo)
        If x = 7 Then Exit Sub

        GetCodeDefinitions1FromControls()
        FilterGetSetGet(2, CBListOfSets.Text)

    End Sub

    Private Sub BTNDeleteSettings_Click(sender As Object, e As EventArgs) Handles BTNDeleteSettings.Click
        Dim x As Int32
        Dim mylist As String

        ' Isstandardset marks the built-in sets; for those, the handler shows a message and stops
        ' before asking for confirmation.
        If Isstandardset(CBListOfSets.Text) Then
            MsgBox("Sets 1-10 can not be deleted")
            Exit Sub
        End If


        x = MsgBox("Are you sure you want to save these settings as " & CBListOfSets.Text & " ?", vbYesNo)
        If x = 7 Then Exit Sub
        mylist = CBListOfSets.Text
    End Sub

    ''' <summary>
    ''' The second form is created once and reused. This form is hidden rather than closed, so
    ''' FormClosed does not fire, HandleCancel is not triggered, and the controls keep their values
    ''' for when the user returns.
    ''' </summary>
    Private Sub Addmorecodes_Click(sender As Object, e As EventArgs) Handles Addmorecodes.Click
        If FormCodeDefinitions1Morex Is Nothing Then FormCodeDefinitions1Morex = New FormCodeDefinitions1More

        FormCodeDefinitions1Morex.Show()
        Me.Hide()

    End Sub
    ''' <summary>
    ''' Creates the main wizard form on first use, then hands over to it through Shownewform. The
    ''' cancel button and closing both land here, and the controls are not copied into the arrays on
    ''' this path, so edits made since the last OK or save are not kept in them.
    ''' </summary>
    Private Sub HandleCancel()
        If FormWizardCodedMainx Is Nothing Then FormWizardCodedMainx = New FormWizardCodedMain

        Call Shownewform(FormWizardCodedMainx, Me)


    End Sub
    ''' <summary>
    ''' Clears codes, titles and colours on screen, in the registry and in the codedcode and
    ''' codedtitle arrays, after a Yes/No confirmation (7 means No). Symbology combos and the
    ''' codedsymbology array are left untouched.
    ''' </summary>
    Public Sub HandleClear()


        'Perform clear function
        Dim x As Integer
        x = MsgBox("Are you sure you want to clear all codes, colors and text?", vbYesNo, "Project to Milestones Wizard")
        If x = 7 Then Exit Sub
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

        Dim mysetting As String
        mysetting = ""

        Dim i As Int32
        ' Registry keys "codedcode1" to "codedcode30" and "codedtitle1" to "codedtitle30" are set
        ' to empty strings, which covers indices beyond the fifteen rows shown on this form.
        For i = 1 To 30
            Saveregistrysetting("codedcode" & i, mysetting)
            Saveregistrysetting("codedtitle" & i, mysetting)
        Next

        ' The three-argument FromArgb overload takes red, green and blue with alpha 255, so each
        ' button becomes opaque white.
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

        ' Colour keys "codedcolor1" to "codedcolor30" are written as "0", and the code and title
        ' arrays are blanked. The codedcolor array is not reset here; on OK, the white button
        ' colours are what GetCodeDefinitions1FromControls reads back.
        For i = 1 To 30
            tempstring = "codedcolor" & i
            Saveregistrysetting(tempstring, "0")

            codedcode(i) = ""
            codedtitle(i) = ""

        Next

    End Sub
    Private Sub WIZCLEARBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCLEARBUTTON.Click
        HandleClear()


    End Sub

    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        HandleCancel()
    End Sub
    ''' <summary>
    ''' Copies the controls into the arrays and then calls CurrentCodesGetSet with mode 2, the
    ''' counterpart of the mode 1 call made on load. The form is hidden rather than closed, so
    ''' HandleCancel does not run, and the main wizard form is shown directly.
    ''' </summary>
    Private Sub WIZOKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZOKBUTTON.Click
        GetCodeDefinitions1FromControls()

        CurrentCodesGetSet(2)

        Me.Hide()
        FormWizardCodedMainx.Show()


    End Sub

    ''' <summary>
    ''' Gaining focus repositions the form with the same MoveTheForm call used on load, and every
    ''' move is passed on to formmoved.
    ''' </summary>
    Private Sub FormCodeDefinitions1_GotFocus(sender As Object, e As EventArgs) Handles MyBase.GotFocus
        Call MoveTheForm(Me)

    End Sub

    Private Sub FormCodeDefinitions1_Move(sender As Object, e As EventArgs) Handles MyBase.Move
        formmoved(Me)
    End Sub

End Class
