' Loads one coded-definition set from shared arrays into this form and its companion form
' FormCodeDefinitions2Morex, and lets the user save, retrieve or accept the settings. Rows 1 to 15
' are shown on this form's controls and rows 16 to 30 on the companion form's matching controls,
' so both forms together show one 30-row set. SetControlsForCodeDefinition2 only reads the arrays
' (apart from rewriting symbology labels), while GetValuesFromForm runs before any save or OK step
' so that the arrays hold the user's edits. codedformname is set before each FilterGetSetGet call
' so that call sees which form it is working for.
Imports System.Windows.Forms
Partial Public Class FormCodeDefinitions2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies each per-row array into its controls in a fixed order: code text, symbology, toolbox
    ''' row, milestones row, preview picture, then the list of saved set names. All of it sits in
    ''' one Try, so the first exception stops every later assignment. For example, an UpDown value
    ''' outside its Minimum to Maximum range, or a missing bitmap file, leaves the remaining rows
    ''' and the set list as they were, and only a log entry is written.
    ''' </summary>
    Private Sub SetControlsForCodeDefinition2()
        ' Records a name in the shared fnname variable before any of the work runs.
        fnname = "getcodeselect2codesettings"
        Try
            ' VB Trim strips leading and trailing spaces, and it turns a Nothing entry into an
            ' empty string rather than failing.
            TBcodedcode1.Text = Microsoft.VisualBasic.Trim(codedcode(1))
            TBcodedcode2.Text = Microsoft.VisualBasic.Trim(codedcode(2))
            TBcodedcode3.Text = Microsoft.VisualBasic.Trim(codedcode(3))
            TBcodedcode4.Text = Microsoft.VisualBasic.Trim(codedcode(4))
            TBcodedcode5.Text = Microsoft.VisualBasic.Trim(codedcode(5))
            TBcodedcode6.Text = Microsoft.VisualBasic.Trim(codedcode(6))
            TBcodedcode7.Text = Microsoft.VisualBasic.Trim(codedcode(7))
            TBcodedcode8.Text = Microsoft.VisualBasic.Trim(codedcode(8))
            TBcodedcode9.Text = Microsoft.VisualBasic.Trim(codedcode(9))
            TBcodedcode10.Text = Microsoft.VisualBasic.Trim(codedcode(10))
            TBcodedcode11.Text = Microsoft.VisualBasic.Trim(codedcode(11))
            TBcodedcode12.Text = Microsoft.VisualBasic.Trim(codedcode(12))
            TBcodedcode13.Text = Microsoft.VisualBasic.Trim(codedcode(13))
            TBcodedcode14.Text = Microsoft.VisualBasic.Trim(codedcode(14))
            TBcodedcode15.Text = Microsoft.VisualBasic.Trim(codedcode(15))
            ' Rows 16 to 30 go to the companion form, which must already exist, because
            ' FormCodeDefinitions2Morex is referenced directly here.
            FormCodeDefinitions2Morex.TBcodedcode16.Text = Microsoft.VisualBasic.Trim(codedcode(16))
            FormCodeDefinitions2Morex.TBcodedcode17.Text = Microsoft.VisualBasic.Trim(codedcode(17))
            FormCodeDefinitions2Morex.TBcodedcode18.Text = Microsoft.VisualBasic.Trim(codedcode(18))
            FormCodeDefinitions2Morex.TBcodedcode19.Text = Microsoft.VisualBasic.Trim(codedcode(19))
            FormCodeDefinitions2Morex.TBcodedcode20.Text = Microsoft.VisualBasic.Trim(codedcode(20))
            FormCodeDefinitions2Morex.TBcodedcode21.Text = Microsoft.VisualBasic.Trim(codedcode(21))
            FormCodeDefinitions2Morex.TBcodedcode22.Text = Microsoft.VisualBasic.Trim(codedcode(22))
            FormCodeDefinitions2Morex.TBcodedcode23.Text = Microsoft.VisualBasic.Trim(codedcode(23))
            FormCodeDefinitions2Morex.TBcodedcode24.Text = Microsoft.VisualBasic.Trim(codedcode(24))
            FormCodeDefinitions2Morex.TBcodedcode25.Text = Microsoft.VisualBasic.Trim(codedcode(25))
            FormCodeDefinitions2Morex.TBcodedcode26.Text = Microsoft.VisualBasic.Trim(codedcode(26))
            FormCodeDefinitions2Morex.TBcodedcode27.Text = Microsoft.VisualBasic.Trim(codedcode(27))
            FormCodeDefinitions2Morex.TBcodedcode28.Text = Microsoft.VisualBasic.Trim(codedcode(28))
            FormCodeDefinitions2Morex.TBcodedcode29.Text = Microsoft.VisualBasic.Trim(codedcode(29))
            FormCodeDefinitions2Morex.TBcodedcode30.Text = Microsoft.VisualBasic.Trim(codedcode(30))
            ' Rewrites the labelled forms of the three symbology values in place in the shared
            ' array, so later readers of codedsymbology also see the shorter text. For example,
            ' "Bar: Start(S) + Finish(F)" becomes "Bar: Start + Finish". The finish milestone's
            ' new text keeps a trailing space, and any other value is left unchanged.
            For i = 1 To 30
                If codedsymbology(i) = "Milestone: Finish(F)" Then codedsymbology(i) = "Milestone: Finish "
                If codedsymbology(i) = "Milestone: Start(S)" Then codedsymbology(i) = "Milestone: Start"
                If codedsymbology(i) = "Bar: Start(S) + Finish(F)" Then codedsymbology(i) = "Bar: Start + Finish"
            Next i
            ' Setting Text rather than SelectedIndex shows the stored string even when it does not
            ' match an item in the combo box list.
            CBcodedsymbology1.Text = codedsymbology(1)
            CBcodedsymbology2.Text = codedsymbology(2)
            CBcodedsymbology3.Text = codedsymbology(3)
            CBcodedsymbology4.Text = codedsymbology(4)
            CBcodedsymbology5.Text = codedsymbology(5)
            CBcodedsymbology6.Text = codedsymbology(6)
            CBcodedsymbology7.Text = codedsymbology(7)
            CBcodedsymbology8.Text = codedsymbology(8)
            CBcodedsymbology9.Text = codedsymbology(9)
            CBcodedsymbology10.Text = codedsymbology(10)
            CBcodedsymbology11.Text = codedsymbology(11)
            CBcodedsymbology12.Text = codedsymbology(12)
            CBcodedsymbology13.Text = codedsymbology(13)
            CBcodedsymbology14.Text = codedsymbology(14)
            CBcodedsymbology15.Text = codedsymbology(15)
            FormCodeDefinitions2Morex.CBcodedsymbology16.Text = codedsymbology(16)
            FormCodeDefinitions2Morex.CBcodedsymbology17.Text = codedsymbology(17)
            FormCodeDefinitions2Morex.CBcodedsymbology18.Text = codedsymbology(18)
            FormCodeDefinitions2Morex.CBcodedsymbology19.Text = codedsymbology(19)
            FormCodeDefinitions2Morex.CBcodedsymbology20.Text = codedsymbology(20)
            FormCodeDefinitions2Morex.CBcodedsymbology21.Text = codedsymbology(21)
            FormCodeDefinitions2Morex.CBcodedsymbology22.Text = codedsymbology(22)
            FormCodeDefinitions2Morex.CBcodedsymbology23.Text = codedsymbology(23)
            FormCodeDefinitions2Morex.CBcodedsymbology24.Text = codedsymbology(24)
            FormCodeDefinitions2Morex.CBcodedsymbology25.Text = codedsymbology(25)
            FormCodeDefinitions2Morex.CBcodedsymbology26.Text = codedsymbology(26)
            FormCodeDefinitions2Morex.CBcodedsymbology27.Text = codedsymbology(27)
            FormCodeDefinitions2Morex.CBcodedsymbology28.Text = codedsymbology(28)
            FormCodeDefinitions2Morex.CBcodedsymbology29.Text = codedsymbology(29)
            FormCodeDefinitions2Morex.CBcodedsymbology30.Text = codedsymbology(30)

            ' The UpDown Value property is a Decimal with a bounded range, so each codedtoolboxrow
            ' entry must fall within that control's Minimum and Maximum, or the assignment throws
            ' and the Catch ends the method.
            UPDOWNToolbox1.Value = codedtoolboxrow(1)
            UPDOWNToolbox2.Value = codedtoolboxrow(2)
            UPDOWNToolbox3.Value = codedtoolboxrow(3)
            UPDOWNToolbox4.Value = codedtoolboxrow(4)
            UPDOWNToolbox5.Value = codedtoolboxrow(5)
            UPDOWNToolbox6.Value = codedtoolboxrow(6)
            UPDOWNToolbox7.Value = codedtoolboxrow(7)
            UPDOWNToolbox8.Value = codedtoolboxrow(8)
            UPDOWNToolbox9.Value = codedtoolboxrow(9)
            UPDOWNToolbox10.Value = codedtoolboxrow(10)
            UPDOWNToolbox11.Value = codedtoolboxrow(11)
            UPDOWNToolbox12.Value = codedtoolboxrow(12)
            UPDOWNToolbox13.Value = codedtoolboxrow(13)
            UPDOWNToolbox14.Value = codedtoolboxrow(14)
            UPDOWNToolbox15.Value = codedtoolboxrow(15)
            ' The same toolbox-row assignment as rows 1 to 15, applied to the companion form's
            ' controls for rows 16 to 30.
            FormCodeDefinitions2Morex.UPDOWNToolbox16.Value = codedtoolboxrow(16)
            FormCodeDefinitions2Morex.UPDOWNToolbox17.Value = codedtoolboxrow(17)
            FormCodeDefinitions2Morex.UPDOWNToolbox18.Value = codedtoolboxrow(18)
            FormCodeDefinitions2Morex.UPDOWNToolbox19.Value = codedtoolboxrow(19)
            FormCodeDefinitions2Morex.UPDOWNToolbox20.Value = codedtoolboxrow(20)
            FormCodeDefinitions2Morex.UPDOWNToolbox21.Value = codedtoolboxrow(21)
            FormCodeDefinitions2Morex.UPDOWNToolbox22.Value = codedtoolboxrow(22)
            FormCodeDefinitions2Morex.UPDOWNToolbox23.Value = codedtoolboxrow(23)
            FormCodeDefinitions2Morex.UPDOWNToolbox24.Value = codedtoolboxrow(24)
            FormCodeDefinitions2Morex.UPDOWNToolbox25.Value = codedtoolboxrow(25)
            FormCodeDefinitions2Morex.UPDOWNToolbox26.Value = codedtoolboxrow(26)
            FormCodeDefinitions2Morex.UPDOWNToolbox27.Value = codedtoolboxrow(27)
            FormCodeDefinitions2Morex.UPDOWNToolbox28.Value = codedtoolboxrow(28)
            FormCodeDefinitions2Morex.UPDOWNToolbox29.Value = codedtoolboxrow(29)
            FormCodeDefinitions2Morex.UPDOWNToolbox30.Value = codedtoolboxrow(30)

            ' Milestone row numbers follow the same range rule as the toolbox rows above.
            UPDOWNMilestonesRow1.Value = codedmilestonesrow(1)
            UPDOWNMilestonesRow2.Value = codedmilestonesrow(2)
            UPDOWNMilestonesRow3.Value = codedmilestonesrow(3)
            UPDOWNMilestonesRow4.Value = codedmilestonesrow(4)
            UPDOWNMilestonesRow5.Value = codedmilestonesrow(5)
            UPDOWNMilestonesRow6.Value = codedmilestonesrow(6)
            UPDOWNMilestonesRow7.Value = codedmilestonesrow(7)
            UPDOWNMilestonesRow8.Value = codedmilestonesrow(8)
            UPDOWNMilestonesRow9.Value = codedmilestonesrow(9)
            UPDOWNMilestonesRow10.Value = codedmilestonesrow(10)
            UPDOWNMilestonesRow11.Value = codedmilestonesrow(11)
            UPDOWNMilestonesRow12.Value = codedmilestonesrow(12)
            UPDOWNMilestonesRow13.Value = codedmilestonesrow(13)
            UPDOWNMilestonesRow14.Value = codedmilestonesrow(14)
            UPDOWNMilestonesRow15.Value = codedmilestonesrow(15)
            FormCodeDefinitions2Morex.UPDOWNMilestonesRow16.Value = codedmilestonesrow(16)
            FormCodeDefinitions2Morex.UPDOWNMilestonesRow17.Value = codedmilestonesrow(17)
            FormCodeDefinitions2Morex.UPDOWNMilestonesRow18.Value = codedmilestonesrow(18)
            FormCodeDefinitions2Morex.UPDOWNMilestonesRow19.Value = codedmilestonesrow(19)
            FormCodeDefinitions2Morex.UPDOWNMilestonesRow20.Value = codedmilestonesrow(20)
            FormCodeDefinitions2Morex.UPDOWNMilestonesRow21.Value = codedmilestonesrow(21)
            FormCodeDefinitions2Morex.UPDOWNMilestonesRow22.Value = codedmilestonesrow(22)
            FormCodeDefinitions2Morex.UPDOWNMilestonesRow23.Value = codedmilestonesrow(23)
            FormCodeDefinitions2Morex.UPDOWNMilestonesRow24.Value = codedmilestonesrow(24)
            FormCodeDefinitions2Morex.UPDOWNMilestonesRow25.Value = codedmilestonesrow(25)
            FormCodeDefinitions2Morex.UPDOWNMilestonesRow26.Value = codedmilestonesrow(26)
            FormCodeDefinitions2Morex.UPDOWNMilestonesRow27.Value = codedmilestonesrow(27)
            FormCodeDefinitions2Morex.UPDOWNMilestonesRow28.Value = codedmilestonesrow(28)
            FormCodeDefinitions2Morex.UPDOWNMilestonesRow29.Value = codedmilestonesrow(29)
            FormCodeDefinitions2Morex.UPDOWNMilestonesRow30.Value = codedmilestonesrow(30)

            ' The toolbox row number picks the preview image by indexing into ComboBitmapNames.
            ' For example, if codedtoolboxrow(3) is 5, PICComboRow3 loads the file whose path is
            ' ComboBitmapNames(5). The index must be within that array's bounds, and the file must
            ' exist and be a readable image.
            PICComboRow1.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(1)))
            PICComboRow2.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(2)))
            PICComboRow3.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(3)))
            PICComboRow4.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(4)))
            PICComboRow5.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(5)))
            PICComboRow6.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(6)))
            PICComboRow7.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(7)))
            PICComboRow8.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(8)))
            PICComboRow9.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(9)))
            PICComboRow10.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(10)))
            PICComboRow11.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(11)))
            PICComboRow12.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(12)))
            PICComboRow13.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(13)))
            PICComboRow14.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(14)))
            PICComboRow15.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(15)))
            ' Preview images for rows 16 to 30 are loaded onto the companion form in the same way.
            FormCodeDefinitions2Morex.PICComboRow16.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(16)))
            FormCodeDefinitions2Morex.PICComboRow17.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(17)))
            FormCodeDefinitions2Morex.PICComboRow18.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(18)))
            FormCodeDefinitions2Morex.PICComboRow19.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(19)))
            FormCodeDefinitions2Morex.PICComboRow20.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(20)))
            FormCodeDefinitions2Morex.PICComboRow21.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(21)))
            FormCodeDefinitions2Morex.PICComboRow22.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(22)))
            FormCodeDefinitions2Morex.PICComboRow23.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(23)))
            FormCodeDefinitions2Morex.PICComboRow24.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(24)))
            FormCodeDefinitions2Morex.PICComboRow25.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(25)))
            FormCodeDefinitions2Morex.PICComboRow26.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(26)))
            FormCodeDefinitions2Morex.PICComboRow27.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(27)))
            FormCodeDefinitions2Morex.PICComboRow28.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(28)))
            FormCodeDefinitions2Morex.PICComboRow29.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(29)))
            FormCodeDefinitions2Morex.PICComboRow30.Image = Image.FromFile(ComboBitmapNames(codedtoolboxrow(30)))
            ' Clearing first keeps entries from being duplicated when this method runs again, for
            ' example after a retrieve.
            CBListOfSets.Items.Clear()
            ' Slots 1 to 49 of ListOfCodedSets are scanned, and empty or Nothing names are
            ' skipped, because Len returns 0 for both. The list therefore holds only named sets,
            ' in slot order.
            For i = 1 To 49
                If Len(ListOfCodedSets(i)) > 0 Then
                    CBListOfSets.Items.Add(ListOfCodedSets(i))
                End If
            Next i
        Catch ex As Exception
            ' The exception itself is not passed on, so the caller cannot tell whether every
            ' control was filled.
            Logerrormessage("E1", "Setcontrolsforcodedselect2")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current on-screen values under the name typed or chosen in CBListOfSets, after the
    ''' user confirms.
    ''' </summary>
    Private Sub BTNSavecolorSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNSavecolorSettings.Click
        Dim rats As Integer
        rats = MsgBox("Are you sure you want to save these settings as " & CBListOfSets.Text & " ?", MsgBoxStyle.YesNo)

        ' Answering No leaves both the shared arrays and the stored sets untouched.
        If rats = vbNo Then
            Exit Sub
        End If
        ' Gathering the form values must come first, so the arrays that FilterGetSetGet reads hold
        ' the user's edits rather than the previously loaded values.
        GetValuesFromForm()
        ' codedformname is shared state, so it is set before the call that depends on it.
        codedformname = "frmCodedSelect2"
        Dim x As String
        x = CBListOfSets.Text
        ' Mode 2 is the call made after the form values are gathered, and it is passed the set
        ' name taken from the combo box text.
        FilterGetSetGet(2, x)

    End Sub

    ''' <summary>
    ''' Replaces the current settings with a stored set named in CBListOfSets, after the user
    ''' confirms, and then redisplays it.
    ''' </summary>
    Private Sub BTNRetrieveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNRetrieveSettings.Click
        Dim rats As Integer

        rats = MsgBox("Are you sure you want to discard current settings and retrieve " & CBListOfSets.Text & " ?", MsgBoxStyle.YesNo)
        If rats = vbNo Then
            Exit Sub
        End If
        codedformname = "frmCodedSelect2"
        ' Mode 1 is the call made before the controls are refreshed from the shared arrays. The
        ' name is the combo box text as it stands, whether picked from the list or typed.
        FilterGetSetGet(1, CBListOfSets.Text)
        ' Refreshing afterwards is what makes the retrieved arrays visible. This also rebuilds the
        ' set list and rewrites the symbology labels.
        SetControlsForCodeDefinition2()
    End Sub

    ''' <summary>
    ''' Commits the form's values and moves on to the main coded wizard form.
    ''' </summary>
    Private Sub HandleOK()
        GetValuesFromForm()

        ' Runs after GetValuesFromForm, so CurrentCodesGetSet works from the edited arrays.
        CurrentCodesGetSet(2)
        ' The wizard form is created only on first use and reused afterwards, so its state carries
        ' over between visits.
        If IsNothing(FormWizardCodedMainx) Then
            FormWizardCodedMainx = New FormWizardCodedMain
        End If
        ' Both the target form and this form are passed to Shownewform.
        Shownewform(FormWizardCodedMainx, Me)
    End Sub

End Class
