' Moves four parallel 30-slot settings arrays (code text, symbology, milestone row and toolbox
' row) between the registry, this form and the companion FormCodeDefinitions2Morex instance, and
' refreshes row preview images when a toolbox spinner changes. Slots 1 to 15 are held by controls
' on this form and slots 16 to 30 by controls on the companion form. GetValuesFromRegistrySelect2
' fills the arrays from stored settings, substituting defaults, and GetValuesFromForm copies the
' current control contents back into them. The spinner handlers share the Toolbox_Row variable and
' do nothing until bFormCodedSelect2Initialized is true. The arrays and tempstring are shared
' state declared elsewhere in the project.
Option Strict Off
Option Explicit On
Imports ProjectAddIn1.CommonFunctions1

Partial Public Class FormCodeDefinitions2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies all 120 control values into the arrays in one pass, array by array, always using
    ''' indexes 1 to 30, so every array needs an upper bound of at least 30. Index 0 is never
    ''' written. Any exception stops the copy at the failing line. Slots assigned before that point
    ''' keep their new values, and later slots keep whatever they held before.
    ''' </summary>
    Public Sub GetValuesFromForm()

        '   Gets values from form and places into project-level data arrays for persistence

        fnname = "GetValuesFromForm"
        Try

            ' Slots 1 to 15 of each array come from controls on this form instance.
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
            ' Slots 16 to 30 are read through the FormCodeDefinitions2Morex reference. If that
            ' reference is Nothing, the first access throws, so codedcode 16 to 30 and all three
            ' remaining arrays stay as they were and the catch logs the error.
            codedcode(16) = FormCodeDefinitions2Morex.TBcodedcode16.Text
            codedcode(17) = FormCodeDefinitions2Morex.TBcodedcode17.Text
            codedcode(18) = FormCodeDefinitions2Morex.TBcodedcode18.Text
            codedcode(19) = FormCodeDefinitions2Morex.TBcodedcode19.Text
            codedcode(20) = FormCodeDefinitions2Morex.TBcodedcode20.Text
            codedcode(21) = FormCodeDefinitions2Morex.TBcodedcode21.Text
            codedcode(22) = FormCodeDefinitions2Morex.TBcodedcode22.Text
            codedcode(23) = FormCodeDefinitions2Morex.TBcodedcode23.Text
            codedcode(24) = FormCodeDefinitions2Morex.TBcodedcode24.Text
            codedcode(25) = FormCodeDefinitions2Morex.TBcodedcode25.Text
            codedcode(26) = FormCodeDefinitions2Morex.TBcodedcode26.Text
            codedcode(27) = FormCodeDefinitions2Morex.TBcodedcode27.Text
            codedcode(28) = FormCodeDefinitions2Morex.TBcodedcode28.Text
            codedcode(29) = FormCodeDefinitions2Morex.TBcodedcode29.Text
            codedcode(30) = FormCodeDefinitions2Morex.TBcodedcode30.Text

            ' Takes each combo box's Text rather than a selected item, so text typed into the box
            ' is stored as entered. A blank or short entry is stored unchanged here. Only the
            ' registry load replaces short values with a default.
            codedsymbology(1) = CBcodedsymbology1.Text
            codedsymbology(2) = CBcodedsymbology2.Text
            codedsymbology(3) = CBcodedsymbology3.Text
            codedsymbology(4) = CBcodedsymbology4.Text
            codedsymbology(5) = CBcodedsymbology5.Text
            codedsymbology(6) = CBcodedsymbology6.Text
            codedsymbology(7) = CBcodedsymbology7.Text
            codedsymbology(8) = CBcodedsymbology8.Text
            codedsymbology(9) = CBcodedsymbology9.Text
            codedsymbology(10) = CBcodedsymbology10.Text
            codedsymbology(11) = CBcodedsymbology11.Text
            codedsymbology(12) = CBcodedsymbology12.Text
            codedsymbology(13) = CBcodedsymbology13.Text
            codedsymbology(14) = CBcodedsymbology14.Text
            codedsymbology(15) = CBcodedsymbology15.Text
            codedsymbology(16) = FormCodeDefinitions2Morex.CBcodedsymbology16.Text
            codedsymbology(17) = FormCodeDefinitions2Morex.CBcodedsymbology17.Text
            codedsymbology(18) = FormCodeDefinitions2Morex.CBcodedsymbology18.Text
            codedsymbology(19) = FormCodeDefinitions2Morex.CBcodedsymbology19.Text
            codedsymbology(20) = FormCodeDefinitions2Morex.CBcodedsymbology20.Text
            codedsymbology(21) = FormCodeDefinitions2Morex.CBcodedsymbology21.Text
            codedsymbology(22) = FormCodeDefinitions2Morex.CBcodedsymbology22.Text
            codedsymbology(23) = FormCodeDefinitions2Morex.CBcodedsymbology23.Text
            codedsymbology(24) = FormCodeDefinitions2Morex.CBcodedsymbology24.Text
            codedsymbology(25) = FormCodeDefinitions2Morex.CBcodedsymbology25.Text
            codedsymbology(26) = FormCodeDefinitions2Morex.CBcodedsymbology26.Text
            codedsymbology(27) = FormCodeDefinitions2Morex.CBcodedsymbology27.Text
            codedsymbology(28) = FormCodeDefinitions2Morex.CBcodedsymbology28.Text
            codedsymbology(29) = FormCodeDefinitions2Morex.CBcodedsymbology29.Text
            codedsymbology(30) = FormCodeDefinitions2Morex.CBcodedsymbology30.Text

            ' NumericUpDown.Value is a Decimal. Option Strict Off lets it be assigned into these
            ' arrays with an implicit conversion to their declared element type.
            codedmilestonesrow(1) = UPDOWNMilestonesRow1.Value
            codedmilestonesrow(2) = UPDOWNMilestonesRow2.Value
            codedmilestonesrow(3) = UPDOWNMilestonesRow3.Value
            codedmilestonesrow(4) = UPDOWNMilestonesRow4.Value
            codedmilestonesrow(5) = UPDOWNMilestonesRow5.Value
            codedmilestonesrow(6) = UPDOWNMilestonesRow6.Value
            codedmilestonesrow(7) = UPDOWNMilestonesRow7.Value
            codedmilestonesrow(8) = UPDOWNMilestonesRow8.Value
            codedmilestonesrow(9) = UPDOWNMilestonesRow9.Value
            codedmilestonesrow(10) = UPDOWNMilestonesRow10.Value
            codedmilestonesrow(11) = UPDOWNMilestonesRow11.Value
            codedmilestonesrow(12) = UPDOWNMilestonesRow12.Value
            codedmilestonesrow(13) = UPDOWNMilestonesRow13.Value
            codedmilestonesrow(14) = UPDOWNMilestonesRow14.Value
            codedmilestonesrow(15) = UPDOWNMilestonesRow15.Value
            codedmilestonesrow(16) = FormCodeDefinitions2Morex.UPDOWNMilestonesRow16.Value
            codedmilestonesrow(17) = FormCodeDefinitions2Morex.UPDOWNMilestonesRow17.Value
            codedmilestonesrow(18) = FormCodeDefinitions2Morex.UPDOWNMilestonesRow18.Value
            codedmilestonesrow(19) = FormCodeDefinitions2Morex.UPDOWNMilestonesRow19.Value
            codedmilestonesrow(20) = FormCodeDefinitions2Morex.UPDOWNMilestonesRow20.Value
            codedmilestonesrow(21) = FormCodeDefinitions2Morex.UPDOWNMilestonesRow21.Value
            codedmilestonesrow(22) = FormCodeDefinitions2Morex.UPDOWNMilestonesRow22.Value
            codedmilestonesrow(23) = FormCodeDefinitions2Morex.UPDOWNMilestonesRow23.Value
            codedmilestonesrow(24) = FormCodeDefinitions2Morex.UPDOWNMilestonesRow24.Value
            codedmilestonesrow(25) = FormCodeDefinitions2Morex.UPDOWNMilestonesRow25.Value
            codedmilestonesrow(26) = FormCodeDefinitions2Morex.UPDOWNMilestonesRow26.Value
            codedmilestonesrow(27) = FormCodeDefinitions2Morex.UPDOWNMilestonesRow27.Value
            codedmilestonesrow(28) = FormCodeDefinitions2Morex.UPDOWNMilestonesRow28.Value
            codedmilestonesrow(29) = FormCodeDefinitions2Morex.UPDOWNMilestonesRow29.Value
            codedmilestonesrow(30) = FormCodeDefinitions2Morex.UPDOWNMilestonesRow30.Value

            ' The toolbox spinners feed codedtoolboxrow in the same 1 to 15 and 16 to 30 split as
            ' the milestone spinners.
            codedtoolboxrow(1) = UPDOWNToolbox1.Value
            codedtoolboxrow(2) = UPDOWNToolbox2.Value
            codedtoolboxrow(3) = UPDOWNToolbox3.Value
            codedtoolboxrow(4) = UPDOWNToolbox4.Value
            codedtoolboxrow(5) = UPDOWNToolbox5.Value
            codedtoolboxrow(6) = UPDOWNToolbox6.Value
            codedtoolboxrow(7) = UPDOWNToolbox7.Value
            codedtoolboxrow(8) = UPDOWNToolbox8.Value
            codedtoolboxrow(9) = UPDOWNToolbox9.Value
            codedtoolboxrow(10) = UPDOWNToolbox10.Value
            codedtoolboxrow(11) = UPDOWNToolbox11.Value
            codedtoolboxrow(12) = UPDOWNToolbox12.Value
            codedtoolboxrow(13) = UPDOWNToolbox13.Value
            codedtoolboxrow(14) = UPDOWNToolbox14.Value
            codedtoolboxrow(15) = UPDOWNToolbox15.Value
            codedtoolboxrow(16) = FormCodeDefinitions2Morex.UPDOWNToolbox16.Value
            codedtoolboxrow(17) = FormCodeDefinitions2Morex.UPDOWNToolbox17.Value
            codedtoolboxrow(18) = FormCodeDefinitions2Morex.UPDOWNToolbox18.Value
            codedtoolboxrow(19) = FormCodeDefinitions2Morex.UPDOWNToolbox19.Value
            codedtoolboxrow(20) = FormCodeDefinitions2Morex.UPDOWNToolbox20.Value
            codedtoolboxrow(21) = FormCodeDefinitions2Morex.UPDOWNToolbox21.Value
            codedtoolboxrow(22) = FormCodeDefinitions2Morex.UPDOWNToolbox22.Value
            codedtoolboxrow(23) = FormCodeDefinitions2Morex.UPDOWNToolbox23.Value
            codedtoolboxrow(24) = FormCodeDefinitions2Morex.UPDOWNToolbox24.Value
            codedtoolboxrow(25) = FormCodeDefinitions2Morex.UPDOWNToolbox25.Value
            codedtoolboxrow(26) = FormCodeDefinitions2Morex.UPDOWNToolbox26.Value
            codedtoolboxrow(27) = FormCodeDefinitions2Morex.UPDOWNToolbox27.Value
            codedtoolboxrow(28) = FormCodeDefinitions2Morex.UPDOWNToolbox28.Value
            codedtoolboxrow(29) = FormCodeDefinitions2Morex.UPDOWNToolbox29.Value
            codedtoolboxrow(30) = FormCodeDefinitions2Morex.UPDOWNToolbox30.Value
        Catch ex As Exception
            ' Only a fixed code and the routine name are logged. The exception object itself is
            ' not passed on.
            Logerrormessage("E1", "GetValuesFromForm")
        End Try
    End Sub

    ''' <summary>
    ''' Works in the opposite direction from GetValuesFromForm. It fills the arrays from stored
    ''' settings, using one setting name per slot: the base name followed by the slot number. Each
    ''' of the four loops passes its own default, so a missing setting still leaves a usable value
    ''' in every slot.
    ''' </summary>
    Public Sub GetValuesFromRegistrySelect2()

        Try

            Dim i As Integer

            ' reads the Select2 from parameters from the registry (called once during startup
            '   codedcode() array and  codedsymbology() array ARE stored IN the registry - hand off
            '   SmartStringToInt - for some reason, in frames 10, 11 private MPP got written as 0 hence they fail the function TestSelect2Frame end
            '   they don't fail the later test of type
            For i = 1 To 30
                ' Str(i) puts a leading space before a positive number, and LTrim removes it. For
                ' i = 7 this gives "codedcode7" rather than "codedcode 7". The later loops
                ' concatenate i directly, which adds no space.
                tempstring = "codedcode" & LTrim(Str(i))
                ' A missing setting yields an empty string. Leading spaces in a stored value are
                ' trimmed away, but trailing spaces are kept.
                codedcode(i) = LTrim(CommonFunctions1.Getregistrysetting(tempstring, ""))
            Next i
            For i = 1 To 30
                tempstring = "codedsymbology" & i
                ' Both a missing setting and a stored value shorter than three characters end up
                ' as "Milestone: Finish".
                codedsymbology(i) = CheckNonblankcodedsymbology(CommonFunctions1.Getregistrysetting(tempstring, "Milestone: Finish"))
            Next i
            For i = 1 To 30
                tempstring = "codedmilestonesrow" & i
                ' A missing setting defaults to the text "1". The stored text is converted by
                ' SmartStringToInt, with 1 passed as its second argument.
                codedmilestonesrow(i) = SmartStringToInt(CommonFunctions1.Getregistrysetting(tempstring, "1"), 1)
            Next i
            For i = 1 To 30
                ' The setting name here is "codedToolbox" followed by the number, which differs
                ' from the array name codedtoolboxrow. Code that writes these settings must use
                ' the same name for them to be found.
                tempstring = "codedToolbox" & i
                codedtoolboxrow(i) = SmartStringToInt(CommonFunctions1.Getregistrysetting(tempstring, "1"), 1)
            Next i

        Catch ex As Exception
            ' A failure partway through leaves the remaining slots, and any arrays not yet
            ' reached, holding their previous contents.
            Logerrormessage("E1", "GetValuesFromRegistrySelect2")
        End Try
    End Sub

    ''' <summary>
    ''' Treats any symbology shorter than three characters as unset. For example, "" or "ab" returns
    ''' "Milestone: Finish", while "abc" is returned unchanged. Len of Nothing is 0 in Visual Basic,
    ''' so Nothing is also replaced by the default.
    ''' </summary>
    Private Function CheckNonblankcodedsymbology(ByVal instring As String) As String
        CheckNonblankcodedsymbology = instring
        If Len(instring) < 3 Then
            CheckNonblankcodedsymbology = "Milestone: Finish"
        End If
    End Function

    ''' <summary>
    ''' Opens the main wizard form from this one without calling GetValuesFromForm, so edits on this
    ''' form are not copied into the arrays on this path.
    ''' </summary>
    Private Sub HandleCancel()
        ' Creates the wizard form only when no instance exists yet, so an existing instance is
        ' reused along with its current state.
        If FormWizardCodedMainx Is Nothing Then FormWizardCodedMainx = New FormWizardCodedMain
        Call Shownewform(FormWizardCodedMainx, Me)
    End Sub

    ''' <summary>
    ''' Repeated once for each of rows 1 to 15. Each handler converts its spinner value to a row
    ''' index and uses it to choose a bitmap name, then swaps that row's picture. For example, a
    ''' spinner value of 3 loads ComboBitmapNames(3) into PICComboRow1. The spinner's range has to
    ''' stay within ComboBitmapNames' bounds. An out-of-range index throws, the handler logs it, and
    ''' the picture stays as it was.
    ''' </summary>
    Private Sub UPDOWNToolbox1_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox1.ValueChanged
        ' Handles change in UPDOWNToolbox Row #1

        Try
            ' Values assigned to the spinners while the form is being set up also raise
            ' ValueChanged. This guard skips image loading until the initialization flag is set.
            If Not bFormCodedSelect2Initialized Then Exit Sub
            ' Writes the shared Toolbox_Row variable, so after any handler runs it holds the value
            ' of the spinner changed most recently.
            Toolbox_Row = CInt(UPDOWNToolbox1.Value)
            ' Passes the current image along with the new bitmap name, so LoadImageReplacing
            ' receives the image being replaced.
            PICComboRow1.Image = LoadImageReplacing(PICComboRow1.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            ' The log tag uses the prefix FormCodedSelect2 rather than the class name, and each
            ' handler's tag carries its own row number.
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox1_ValueChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Row 2 follows the row 1 pattern exactly, with its own spinner, picture box and log tag.
    ''' </summary>
    Private Sub UPDOWNToolbox2_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox2.ValueChanged
        ' Handles change in UPDOWNToolbox Row #2

        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            Toolbox_Row = CInt(UPDOWNToolbox2.Value)
            ' Each handler updates only its own row's picture box. Nothing here changes the
            ' arrays, which pick up spinner values only when GetValuesFromForm runs.
            PICComboRow2.Image = LoadImageReplacing(PICComboRow2.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox2_ValueChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Row 3 has the same guard, lookup and picture swap.
    ''' </summary>
    Private Sub UPDOWNToolbox3_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox3.ValueChanged
        ' Handles change in UPDOWNToolbox Row #3

        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            Toolbox_Row = CInt(UPDOWNToolbox3.Value)
            PICComboRow3.Image = LoadImageReplacing(PICComboRow3.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox3_ValueChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Row 4 follows the same pattern.
    ''' </summary>
    Private Sub UPDOWNToolbox4_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox4.ValueChanged
        ' Handles change in UPDOWNToolbox Row #4

        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            Toolbox_Row = CInt(UPDOWNToolbox4.Value)
            PICComboRow4.Image = LoadImageReplacing(PICComboRow4.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox4_ValueChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Row 5 follows the same pattern.
    ''' </summary>
    Private Sub UPDOWNToolbox5_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox5.ValueChanged
        ' Handles change in UPDOWNToolbox Row #5

        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            Toolbox_Row = CInt(UPDOWNToolbox5.Value)
            PICComboRow5.Image = LoadImageReplacing(PICComboRow5.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox5_ValueChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Row 6 follows the same pattern.
    ''' </summary>
    Private Sub UPDOWNToolbox6_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox6.ValueChanged
        ' Handles change in UPDOWNToolbox Row #6

        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            Toolbox_Row = CInt(UPDOWNToolbox6.Value)
            PICComboRow6.Image = LoadImageReplacing(PICComboRow6.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox6_ValueChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Row 7 follows the same pattern.
    ''' </summary>
    Private Sub UPDOWNToolbox7_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox7.ValueChanged
        ' Handles change in UPDOWNToolbox Row #7

        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            Toolbox_Row = CInt(UPDOWNToolbox7.Value)
            PICComboRow7.Image = LoadImageReplacing(PICComboRow7.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox7_ValueChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Row 8 follows the same pattern.
    ''' </summary>
    Private Sub UPDOWNToolbox8_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox8.ValueChanged
        ' Handles change in UPDOWNToolbox Row #8

        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            Toolbox_Row = CInt(UPDOWNToolbox8.Value)
            PICComboRow8.Image = LoadImageReplacing(PICComboRow8.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox8_ValueChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Row 9 follows the same pattern.
    ''' </summary>
    Private Sub UPDOWNToolbox9_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox9.ValueChanged
        ' Handles change in UPDOWNToolbox Row #9

        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            Toolbox_Row = CInt(UPDOWNToolbox9.Value)
            PICComboRow9.Image = LoadImageReplacing(PICComboRow9.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox9_ValueChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Row 10 follows the same pattern. Its spinner, picture box and tag names end in the two-digit
    ''' row number.
    ''' </summary>
    Private Sub UPDOWNToolbox10_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox10.ValueChanged
        ' Handles change in UPDOWNToolbox Row #10

        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            Toolbox_Row = CInt(UPDOWNToolbox10.Value)
            PICComboRow10.Image = LoadImageReplacing(PICComboRow10.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox10_ValueChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Row 11 follows the same pattern.
    ''' </summary>
    Private Sub UPDOWNToolbox11_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox11.ValueChanged
        ' Handles change in UPDOWNToolbox Row #11

        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            Toolbox_Row = CInt(UPDOWNToolbox11.Value)
            PICComboRow11.Image = LoadImageReplacing(PICComboRow11.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox11_ValueChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Row 12 follows the same pattern.
    ''' </summary>
    Private Sub UPDOWNToolbox12_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox12.ValueChanged
        ' Handles change in UPDOWNToolbox Row #12

        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            Toolbox_Row = CInt(UPDOWNToolbox12.Value)
            PICComboRow12.Image = LoadImageReplacing(PICComboRow12.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox12_ValueChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Row 13 follows the same pattern.
    ''' </summary>
    Private Sub UPDOWNToolbox13_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox13.ValueChanged
        ' Handles change in UPDOWNToolbox Row #13

        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            Toolbox_Row = CInt(UPDOWNToolbox13.Value)
            PICComboRow13.Image = LoadImageReplacing(PICComboRow13.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox13_ValueChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Row 14 follows the same pattern.
    ''' </summary>
    Private Sub UPDOWNToolbox14_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox14.ValueChanged
        ' Handles change in UPDOWNToolbox Row #14

        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            Toolbox_Row = CInt(UPDOWNToolbox14.Value)
            PICComboRow14.Image = LoadImageReplacing(PICComboRow14.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox14_ValueChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Row 15 is the last spinner on this form with a handler. The toolbox spinners for rows 16 to
    ''' 30 are controls on FormCodeDefinitions2Morex.
    ''' </summary>
    Private Sub UPDOWNToolbox15_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox15.ValueChanged
        ' Handles change in UPDOWNToolbox Row #15

        Try
            If Not bFormCodedSelect2Initialized Then Exit Sub
            Toolbox_Row = CInt(UPDOWNToolbox15.Value)
            ' A missing ComboBitmapNames entry or a failed load is caught below and logged with
            ' this row's tag.
            PICComboRow15.Image = LoadImageReplacing(PICComboRow15.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox15_ValueChanged")
        End Try
    End Sub
End Class
