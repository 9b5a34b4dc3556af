' Sets up the code-definition form when it first loads. The Load handler clears a shared
' initialization flag in CommonFunctions1, builds combo bitmaps sized to the PICComboRow1 height,
' and loads the saved sets list. It then fills the controls through Getgraphicsandsetcontrols,
' positions the form and gathers the symbol and connector bitmaps. Next it makes thirty symbology
' combo boxes pick-only: fifteen on this form and fifteen on the form held in
' CommonFunctions1.FormCodeDefinitions2Morex. Only then does it set the flag back to True.
Partial Public Class FormCodeDefinitions2
    Inherits System.Windows.Forms.Form

    Private Sub CodedSelect2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The flag stays False through every setup step below and turns True only after the last
        ' one, so code that reads it can tell whether loading has finished.
        CommonFunctions1.bFormCodedSelect2Initialized = False

        ' Bitmap size comes from the height of PICComboRow1, the same height read again below for
        ' the symbology bitmaps.
        Dim esize As Integer = PICComboRow1.Height

        Getcombobitmaps(esize)

        GetListOfCodedSavedSets()

        Getgraphicsandsetcontrols()

        MoveTheForm(Me)

        ' Get bitmaps for the Symbology drop down lists
        Dim nSize As Integer = Me.PICComboRow1.Height
        Getsymbolandconnectorbitmapnames(nSize)

        ' DropDownList lets the user choose only an existing item and not type free text.
        Me.CBcodedsymbology1.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CBcodedsymbology2.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CBcodedsymbology3.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CBcodedsymbology4.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CBcodedsymbology5.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CBcodedsymbology6.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CBcodedsymbology7.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CBcodedsymbology8.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CBcodedsymbology9.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CBcodedsymbology10.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CBcodedsymbology11.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CBcodedsymbology12.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CBcodedsymbology13.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CBcodedsymbology14.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CBcodedsymbology15.DropDownStyle = ComboBoxStyle.DropDownList

        ' Combo boxes 16 to 30 belong to the separate form instance in
        ' CommonFunctions1.FormCodeDefinitions2Morex, which must already exist when this form
        ' loads or these lines raise a NullReferenceException.
        CommonFunctions1.FormCodeDefinitions2Morex.CBcodedsymbology16.DropDownStyle = ComboBoxStyle.DropDownList
        CommonFunctions1.FormCodeDefinitions2Morex.CBcodedsymbology17.DropDownStyle = ComboBoxStyle.DropDownList
        CommonFunctions1.FormCodeDefinitions2Morex.CBcodedsymbology18.DropDownStyle = ComboBoxStyle.DropDownList
        CommonFunctions1.FormCodeDefinitions2Morex.CBcodedsymbology19.DropDownStyle = ComboBoxStyle.DropDownList
        CommonFunctions1.FormCodeDefinitions2Morex.CBcodedsymbology20.DropDownStyle = ComboBoxStyle.DropDownList
        CommonFunctions1.FormCodeDefinitions2Morex.CBcodedsymbology21.DropDownStyle = ComboBoxStyle.DropDownList
        CommonFunctions1.FormCodeDefinitions2Morex.CBcodedsymbology22.DropDownStyle = ComboBoxStyle.DropDownList
        CommonFunctions1.FormCodeDefinitions2Morex.CBcodedsymbology23.DropDownStyle = ComboBoxStyle.DropDownList
        CommonFunctions1.FormCodeDefinitions2Morex.CBcodedsymbology24.DropDownStyle = ComboBoxStyle.DropDownList
        CommonFunctions1.FormCodeDefinitions2Morex.CBcodedsymbology25.DropDownStyle = ComboBoxStyle.DropDownList
        CommonFunctions1.FormCodeDefinitions2Morex.CBcodedsymbology26.DropDownStyle = ComboBoxStyle.DropDownList
        CommonFunctions1.FormCodeDefinitions2Morex.CBcodedsymbology27.DropDownStyle = ComboBoxStyle.DropDownList
        CommonFunctions1.FormCodeDefinitions2Morex.CBcodedsymbology28.DropDownStyle = ComboBoxStyle.DropDownList
        CommonFunctions1.FormCodeDefinitions2Morex.CBcodedsymbology29.DropDownStyle = ComboBoxStyle.DropDownList
        CommonFunctions1.FormCodeDefinitions2Morex.CBcodedsymbology30.DropDownStyle = ComboBoxStyle.DropDownList

        CommonFunctions1.bFormCodedSelect2Initialized = True

    End Sub

    ''' <summary>
    ''' Load calls this after GetListOfCodedSavedSets and before MoveTheForm, and it is Public, so
    ''' other code can run it again.
    ''' </summary>
    Public Sub Getgraphicsandsetcontrols()

        CurrentCodesGetSet(1)

        SetControlsForCodeDefinition2()

    End Sub

End Class
