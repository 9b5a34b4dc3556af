' Lets the user assign symbols and bars to custom constructs, either from the current settings or
' from a chosen Milestones Professional template file. On load the form positions itself, builds
' bitmap names sized to the symbol buttons, reads the stored settings and then redraws the
' buttons. Loading a template repeats the bitmap step and sets two shared flags that mark a
' template as in use. Symbol buttons open a shared chooser form next to this one. Cancelling
' returns to a previous form, picked by ProjectInterfaceType.
Imports Microsoft.Office.Interop
Imports System.IO
Imports Microsoft.Office.Interop.MSProject

Partial Public Class FormCustomConstructs
    Inherits System.Windows.Forms.Form

    Private Sub FRMCustomConstructs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'move the form
        MoveTheForm(Me)
        Dim currentheight As Integer = BTNSymbol1.Height
        Dim currentwidth As Integer = BTNSymbol1.Width
        Dim curbarheight As Integer = BTNBar1.Height
        Dim curbarwidth As Integer = BTNBar1.Width
        ' Bitmaps are sized two pixels under the symbol button height, e.g. a 34 px button gives
        ' 32. A template load uses the same size.
        Getcustomsymbolandconnectorbitmapnames(currentheight - 2)
        Getcustomconstructsettings()
        ' The redraw runs last, once the bitmap names and stored settings are both in place.
        UpdateSymbolsAndBarsCustomConstruct()
        CBPercentCompleteField.Text = GetFullUpperCaseText(PercentCompleteField, "Percent Complete")
        ' In link-task-row and refresh modes the template controls are hidden, so only the current
        ' settings can be used.
        If ProjectInterfaceType = "linktaskrowdialog" Or ProjectInterfaceType = "linktaskrow" Then
            BTNLoadTemplate.Hide()
            LabelGetTemplate.Hide()
        End If
        If ProjectInterfaceType = "refresh" Or ProjectInterfaceType = "psrefresh" Then
            BTNLoadTemplate.Hide()
            LabelGetTemplate.Hide()
        End If

    End Sub
    Private Sub BTNLoadTemplate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTNLoadTemplate.Click

        fnname = "frmCoded_Button1_Click"

        Dim mldata As String


        Dim OpenFileDialog1 As OpenFileDialog
        OpenFileDialog1 = New OpenFileDialog With {
            .Filter = "Milestones Professional|*.mlq;*.mlp;*.mlj;*.mlh;*.mlg",
            .Title = "Select a Milestones Professional File"
        }

        Try
            ' Show the FileOpen dialog. If the user clicks OK, load the selected Milestones Professional File.
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                ' Get the file name.
                mldata = OpenFileDialog1.FileName
                Dim Key As String = "codedsymbolsandbarstemplate"
                ' The path is saved before loadfile runs, so it stays stored even if the load
                ' throws.
                Saveregistrysetting(Key, mldata)
                Call OBJMilestonesTemp.loadfile(mldata)
                KillTempFiles()
                Dim currentheight As Integer = BTNSymbol1.Height
                Dim currentwidth As Integer = BTNSymbol1.Width
                Dim curbarheight As Integer = BTNBar1.Height
                Dim curbarwidth As Integer = BTNBar1.Width
                Getcustomsymbolandconnectorbitmapnames(currentheight - 2)
                ' Both flags are set only after every step succeeds. Any exception resets them to
                ' 0 and False. A cancelled dialog leaves them as they were.
                IusingCustomCodedTemplate = 1
                BUsingCustomConstructTemplate = True
            End If
        Catch ex As Exception
            Logerrormessage("E1", "finish - frmCoded")
            IusingCustomCodedTemplate = 0
            BUsingCustomConstructTemplate = False

        End Try
        ' This runs whether the dialog was cancelled, succeeded or failed, so the buttons always
        ' match the current flags.
        UpdateSymbolsAndBarsCustomConstruct()
    End Sub

    Private Sub Symbol1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTNSymbol1.Click

        ' The shared slot number tells the chooser which symbol it is editing. The chooser is
        ' created once and reused on later clicks.
        WhichCustomConstructSymbol = 1
        If FormCustomConstructsChooseSymbolx Is Nothing Then
            FormCustomConstructsChooseSymbolx = New FormCustomConstructsChooseSymbol()
        End If
        SetSymbolProperties()

        Shownewform(FormCustomConstructsChooseSymbolx, Me)
        ' The chooser is placed after it is shown, 10 px right of and below this form. For
        ' example, a form at (200, 150) puts it at (210, 160).
        SetWindowPosSymbol()

    End Sub
    Public Sub SetWindowPosSymbol()

        Try

            Dim xpos As Integer = Me.Left
            Dim Ypos As Integer = Me.Top
            FormCustomConstructsChooseSymbolx.Left = xpos + 10
            FormCustomConstructsChooseSymbolx.Top = Ypos + 10

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Any exception, such as a bar chooser that has not been created yet, is ignored and the
    ''' chooser stays where it is.
    ''' </summary>
    Public Sub SetWindowPosbar()
        Try
            Dim xpos As Integer = Me.Left
            Dim Ypos As Integer = Me.Top
            FormCustomConstructsChooseBarx.Left = xpos + 10
            FormCustomConstructsChooseBarx.Top = Ypos + 10
        Catch ex As Exception

        End Try
    End Sub
    Public Sub CancelCustomConstructsForm()

        ' Both refresh variants go back to the append-task options. Every other mode returns to
        ' the wizard's symbology chooser.
        Select Case ProjectInterfaceType
            Case "refresh"
                If FormAppendTaskOptionsx Is Nothing Then
                    FormAppendTaskOptionsx = New FormAppendTaskOptions()
                End If

                Shownewform(FormAppendTaskOptionsx, Me)
            Case "psrefresh", "psrefreshmenu"

                If FormAppendTaskOptionsx Is Nothing Then
                    FormAppendTaskOptionsx = New FormAppendTaskOptions()
                End If

                Shownewform(FormAppendTaskOptionsx, Me)
            Case Else

                If FormWizardChooseSymbologyx Is Nothing Then
                    FormWizardChooseSymbologyx = New FormWizardChooseSymbology()
                End If

                Shownewform(FormWizardChooseSymbologyx, Me)
        End Select
        ' This form is hidden only after the next form has been shown.
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Cancelling is delegated so other code can use the same return path.
    ''' </summary>
    Private Sub BTNCancel_Click(sender As Object, e As EventArgs)
        CancelCustomConstructsForm()

    End Sub

End Class
