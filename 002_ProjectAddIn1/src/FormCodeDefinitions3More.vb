''' <summary>
''' Second page of swimlane codes for FormCodeDefinitions3, codes 16 to 30. FormCodeDefinitions3
''' reads and writes its codes, titles and colour buttons through FormCodeDefinitions3Morex; back
''' returns to FormCodeDefinitions3.
''' </summary>
Public Class FormCodeDefinitions3More

    Private Sub FormCodeDefinitions3More_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call MoveTheForm(Me)
    End Sub

    ''' <summary>
    ''' As on FormCodeDefinitions3, a colour button's BackColor is the colour chosen for its code;
    ''' cancelling the dialog keeps it.
    ''' </summary>
    Private Sub BTNColor_Click(sender As Object, e As EventArgs) Handles BTNColor16.Click, BTNColor17.Click, BTNColor18.Click, BTNColor19.Click, BTNColor20.Click, BTNColor21.Click, BTNColor22.Click, BTNColor23.Click, BTNColor24.Click, BTNColor25.Click, BTNColor26.Click, BTNColor27.Click, BTNColor28.Click, BTNColor29.Click, BTNColor30.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            CType(sender, Button).BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub WIZBACKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZBACKBUTTON.Click
        If FormCodeDefinitions3x Is Nothing Then FormCodeDefinitions3x = New FormCodeDefinitions3()
        Shownewform(FormCodeDefinitions3x, Me)
    End Sub

    Private Sub FormCodeDefinitions3More_Move(sender As Object, e As EventArgs) Handles Me.Move
        Call formmoved(Me)
    End Sub
End Class
