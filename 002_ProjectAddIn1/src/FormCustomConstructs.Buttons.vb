' Handles the OK button, focus and move events of the custom-construct form. On OK it saves the
' settings, then picks the next form from the lower-cased interface type, creating it in a shared
' CommonFunctions1 field and showing it before this form hides.
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports Microsoft.Office.Interop.MSProject
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports Microsoft.Office.Interop

Partial Public Class FormCustomConstructs
    Inherits System.Windows.Forms.Form

    Private Sub WIZOKBUTTON_Click(sender As System.Object, e As System.EventArgs) Handles WIZOKBUTTON.Click
        SaveCustomConstructSettings()
        ' LCase makes the match case-insensitive; "linktaskrow" and "linktaskrowdialog" open no
        ' further form, so the click only saves and hides.
        Select Case LCase(ProjectInterfaceType)
            Case "linktaskrow"
            Case "linktaskrowdialog"

            Case "refresh"
                ' The form is created only while the shared field is Nothing, so later clicks
                ' reuse that instance.
                If CommonFunctions1.FormAppendTaskOptionsx Is Nothing Then CommonFunctions1.FormAppendTaskOptionsx = New FormAppendTaskOptions()
                Shownewform(CommonFunctions1.FormAppendTaskOptionsx, Me)
            Case "psrefresh", "psrefreshmenu"
                If CommonFunctions1.FormAppendTaskOptionsx Is Nothing Then CommonFunctions1.FormAppendTaskOptionsx = New FormAppendTaskOptions()
                Shownewform(CommonFunctions1.FormAppendTaskOptionsx, Me)
            Case Else
                ' Any unlisted type, including an empty string, goes to the symbology wizard.
                If CommonFunctions1.FormWizardChooseSymbologyx Is Nothing Then CommonFunctions1.FormWizardChooseSymbologyx = New FormWizardChooseSymbology()
                Shownewform(CommonFunctions1.FormWizardChooseSymbologyx, Me)
        End Select
        ' This runs after every branch, and Hide keeps the form alive rather than disposing it.
        Me.Hide()
    End Sub
    Private Sub FormCustomConstructs_GotFocus(sender As System.Object, e As System.EventArgs) Handles Me.GotFocus

        MoveTheForm(Me)
    End Sub

    Private Sub FormCustomConstructs_Move(sender As System.Object, e As System.EventArgs) Handles Me.Move
        formmoved(Me)
    End Sub
End Class
