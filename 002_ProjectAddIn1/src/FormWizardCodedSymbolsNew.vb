' A wizard page where the user sets how coded symbols are drawn: milestone level, symbol type,
' color, size, date and text placement, a column heading and whether a bar is shown. On load,
' Setcodedsymbolsvars fills shared variables from stored settings, and those variables then fill
' the controls. GetCodedSymbolsVals runs the other way: it copies the controls back into the same
' shared variables and saves each one. Back saves and then shows FormWizardCodedMainx. Button1
' saves, hides the form and calls CommonFunctions1.HandleFinish. Cancel hides the form and calls
' HandleUserCancel.
Imports BrasaFen

Public Class FormWizardCodedSymbolsNew

    Private Const HH_DISPLAY_TOPIC As Integer = &H0
    Private Const HH_HELP_CONTEXT As Integer = &HF
    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (
     ByVal hWndCaller As Integer,
     ByVal pszFile As String,
     ByVal uCommand As Integer,
     ByRef dwData As Double) As Integer

    ''' <summary>
    ''' Each setting is read by its key, paired with a second value such as "number1". If any read
    ''' throws, the error is logged as E1. Variables assigned before the failure keep their new
    ''' values, and the rest keep whatever they held before.
    ''' </summary>
    Public Sub Setcodedsymbolsvars()
        fnname = "setcodedsymbolsvars"
        Try
            ' Main Form Values
            StartSymbolTextLine1 = CommonFunctions1.Getregistrysetting("StartSymbolTextLine1", "name")

            codedsymbolsDropDown2 = CommonFunctions1.Getregistrysetting("codedsymbolsDropDown2", "number1")
            codedsymbolsDropDown3 = CommonFunctions1.Getregistrysetting("codedsymbolsDropDown3", "number2")
            codedsymbolsDropDown4 = CommonFunctions1.Getregistrysetting("codedsymbolsDropDown4", "number3")
            codedsymbolsDropDown5 = CommonFunctions1.Getregistrysetting("codedsymbolsDropDown5", "number4")
            codedsymbolsDropDown6 = CommonFunctions1.Getregistrysetting("codedsymbolsDropDown6", "number5")
            codedsymbolsDropDown7 = CommonFunctions1.Getregistrysetting("codedsymbolsDropDown7", "number6")
            codedsymbolscolumnheading = CommonFunctions1.Getregistrysetting("codedsymbolscolumnheading", "Projects")
            ' This one is read as an integer because Load casts it to CheckState, so the "1"
            ' passed here corresponds to Checked.
            codedsymbolsShowBar = CommonFunctions1.Getregistrysettinginteger("codedsymbolsShowBar", "1")
        Catch ex As Exception
            Logerrormessage("E1", "setcodedsymbolsvars")
        End Try
    End Sub

    Private Sub FormCodedSymbols_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Public Sub CodedSymbols_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The flag stays False while the controls are being filled and becomes True only after all
        ' of them hold the loaded values.
        bCodedSymbolsInitialized = False
        MoveTheForm(Me)
        ' This must run before the control assignments below, since every control takes its text
        ' from the variables it sets.
        Setcodedsymbolsvars()
        CBMilestoneLevel.Text = codedsymbolsDropDown2
        CBToolboxSymbolType.Text = codedsymbolsDropDown3
        CBSymbolColor.Text = codedsymbolsDropDown4
        CBSymbolSize.Text = codedsymbolsDropDown5
        CBSymbolDatePlacement.Text = codedsymbolsDropDown6
        CBSymbolTextPlacement.Text = codedsymbolsDropDown7
        TBcodedsymbolscolumnheading.Text = codedsymbolscolumnheading
        ' The stored integer maps straight onto the CheckState enum: 0 is Unchecked, 1 is Checked
        ' and 2 is Indeterminate.
        CHKcodedsymbolsShowBar.CheckState = CType(codedsymbolsShowBar, CheckState)
        bCodedSymbolsInitialized = True
        CommonFunctions1.updatepic(Me)
    End Sub
    Public Sub GetCodedSymbolsVals()
        fnname = "GetCodedSymbolsVals"
        Try
            ' The code field is taken from the main coded page's combo box, not from this form.
            CodeFieldforDynamicRollup = FormWizardCodedMainx.CBCodeField.Text
            codedsymbolsDropDown2 = CBMilestoneLevel.Text
            codedsymbolsDropDown3 = CBToolboxSymbolType.Text
            codedsymbolsDropDown4 = CBSymbolColor.Text
            codedsymbolsDropDown5 = CBSymbolSize.Text
            codedsymbolsDropDown6 = CBSymbolDatePlacement.Text
            codedsymbolsDropDown7 = CBSymbolTextPlacement.Text
            codedsymbolscolumnheading = TBcodedsymbolscolumnheading.Text
            ' The CheckState enum converts to its number, so a Checked box gives 1.
            codedsymbolsShowBar = CHKcodedsymbolsShowBar.CheckState ' yes that checkstate thing works
            CommonFunctions1.Saveregistrysetting("codedsymbolsDropDown2", codedsymbolsDropDown2)
            CommonFunctions1.Saveregistrysetting("codedsymbolsDropDown3", codedsymbolsDropDown3)
            CommonFunctions1.Saveregistrysetting("codedsymbolsDropDown4", codedsymbolsDropDown4)
            CommonFunctions1.Saveregistrysetting("codedsymbolsDropDown5", codedsymbolsDropDown5)
            CommonFunctions1.Saveregistrysetting("codedsymbolsDropDown6", codedsymbolsDropDown6)
            CommonFunctions1.Saveregistrysetting("codedsymbolsDropDown7", codedsymbolsDropDown7)
            CommonFunctions1.Saveregistrysetting("codedsymbolscolumnheading", codedsymbolscolumnheading)
            ' CStr stores the number as text, for example "1", which Setcodedsymbolsvars later
            ' reads back with Getregistrysettinginteger.
            CommonFunctions1.Saveregistrysetting("codedsymbolsShowBar", CStr(codedsymbolsShowBar))
            ' No control on this form edits StartSymbolTextLine1, so this saves whatever value it
            ' last held.
            CommonFunctions1.Saveregistrysetting("StartSymbolTextLine1", StartSymbolTextLine1)
        Catch ex As Exception
            Logerrormessage("E1", "GetCodedSymbolsVals")
        End Try
    End Sub
    Private Sub CBMilestoneLevel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBMilestoneLevel.SelectedIndexChanged
    End Sub
    Private Sub HandleBack()
        ' The values are saved before leaving so that returning to this page reloads what the user
        ' chose.
        GetCodedSymbolsVals()
        Call Shownewform(FormWizardCodedMainx, Me)
    End Sub
    Private Sub HandleCancel()

        Me.Hide()
        cleanupandend()

    End Sub

    Private Sub HandleFinish()
        Me.Hide()
        GetCodedSymbolsVals()
        Me.Hide()
        CommonFunctions1.HandleFinish()
    End Sub
    Private Sub handlenext()


    End Sub
    Private Sub HandleHelp()
        HelpTopicName = "Microsoft_Project_Import_-_Set_code_names_and_colors.htm"

    End Sub
    Private Sub HELPBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleHelp()

    End Sub

    ''' <summary>
    ''' The window position is recorded before hiding, so it is kept even though the wizard is
    ''' cancelled.
    ''' </summary>
    Private Sub CANCELBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZCANCELBUTTON.Click
        MPCWizFns.updateposition(Me)
        Me.Hide()
        HandleUserCancel()
    End Sub
    Private Sub BACKBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZBACKBUTTON.Click
        MPCWizFns.updateposition(Me)
        HandleBack()

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        MPCWizFns.updateposition(Me)
        ' The values are saved before HandleFinish runs, so the finish step sees the current
        ' choices.
        GetCodedSymbolsVals()
        Me.Hide()

        CommonFunctions1.HandleFinish()
    End Sub
    Private Sub FormWizardCodedSymbolsNew_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus

        ' Each time the form gets focus, its picture is refreshed and the form is repositioned.
        Call CommonFunctions1.updatepic(CommonFunctions1.FormWizardCodedSymbolsNewx)
        MPCWizFns.MoveTheForm(Me)

    End Sub
    Private Sub FormWizardCodedSymbolsNew_Move(sender As Object, e As EventArgs) Handles Me.Move
        ' Every move is passed to formmoved.
        formmoved(Me)
    End Sub


    Private Sub FormWizardCodedSymbolsNew_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        updatepic(Me)

    End Sub


End Class
