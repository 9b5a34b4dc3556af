''' <summary>
''' Lets the user pick a number for each of rows 16 to 30 and shows, in that row's picture box, an
''' image loaded from the file named at that position in ComboBitmapNames. Each wired spinner
''' handler returns at once while bFormCodedSelect2Initialized is False. Otherwise it writes the
''' value into the shared Toolbox_Row and shows what LoadImageReplacing returns for the current
''' image and the looked-up file name. Toolbox_Row therefore keeps the number from whichever row
''' changed last. Failures are caught and logged with code E1 and a handler tag, and closing the
''' form or pressing the wizard back button hands control to FormCodeDefinitions2x through
''' Shownewform.
''' </summary>
Public Class FormCodeDefinitions2More
    Private Sub FormCodedOptionsSelect2More_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Calls MoveTheForm on this form at load; the GotFocus handler makes the same call, so
        ' whatever it does is done again each time the form regains focus.
        Call MoveTheForm(Me)
    End Sub

    Private Sub ThisFormClosed(sender As Object, e As EventArgs) Handles Me.FormClosed
        ' Closing this page goes back to FormCodeDefinitions2; the shared reference is only
        ' created when it is Nothing, so an existing instance is reused with its field values
        ' intact rather than replaced.
        If FormCodeDefinitions2x Is Nothing Then
            FormCodeDefinitions2x = New FormCodeDefinitions2
        End If
        ' No compile probs with above line, although VB says it won't work
        Call Shownewform(FormCodeDefinitions2x, Me)


    End Sub

    Private Sub UPDOWNToolbox25_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox25.Value)
            PICComboRow25.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox25_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox24_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox24.Value)
            PICComboRow24.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox24_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox23_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox23.Value)
            PICComboRow23.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox23_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox22_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox22.Value)
            PICComboRow22.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox22_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox21_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox21.Value)
            PICComboRow21.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox21_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox20_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox20.Value)
            PICComboRow20.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox20_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox19_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox19.Value)
            PICComboRow19.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox19_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox18_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox18.Value)
            PICComboRow18.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox18_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox17_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox17.Value)
            PICComboRow17.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox17_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox16_ValueChanged(sender As Object, e As EventArgs)
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox16.Value)
            PICComboRow16.Image = Image.FromFile(ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox16_ValueChanged")
        End Try
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs)
        If FormCodeDefinitions2x Is Nothing Then
            FormCodeDefinitions2x = New FormCodeDefinitions2
        End If
        ' No compile probs with above line, although VB says it won't work
        Call Shownewform(FormCodeDefinitions2x, Me)
    End Sub
    Private Sub TBcodedcode20_TextChanged(sender As Object, e As EventArgs) Handles TBcodedcode20.TextChanged

    End Sub

    Private Sub UPDOWNMilestonesRow20_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNMilestonesRow20.ValueChanged

    End Sub

    Private Sub CBcodedsymbology20_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBcodedsymbology20.SelectedIndexChanged

    End Sub

    Private Sub PICComboRow20_Click(sender As Object, e As EventArgs) Handles PICComboRow20.Click

    End Sub

    Private Sub UPDOWNToolbox16_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox16.ValueChanged
        Try
            ' The flag is tested before anything else, so spinner values set while the form is
            ' still being prepared, before bFormCodedSelect2Initialized turns True, neither change
            ' Toolbox_Row nor load an image.
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            ' Value is a Decimal and Convert.ToInt32 rounds it to the nearest whole number, ties
            ' to even, so a whole-number reading such as 4 passes through unchanged and selects
            ' ComboBitmapNames(4).
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox16.Value)
            ' LoadImageReplacing receives both the image now shown and the file name, and the
            ' picture box shows whatever it returns.
            PICComboRow16.Image = LoadImageReplacing(PICComboRow16.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            ' Any exception from the lookup or from LoadImageReplacing ends up here. The picture
            ' assignment is then skipped, but Toolbox_Row keeps the new value already written, and
            ' ex itself is not passed to the log.
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox16_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox17_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox17.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            ' Toolbox_Row is one variable for all rows, so after this handler it holds the row 17
            ' number and replaces whatever another row wrote.
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox17.Value)
            PICComboRow17.Image = LoadImageReplacing(PICComboRow17.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox17_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox18_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox18.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox18.Value)
            ' Example: moving the row 18 spinner to 7 sets Toolbox_Row to 7 and shows the file
            ' named by ComboBitmapNames(7) in PICComboRow18, while every other row keeps its
            ' picture.
            PICComboRow18.Image = LoadImageReplacing(PICComboRow18.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox18_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox19_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox19.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            ' Convert.ToInt32 throws OverflowException if Value lies outside the Int32 range; in
            ' that case Toolbox_Row is left as it was and the catch logs the row 19 tag.
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox19.Value)
            PICComboRow19.Image = LoadImageReplacing(PICComboRow19.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox19_ValueChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Each spinner is tied to its picture only by the names written in its handler, so copying
    ''' this handler for another row means changing the spinner, both picture references and the log
    ''' tag together.
    ''' </summary>
    Private Sub UPDOWNToolbox20_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox20.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox20.Value)
            PICComboRow20.Image = LoadImageReplacing(PICComboRow20.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox20_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox21_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox21.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            ' The spinner number is used as the index as it stands, with no offset or range check
            ' here, so the spinner's Minimum and Maximum alone decide which entries can be
            ' reached.
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox21.Value)
            PICComboRow21.Image = LoadImageReplacing(PICComboRow21.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox21_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox22_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox22.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox22.Value)
            ' Because the guard returns before any work, changes made while the flag is False are
            ' not replayed later; the row 22 picture only updates on the next change after the
            ' flag becomes True.
            PICComboRow22.Image = LoadImageReplacing(PICComboRow22.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox22_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox23_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox23.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox23.Value)
            ' Setting Image on a PictureBox makes it repaint, so the new picture appears without
            ' any further call.
            PICComboRow23.Image = LoadImageReplacing(PICComboRow23.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox23_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox24_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox24.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox24.Value)
            ' The whole body sits inside Try, so a failure here does not undo the spinner's new
            ' value; only the picture stays as it was.
            PICComboRow24.Image = LoadImageReplacing(PICComboRow24.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox24_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox25_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox25.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox25.Value)
            ' Example: setting row 25 to 2 and then row 26 to 9 leaves Toolbox_Row at 9, while
            ' PICComboRow25 still shows the file for entry 2.
            PICComboRow25.Image = LoadImageReplacing(PICComboRow25.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox25_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox26_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox26.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox26.Value)
            ' Rows 26 to 30 follow the same steps as rows 16 to 25, and each handler touches only
            ' its own spinner and picture, apart from the shared Toolbox_Row.
            PICComboRow26.Image = LoadImageReplacing(PICComboRow26.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox26_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox27_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox27.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox27.Value)
            ' The handler reads UPDOWNToolbox27.Value instead of sender, so it always reads row 27
            ' even if it were attached to another spinner.
            PICComboRow27.Image = LoadImageReplacing(PICComboRow27.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox27_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox28_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox28.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox28.Value)
            ' Returning the spinner to a number it had before looks the file up and loads it
            ' again, because this handler keeps no loaded images between changes.
            PICComboRow28.Image = LoadImageReplacing(PICComboRow28.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox28_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox29_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox29.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox29.Value)
            PICComboRow29.Image = LoadImageReplacing(PICComboRow29.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox29_ValueChanged")
        End Try
    End Sub

    Private Sub UPDOWNToolbox30_ValueChanged_1(sender As Object, e As EventArgs) Handles UPDOWNToolbox30.ValueChanged
        Try
            If Not bFormCodedSelect2Initialized Then
                Exit Sub
            End If
            Toolbox_Row = Convert.ToInt32(UPDOWNToolbox30.Value)
            PICComboRow30.Image = LoadImageReplacing(PICComboRow30.Image, ComboBitmapNames(Toolbox_Row))
        Catch ex As Exception
            Call Logerrormessage("E1", "FormCodedSelect2_UPDOWNToolbox30_ValueChanged")
        End Try
    End Sub

    ''' <summary>
    ''' This click and the FormClosed handler both pass this form to Shownewform, so what happens to
    ''' this form afterwards is left to Shownewform.
    ''' </summary>
    Private Sub WIZBACKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZBACKBUTTON.Click
        If FormCodeDefinitions2x Is Nothing Then
            FormCodeDefinitions2x = New FormCodeDefinitions2
        End If
        ' No compile probs with above line, although VB says it won't work
        Call Shownewform(FormCodeDefinitions2x, Me)
    End Sub

    ''' <summary>
    ''' This runs on every GotFocus, not only the first, so MoveTheForm can run many times during
    ''' one showing of the form.
    ''' </summary>
    Private Sub FormCodeDefinitions2More_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        Call MoveTheForm(Me)
    End Sub
End Class
