' Status form that positions itself through MoveTheForm when loaded and, on Escape, sets the
' shared bcanceltasks flag as a cancel request.
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.MSProject
Imports System.Security.Permissions

Public Class FormStatusform
    Private Sub FormStatusform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call MoveTheForm(Me)
    End Sub

    Private Sub FormStatusForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                bcanceltasks = True

        End Select

    End Sub
End Class
