''' <summary>
''' Lets the user pick the connector bar image for one slot of FormCustomConstructsx, the slot being
''' chosen by WhichCustomConstructConnector. On load the slot's stored type in CCBarType sets the
''' radio buttons and the spinner, and the spinner's ValueChanged handler loads the matching file
''' from ConnectorBitmapNames into the BTNBar1 preview. Finishing writes the chosen number back to
''' CCBarType and copies the preview image onto the main form's matching BTNBar button. Finishing,
''' cancelling and closing all hand control back to FormCustomConstructsx through Shownewform,
''' creating that form first if none exists.
''' </summary>
Public Class FormCustomConstructsChooseBar
    ''' <summary>
    ''' Chosen bar type, where 0 means no connector. Only the OK handlers assign it, so it stays 0
    ''' while the form is being edited, and the first switch to choosing a connector seeds the
    ''' spinner with 1.
    ''' </summary>
    Dim barnumber As Integer
    Private Sub BTNCancel_Click(sender As Object, e As EventArgs)
        If FormCustomConstructsx Is Nothing Then FormCustomConstructsx = New FormCustomConstructs
        Shownewform(FormCustomConstructsx, Me)
    End Sub

    ''' <summary>
    ''' Refreshes the preview whenever the spinner moves. If the file is missing or unreadable,
    ''' Image.FromFile throws, the error is logged and the previous preview stays.
    ''' </summary>
    Private Sub UPDOWNToolbox1_ValueChanged(sender As Object, e As EventArgs) Handles UPDOWNToolbox1.ValueChanged
        Try
            Dim tt As Integer
            tt = Convert.ToInt32(UPDOWNToolbox1.Value)
            ' Spinner value 0 means no connector, so the placeholder image is shown instead of a
            ' file.
            If tt = 0 Then
                BTNBar1.Image = noconnector.Image
            Else

                BTNBar1.Image = Image.FromFile(ConnectorBitmapNames(tt))
            End If
        Catch ex As Exception
            Call Logerrormessage("E1", "codedselect2Toolbox1_ValueChanged")
        End Try

    End Sub

    ''' <summary>
    ''' Closing by any route returns to the main form without writing CCBarType, so the slot keeps
    ''' its earlier type.
    ''' </summary>
    Private Sub FormCustomConstructsChooseBar_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If FormCustomConstructsx Is Nothing Then FormCustomConstructsx = New FormCustomConstructs
        Shownewform(FormCustomConstructsx, Me)
    End Sub

    Private Sub FormCustomConstructsChooseBar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        MoveTheForm(Me)
        Try
            Dim cctype As Integer
            ' A positive stored type selects a connector. Zero or a negative value falls to the
            ' no-connector branch.
            cctype = CCBarType(WhichCustomConstructConnector)
            If cctype > 0 Then
                ' This sets the preview Image. When cctype is 1 the spinner already holds 1, so
                ' setting its Value below raises no ValueChanged, and this line is then the only
                ' preview.
                BTNBar1.Image = Image.FromFile(ConnectorBitmapNames(cctype))
                ' If RBNoConnector starts out checked, unchecking it here runs
                ' RBNoConnector_CheckedChanged, which enables the spinner, sets it to 1 and
                ' previews type 1 before the spinner is given its real value below.
                RBNoConnector.Checked = False
                RBChooseConnector.Checked = True
                ' If this value differs from the current one, it raises ValueChanged, which loads
                ' the same preview again.
                UPDOWNToolbox1.Value = cctype
            Else
                BTNBar1.BackgroundImage = noconnector.Image
                RBChooseConnector.Checked = False
                RBNoConnector.Checked = True
                ' Normalises any non-positive stored type to 0. For example, a stored -1 becomes
                ' 0.
                CCBarType(WhichCustomConstructConnector) = 0
            End If

        Catch ex As Exception
            Call Logerrormessage("E1", "frmCustomConstructsChooseBar_Load")
        End Try
    End Sub

    ''' <summary>
    ''' Switches between no connector and a chosen connector. The spinner is enabled only while a
    ''' connector is chosen, so the OK step reads it only in that case.
    ''' </summary>
    Private Sub RBNoConnector_CheckedChanged(sender As Object, e As EventArgs) Handles RBNoConnector.CheckedChanged
        Try


            If RBNoConnector.Checked Then

                BTNBar1.Image = Nothing
                UPDOWNToolbox1.Enabled = False
            Else

                UPDOWNToolbox1.Enabled = True
                ' For an Integer, Nothing compares as 0, so this is true whenever no bar number
                ' has been committed yet.
                If barnumber = Nothing Then
                    barnumber = 1
                    UPDOWNToolbox1.Value = 1
                End If
                ' Called directly because setting Value to a number the spinner already holds
                ' raises no ValueChanged. Without this call, the preview would stay blank after
                ' re-selecting a connector.
                UPDOWNToolbox1_ValueChanged(UPDOWNToolbox1, EventArgs.Empty)
            End If

        Catch ex As Exception
            Call Logerrormessage("E1", "rbNoConnector_CheckedChanged")
        End Try


    End Sub


    ''' <summary>
    ''' Places this form 10 pixels right of and below the main form. If FormCustomConstructsx is
    ''' Nothing, reading its position throws and the empty Catch leaves the form where it is.
    ''' </summary>
    Private Sub FormCustomConstructsChooseBar_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        Try
            Dim pleft, ptop As Integer
            pleft = FormCustomConstructsx.Left
            ptop = FormCustomConstructsx.Top
            Me.Left = pleft + 10
            Me.Top = ptop + 10
        Catch ex As Exception
        End Try
    End Sub


    Private Sub BTNCancel_Click_1(sender As Object, e As EventArgs)
        If FormCustomConstructsx Is Nothing Then FormCustomConstructsx = New FormCustomConstructs
        Shownewform(FormCustomConstructsx, Me)
    End Sub

    Private Sub BTNOK_Click_1(sender As Object, e As EventArgs)
        Try
            If RBNoConnector.Checked Then
                barnumber = 0
            Else
                barnumber = Convert.ToInt32(UPDOWNToolbox1.Value)
            End If
           
            CCBarType(WhichCustomConstructConnector) = barnumber
            Select Case WhichCustomConstructConnector
                Case 1
                    If barnumber = 0 Then
                        FormCustomConstructsx.BTNBar1.Image = Nothing
                        FormCustomConstructsx.BTNBar1.BackColor = Windows.Forms.Control.DefaultBackColor
                    Else
                        FormCustomConstructsx.BTNBar1.Image = BTNBar1.Image

                    End If
                Case 2

                    If barnumber = 0 Then
                        FormCustomConstructsx.BTNBar2.Image = Nothing
                        FormCustomConstructsx.BTNBar2.BackColor = Windows.Forms.Control.DefaultBackColor
                    Else
                        FormCustomConstructsx.BTNBar2.Image = BTNBar1.Image

                    End If
                Case 3

                    If barnumber = 0 Then
                        FormCustomConstructsx.BTNBar3.Image = Nothing
                        FormCustomConstructsx.BTNBar3.BackColor = Windows.Forms.Control.DefaultBackColor
                    Else
                        FormCustomConstructsx.BTNBar3.Image = BTNBar1.Image

                    End If
                Case 4
                    If barnumber = 0 Then
                        FormCustomConstructsx.BTNBar4.Image = Nothing
                        FormCustomConstructsx.BTNBar4.BackColor = Windows.Forms.Control.DefaultBackColor
                    Else
                        FormCustomConstructsx.BTNBar4.Image = BTNBar1.Image

                    End If
                Case 5
                    If barnumber = 0 Then
                        FormCustomConstructsx.BTNBar5.Image = Nothing
                        FormCustomConstructsx.BTNBar5.BackColor = Windows.Forms.Control.DefaultBackColor
                    Else
                        FormCustomConstructsx.BTNBar5.Image = BTNBar1.Image

                    End If
                Case 6

                    If barnumber = 0 Then
                        FormCustomConstructsx.BTNBar6.Image = Nothing
                        FormCustomConstructsx.BTNBar6.BackColor = Windows.Forms.Control.DefaultBackColor
                    Else
                        FormCustomConstructsx.BTNBar6.Image = BTNBar1.Image

                    End If
            End Select
            If FormCustomConstructsx Is Nothing Then FormCustomConstructsx = New FormCustomConstructs
            Shownewform(FormCustomConstructsx, Me)
        Catch ex As Exception
            Call Logerrormessage("E1", "frmCustomConstructsChooseBar_OK")
        End Try
    End Sub

    Private Sub TXTCancel_Click(sender As Object, e As EventArgs)
        If FormCustomConstructsx Is Nothing Then FormCustomConstructsx = New FormCustomConstructs
        Shownewform(FormCustomConstructsx, Me)


    End Sub
    ''' <summary>
    ''' Commits the choice. The slot's entry in CCBarType is always written, but a main-form button
    ''' is updated only for slots 1 to 6. For example, with slot 3 and spinner 4, CCBarType(3)
    ''' becomes 4 and the main BTNBar3 takes the preview image.
    ''' </summary>
    Private Sub HANDLEOK()
        Try
            ' The radio button decides the number, so a value left in the disabled spinner is
            ' ignored when no connector is chosen.
            If RBNoConnector.Checked Then
                barnumber = 0
            Else
                barnumber = Convert.ToInt32(UPDOWNToolbox1.Value)
            End If

            CCBarType(WhichCustomConstructConnector) = barnumber
            Select Case WhichCustomConstructConnector
                Case 1
                    ' For no connector, the slot's button loses its image and has its back colour
                    ' reset to the control default.
                    If barnumber = 0 Then
                        FormCustomConstructsx.BTNBar1.Image = Nothing
                        FormCustomConstructsx.BTNBar1.BackColor = Windows.Forms.Control.DefaultBackColor
                    Else
                        ' Assigns the same Image object that the preview button holds, rather than
                        ' loading the file again.
                        FormCustomConstructsx.BTNBar1.Image = BTNBar1.Image

                    End If
                Case 2

                    If barnumber = 0 Then
                        FormCustomConstructsx.BTNBar2.Image = Nothing
                        FormCustomConstructsx.BTNBar2.BackColor = Windows.Forms.Control.DefaultBackColor
                    Else
                        FormCustomConstructsx.BTNBar2.Image = BTNBar1.Image

                    End If
                Case 3

                    If barnumber = 0 Then
                        FormCustomConstructsx.BTNBar3.Image = Nothing
                        FormCustomConstructsx.BTNBar3.BackColor = Windows.Forms.Control.DefaultBackColor
                    Else
                        FormCustomConstructsx.BTNBar3.Image = BTNBar1.Image

                    End If
                Case 4
                    If barnumber = 0 Then
                        FormCustomConstructsx.BTNBar4.Image = Nothing
                        FormCustomConstructsx.BTNBar4.BackColor = Windows.Forms.Control.DefaultBackColor
                    Else
                        FormCustomConstructsx.BTNBar4.Image = BTNBar1.Image

                    End If
                Case 5
                    If barnumber = 0 Then
                        FormCustomConstructsx.BTNBar5.Image = Nothing
                        FormCustomConstructsx.BTNBar5.BackColor = Windows.Forms.Control.DefaultBackColor
                    Else
                        FormCustomConstructsx.BTNBar5.Image = BTNBar1.Image

                    End If
                Case 6

                    If barnumber = 0 Then
                        FormCustomConstructsx.BTNBar6.Image = Nothing
                        FormCustomConstructsx.BTNBar6.BackColor = Windows.Forms.Control.DefaultBackColor
                    Else
                        FormCustomConstructsx.BTNBar6.Image = BTNBar1.Image

                    End If
            End Select
            If FormCustomConstructsx Is Nothing Then FormCustomConstructsx = New FormCustomConstructs
            Shownewform(FormCustomConstructsx, Me)
        Catch ex As Exception
            Call Logerrormessage("E1", "frmCustomConstructsChooseBar_OK")
        End Try

    End Sub

    Private Sub TXTHelp_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Leaves CCBarType untouched, discarding whatever was picked here.
    ''' </summary>
    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        If FormCustomConstructsx Is Nothing Then FormCustomConstructsx = New FormCustomConstructs
        Shownewform(FormCustomConstructsx, Me)
    End Sub

    ''' <summary>
    ''' Visual Basic names are case-insensitive, so this call runs HANDLEOK.
    ''' </summary>
    Private Sub WIZFINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click
        handleok()

    End Sub

    ''' <summary>
    ''' Repeats the same MoveTheForm placement that Load performs.
    ''' </summary>
    Private Sub FormCustomConstructsChooseBar_InputLanguageChanged(sender As Object, e As InputLanguageChangedEventArgs) Handles Me.InputLanguageChanged
        MoveTheForm(Me)

    End Sub
End Class
