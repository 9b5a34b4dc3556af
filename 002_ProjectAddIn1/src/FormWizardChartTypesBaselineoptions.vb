''' <summary>
''' Lets the user tick any of ten baseline checkboxes and keeps the shared iMultipleBaseline flags
''' and the iNumberofMultBaselines count in step with them. On load, all ten boxes are made visible
''' and each is passed to SetCheckBoxValue with its key, and the result is stored in its shared
''' flag. The count is then run, so the template choice is made as soon as the form opens. Button1
''' recounts from the current ticks, logs, and moves on to FormWizardChartTypesx. When at least one
''' box counts, the "multiplebaselines" template is loaded and recorded in two registry settings.
''' </summary>
Public Class FormWizardChartTypesBaselineoptions
    ''' <summary>
    ''' The recount runs before the next form is shown, so ticks changed since load reach the shared
    ''' flags and template name first.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call Getmultiplebaselinesettings()

        Call Logthis("1", "Button1_Click")

        Shownewform(FormWizardChartTypesx, Me)

    End Sub

    'Setup form

    Private Sub FormChartTypesBaselineoptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.TopMost = True
        ' The form opens 500 and 200 pixels from Milesxpos and Milesypos. The width and height of
        ' 0 are ignored because only X and Y are specified.
        Me.SetBounds(SmarterC1INT(Milesxpos + 500), SmarterC1INT(Milesypos + 200), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)

        Call MoveTheForm(Me)

        Me.CHKBaseline.Visible = True
        Me.CHKBaseline1.Visible = True
        Me.CHKBaseline2.Visible = True
        Me.CHKBaseline3.Visible = True
        Me.CHKBaseline4.Visible = True
        Me.CHKBaseline5.Visible = True
        Me.CHKBaseline6.Visible = True
        Me.CHKBaseline7.Visible = True
        Me.CHKBaseline8.Visible = True
        Me.CHKBaseline9.Visible = True

        ' The key given with each box is the same one Getmultiplebaselinesettings later passes to
        ' Getcheckboxvalue for that box, apart from letter case on the first one.
        iMultipleBaseline = SetCheckBoxValue(CHKBaseline, "iMultbase")
        iMultipleBaseline1 = SetCheckBoxValue(CHKBaseline1, "iMultBase1")
        iMultipleBaseline2 = SetCheckBoxValue(CHKBaseline2, "iMultBase2")
        iMultipleBaseline3 = SetCheckBoxValue(CHKBaseline3, "iMultBase3")
        iMultipleBaseline4 = SetCheckBoxValue(CHKBaseline4, "iMultBase4")
        iMultipleBaseline5 = SetCheckBoxValue(CHKBaseline5, "iMultBase5")
        iMultipleBaseline6 = SetCheckBoxValue(CHKBaseline6, "iMultBase6")
        iMultipleBaseline7 = SetCheckBoxValue(CHKBaseline7, "iMultBase7")
        iMultipleBaseline8 = SetCheckBoxValue(CHKBaseline8, "iMultBase8")
        iMultipleBaseline9 = SetCheckBoxValue(CHKBaseline9, "iMultBase9")

        Call Getmultiplebaselinesettings()

    End Sub

    ''' <summary>
    ''' Only a flag equal to 1 adds to the count. For example, with boxes 1, 4 and 7 ticked the
    ''' count is 3 and the template is loaded. With none ticked, ptemplatename and the registry stay
    ''' as they were.
    ''' </summary>
    Public Sub Getmultiplebaselinesettings()

        ' count the number of multiple baselines selected and if greater than zero then load the multiplebaselines template

        Call Logthis("1", "getmultiplebaselinesettings")

        ' The count is shared and this method runs on both load and click, so it must restart at
        ' zero or the ticks would be added twice.
        iNumberofMultBaselines = 0

        iMultipleBaseline = Getcheckboxvalue(CHKBaseline, "iMultBase")

        If iMultipleBaseline = 1 Then
            iNumberofMultBaselines = iNumberofMultBaselines + 1
        End If

        iMultipleBaseline1 = Getcheckboxvalue(CHKBaseline1, "iMultBase1")

        If iMultipleBaseline1 = 1 Then
            iNumberofMultBaselines = iNumberofMultBaselines + 1
        End If

        iMultipleBaseline2 = Getcheckboxvalue(CHKBaseline2, "iMultBase2")

        If iMultipleBaseline2 = 1 Then
            iNumberofMultBaselines = iNumberofMultBaselines + 1
        End If

        iMultipleBaseline3 = Getcheckboxvalue(CHKBaseline3, "iMultBase3")

        If iMultipleBaseline3 = 1 Then
            iNumberofMultBaselines = iNumberofMultBaselines + 1
        End If

        iMultipleBaseline4 = Getcheckboxvalue(CHKBaseline4, "iMultBase4")

        If iMultipleBaseline4 = 1 Then
            iNumberofMultBaselines = iNumberofMultBaselines + 1
        End If

        iMultipleBaseline5 = Getcheckboxvalue(CHKBaseline5, "iMultBase5")

        If iMultipleBaseline5 = 1 Then
            iNumberofMultBaselines = iNumberofMultBaselines + 1
        End If

        iMultipleBaseline6 = Getcheckboxvalue(CHKBaseline6, "iMultBase6")

        If iMultipleBaseline6 = 1 Then
            iNumberofMultBaselines = iNumberofMultBaselines + 1
        End If

        iMultipleBaseline7 = Getcheckboxvalue(CHKBaseline7, "iMultBase7")

        If iMultipleBaseline7 = 1 Then
            iNumberofMultBaselines = iNumberofMultBaselines + 1
        End If

        iMultipleBaseline8 = Getcheckboxvalue(CHKBaseline8, "iMultBase8")

        If iMultipleBaseline8 = 1 Then
            iNumberofMultBaselines = iNumberofMultBaselines + 1
        End If

        iMultipleBaseline9 = Getcheckboxvalue(CHKBaseline9, "iMultBase9")

        If iMultipleBaseline9 = 1 Then
            iNumberofMultBaselines = iNumberofMultBaselines + 1
        End If

        ' now load the template

        Dim sPreviousTemplate As String = ptemplatename

        ' If the second registry write fails, the first has already stored the new name even
        ' though ptemplatename is reverted.
        Try
            If iNumberofMultBaselines > 0 Then
                ptemplatename = "multiplebaselines"
                ' If this throws, ptemplatename is put back and neither registry setting
                ' is written.
                Call LoadTemplate2()

                Call Saveregistrysetting("ptemplatename", ptemplatename)
                Call Saveregistrysetting("lasttemplateused", ptemplatename)

            End If

        Catch ex As Exception
            ptemplatename = sPreviousTemplate
            Call Logerrormessage("E1", "getmultiplebaselinesettings")

        End Try

    End Sub

    ''' <summary>
    ''' The position is reapplied every time the form regains focus, not only when it first opens.
    ''' </summary>
    Private Sub FormWizardChartTypesBaselineoptions_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        Call MoveTheForm(Me)
    End Sub

End Class
