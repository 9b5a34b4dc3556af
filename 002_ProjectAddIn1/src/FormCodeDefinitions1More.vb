''' <summary>
''' Second page of swimlane codes for FormCodeDefinitions1, codes and titles 16 to 30. Other pages
''' write these text boxes through FormCodeDefinitions1Morex; back returns to FormCodeDefinitions1.
''' </summary>
Public Class FormCodeDefinitions1More

    Private Sub FormCodeDefinitions1More_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call MoveTheForm(Me)
    End Sub

    Private Sub WIZBACKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZBACKBUTTON.Click
        If FormCodeDefinitions1x Is Nothing Then FormCodeDefinitions1x = New FormCodeDefinitions1
        Call Shownewform(FormCodeDefinitions1x, Me)
    End Sub

    Private Sub FormCodeDefinitions1More_Move(sender As Object, e As EventArgs) Handles MyBase.Move
        formmoved(Me)
    End Sub
End Class
