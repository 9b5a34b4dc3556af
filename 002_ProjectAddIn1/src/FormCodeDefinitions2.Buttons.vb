' Handles the code-definitions dialog's buttons and form events: help, deleting a saved set,
' clearing codes, opening the extra-codes form, cancel and OK. The OK and Cancel buttons, the
' unattached TXT handlers and form closing all go through the shared HandleOK or HandleCancel
' routines. Clearing spans three forms: codes 1-15 live here, codes 16-30 on the form held in
' CommonFunctions1.FormCodeDefinitions2Morex, and titles 16-30 on
' CommonFunctions1.FormCodeDefinitions1Morex. The registry entries for all thirty codes and titles
' are blanked as well.
Imports System.Windows.Forms

Partial Public Class FormCodeDefinitions2
    Inherits System.Windows.Forms.Form

    Private Sub HandleHelp()
        ' The topic name is stored on MPCWizMain before Showthehelp is called with this form.
        MPCWizMain.HelpTopicName = "Microsoft_Project_Import_-_Set_code_names_and_colors.htm"
        MPCWizFns.Showthehelp(Me)
    End Sub

    Private Sub BTNDeleteSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNDeleteSettings.Click

        ' Standard sets are refused with a message, and nothing is deleted or reloaded.
        If MPCCodedFunctions.Isstandardset(CBListOfSets.Text) Then
            MsgBox("Sets 1-10 can not be deleted")
            Exit Sub
        End If

        Dim i As String

        ' The MsgBox result is compared only against vbNo, so any other answer goes on to delete
        ' the set named in the combo text.
        Dim away As Integer = MsgBox("Are you sure you want to delete the settings for " & CBListOfSets.Text & " ?", vbYesNo)
        If away = vbNo Then
            Exit Sub
        Else
            i = CBListOfSets.Text
            MPCCodedFunctions.Deletefilter(i)
            ' The combo list is emptied and rebuilt from ListOfCodedSets indexes 1 through 49,
            ' skipping zero-length entries.
            CBListOfSets.Items.Clear()
            Try
                For listindex = 1 To 49
                    If Len(MPCWizFns.ListOfCodedSets(listindex)) > 0 Then
                        CBListOfSets.Items.Add(MPCWizFns.ListOfCodedSets(listindex))
                    End If
                Next listindex
            Catch ex As Exception
                ' If reading the list fails part way, the error is logged as E1 and the items
                ' added so far stay in the combo.
                CommonFunctions1.Logerrormessage("E1", "FormCodedSelect2_BTNDeleteSettings_Click")
            End Try
        End If

    End Sub

    Private Sub FormCodedSelect2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MPCWizMain.cleanupandend()
    End Sub

    Private Sub HANDLECLEAR()
        Dim away As Integer = MsgBox("Are you sure you want to clear all codes, colors and text?", vbYesNo, "Project to Milestones Wizard")
        If away = vbNo Then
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

        ' Codes 16-30 are cleared on the extra-codes form instance shared through
        ' CommonFunctions1, not on this form.
        CommonFunctions1.FormCodeDefinitions2Morex.TBcodedcode16.Text = ""
        CommonFunctions1.FormCodeDefinitions2Morex.TBcodedcode17.Text = ""
        CommonFunctions1.FormCodeDefinitions2Morex.TBcodedcode18.Text = ""
        CommonFunctions1.FormCodeDefinitions2Morex.TBcodedcode19.Text = ""
        CommonFunctions1.FormCodeDefinitions2Morex.TBcodedcode20.Text = ""
        CommonFunctions1.FormCodeDefinitions2Morex.TBcodedcode21.Text = ""
        CommonFunctions1.FormCodeDefinitions2Morex.TBcodedcode22.Text = ""
        CommonFunctions1.FormCodeDefinitions2Morex.TBcodedcode23.Text = ""
        CommonFunctions1.FormCodeDefinitions2Morex.TBcodedcode24.Text = ""
        CommonFunctions1.FormCodeDefinitions2Morex.TBcodedcode25.Text = ""
        CommonFunctions1.FormCodeDefinitions2Morex.TBcodedcode26.Text = ""
        CommonFunctions1.FormCodeDefinitions2Morex.TBcodedcode27.Text = ""
        CommonFunctions1.FormCodeDefinitions2Morex.TBcodedcode28.Text = ""
        CommonFunctions1.FormCodeDefinitions2Morex.TBcodedcode29.Text = ""
        CommonFunctions1.FormCodeDefinitions2Morex.TBcodedcode30.Text = ""

        CommonFunctions1.FormCodeDefinitions1Morex.TBcodedtitle16.Text = ""
        CommonFunctions1.FormCodeDefinitions1Morex.TBcodedtitle17.Text = ""
        CommonFunctions1.FormCodeDefinitions1Morex.TBcodedtitle18.Text = ""
        CommonFunctions1.FormCodeDefinitions1Morex.TBcodedtitle19.Text = ""
        CommonFunctions1.FormCodeDefinitions1Morex.TBcodedtitle20.Text = ""
        CommonFunctions1.FormCodeDefinitions1Morex.TBcodedtitle21.Text = ""
        CommonFunctions1.FormCodeDefinitions1Morex.TBcodedtitle22.Text = ""
        CommonFunctions1.FormCodeDefinitions1Morex.TBcodedtitle23.Text = ""
        CommonFunctions1.FormCodeDefinitions1Morex.TBcodedtitle24.Text = ""
        CommonFunctions1.FormCodeDefinitions1Morex.TBcodedtitle25.Text = ""
        CommonFunctions1.FormCodeDefinitions1Morex.TBcodedtitle26.Text = ""
        CommonFunctions1.FormCodeDefinitions1Morex.TBcodedtitle27.Text = ""
        CommonFunctions1.FormCodeDefinitions1Morex.TBcodedtitle28.Text = ""
        CommonFunctions1.FormCodeDefinitions1Morex.TBcodedtitle29.Text = ""
        CommonFunctions1.FormCodeDefinitions1Morex.TBcodedtitle30.Text = ""
        ' The empty string is saved under codedcode1 to codedcode30 and codedtitle1 to
        ' codedtitle30. For example, mycnter 7 writes "codedcode7" and then "codedtitle7". This
        ' covers titles 1-15 in the registry, although no title boxes 1-15 are cleared on screen
        ' above.
        Dim value As String = ""
        For mycnter As Integer = 1 To 30
            Dim keyname As String = "codedcode" & CStr(mycnter)
            CommonFunctions1.Saveregistrysetting(keyname, value)
            keyname = "codedtitle" & CStr(mycnter)
            CommonFunctions1.Saveregistrysetting(keyname, value)
        Next
    End Sub

    ''' <summary>
    ''' Both this handler and FormCodedSelect2_FormClosed handle Me.FormClosed, so closing runs
    ''' cleanupandend and also HandleCancel.
    ''' </summary>
    Private Sub ThisFormClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        HandleCancel()
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if attached with AddHandler.
    ''' </summary>
    Private Sub TXTCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleCancel()
    End Sub


    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if attached with AddHandler, and then
    ''' takes the same path as WIZOKBUTTON.
    ''' </summary>
    Private Sub TXTOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HandleOK()
    End Sub

    Private Sub Addmorecodes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Addmorecodes.Click
        ' The extra-codes form is created only when the shared field is Nothing. Later clicks show
        ' the same instance, so its codes 16-30 are kept between openings.
        If CommonFunctions1.FormCodeDefinitions2Morex Is Nothing Then CommonFunctions1.FormCodeDefinitions2Morex = New FormCodeDefinitions2More
        MPCWizFns.Shownewform(CommonFunctions1.FormCodeDefinitions2Morex, Me)
    End Sub

    Sub SetUpTemplateSymbols()
        Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub WIZHELPBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZHELPBUTTON.Click
        HandleHelp()
    End Sub

    Private Sub WIZCLEARBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZCLEARBUTTON.Click
        HANDLECLEAR()
    End Sub

    Private Sub WIZCANCELBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZCANCELBUTTON.Click
        HandleCancel()
    End Sub

    Private Sub WIZOKBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZOKBUTTON.Click
        HandleOK()
    End Sub

    ''' <summary>
    ''' The form is passed to MoveTheForm every time it gains focus, not just when it first opens.
    ''' </summary>
    Private Sub FormCodeDefinitions2_GotFocus(sender As System.Object, e As System.EventArgs) Handles Me.GotFocus
        MPCWizFns.MoveTheForm(Me)
    End Sub
End Class
