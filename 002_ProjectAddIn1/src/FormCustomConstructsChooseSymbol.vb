''' <summary>
''' Edits the settings of one custom-construct symbol, chosen by the shared index
''' WhichCustomConstructSymbol, which live in the shared CC arrays. Load copies each array entry
''' into the controls and fills the combo boxes from the field lists. It then sets
''' bFrmCodedSelct2Initialized so that the shape spinner's handler starts swapping the preview
''' image. Finish runs HANDLEOK, which writes the controls back into the arrays, has
''' FormCustomConstructsx update its symbols and bars, and returns to that form through Shownewform.
''' Cancel and closing the form also return there, but without writing anything back. A stored level
''' of 6 means the toolbox level is used instead of an override.
''' </summary>
Public Class FormCustomConstructsChooseSymbol
    ''' <summary>
    ''' Every close, whichever way it happens, goes back to the parent form, and the parent is
    ''' created first if the shared reference is empty.
    ''' </summary>
    Private Sub FormCustomConstructsChooseSymbol_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If FormCustomConstructsx Is Nothing Then FormCustomConstructsx = New FormCustomConstructs
        Shownewform(FormCustomConstructsx, Me)
    End Sub

    Private Sub FormCustomConstructsChooseSymbol_Load(sender As Object, e As EventArgs) Handles Me.Load
        MoveTheForm(Me)
        Dim CurrentSymbolLevel As Integer
        Try
            ' If FormCustomConstructsx is Nothing, reading Left throws and is swallowed here, so
            ' the form keeps the position that MoveTheForm gave it.
            Dim LeftPosition As Integer = FormCustomConstructsx.Left
            Dim TopPosition As Integer = FormCustomConstructsx.Top
            Left = LeftPosition + 10
            Top = TopPosition + 10
        Catch ex As Exception
        End Try

        ' Each combo box gets the field list before its Text is set below, so a stored field name
        ' shows among the choices.
        setupcombobox(CBcustomsymbolnote, FieldArrayList)
        setupcombobox(CBcustomSymbolText1, FieldArrayList)
        setupcombobox(CBcustomSymbolText2, FieldArrayList)
        setupcombobox(CBcustomSymbolText3, FieldArrayList)
        SymbolImage.Image = Image.FromFile(SymbolBitmapNames(CCSymShape(WhichCustomConstructSymbol)))
        ' Setting Value here fires UpdownCustomSymbolShape's ValueChanged. That handler only
        ' reloads the image once bFrmCodedSelct2Initialized is True, which this method sets as its
        ' last step.
        UpdownCustomSymbolShape.Value = CCSymShape(WhichCustomConstructSymbol)
        CBDateField.Text = CCDateField(WhichCustomConstructSymbol)
        If CCPercentComplete(WhichCustomConstructSymbol) = 1 Then
            CHKSetPercentComplete.Checked = True
        Else
            CHKSetPercentComplete.Checked = False
        End If
        If CCSymShowNote(WhichCustomConstructSymbol) = 1 Then
            CHKshowsymbolnote.Checked = True
        Else
            CHKshowsymbolnote.Checked = False
        End If
        If CCLevel(WhichCustomConstructSymbol) = 6 Then
            CHKoverrideLevel.Checked = False
        Else
            ' Checking the box runs CKOverrideLevel_CheckedChanged, which resets the spinner to 0.
            ' For that reason the stored level is put into the spinner afterwards, at the guarded
            ' assignment below. For example, with level 3 the label first reads "Middle", then
            ' "Middle +3".
            CHKoverrideLevel.Checked = True
            Setlevellabel(CCLevel(WhichCustomConstructSymbol))
        End If
        CBcustomSymbolText1.Text = CCSymText1(WhichCustomConstructSymbol)
        CBcustomSymbolText2.Text = CCSymText2(WhichCustomConstructSymbol)
        CBcustomSymbolText3.Text = CCSymText3(WhichCustomConstructSymbol)

        CBcustomsymbolnote.Text = CCSymbolNote(WhichCustomConstructSymbol)
        CurrentSymbolLevel = CCLevel(WhichCustomConstructSymbol)

        ' The sentinel 6, and any level beyond plus or minus 5, loads with the override unchecked.
        ' Saving in that state stores 6.
        If CurrentSymbolLevel > 5 Or CurrentSymbolLevel < -5 Then
            CHKoverrideLevel.Checked = False
        Else
            UpDownOverrideLevel.Value = CurrentSymbolLevel
        End If
        Setlevellabel(CurrentSymbolLevel)
        ' The date combo box is cleared and refilled from DateArrayList, and enterprise date
        ' fields are then added after those entries.
        CBDateField.Items.Clear()
        setupcombobox(CBDateField, DateArrayList)

        Addenterprisedatefieldstocustomdatecontrols()
        ' From here on, shape changes update the preview image and the type label.
        bFrmCodedSelct2Initialized = True
    End Sub
    ''' <summary>
    ''' Reads the enterprise field names through GetCustomEnterpriseFieldsFromRegistry and appends
    ''' the date field names, using indexes 1 to nEnterpriseDateFields. A count of zero adds
    ''' nothing, and a failure is logged rather than raised.
    ''' </summary>
    Sub Addenterprisedatefieldstocustomdatecontrols()
        GetCustomEnterpriseFieldsFromRegistry()
        Logthis("1", "addenterprisedatefieldstocustomdatecontrols")
        Try
            If nEnterpriseDateFields > 0 Then
                Dim I As Integer
                For I = 1 To nEnterpriseDateFields
                    CBDateField.Items.Add(EnterpriseDateFieldNames(I))
                Next
            End If
        Catch ex As Exception
            Logerrormessage("1", "addenterprisedatefieldstocustomdatecontrols")
        End Try
    End Sub
    ''' <summary>
    ''' Maps -5 to 5 to a label relative to "Middle". Any other value, including the no-override
    ''' value 6, shows "Default".
    ''' </summary>
    Sub Setlevellabel(currentsymbollevel As Integer)
        Try
            Select Case currentsymbollevel
                Case 0
                    LabelOverride.Text = "Middle"
                Case 1
                    LabelOverride.Text = "Middle +1"
                Case 2
                    LabelOverride.Text = "Middle +2"
                Case 3
                    LabelOverride.Text = "Middle +3"
                Case 4
                    LabelOverride.Text = "Middle +4"
                Case 5
                    LabelOverride.Text = "Middle +5"
                Case -1
                    LabelOverride.Text = "Middle -1"
                Case -2
                    LabelOverride.Text = "Middle -2"
                Case -3
                    LabelOverride.Text = "Middle -3"
                Case -4
                    LabelOverride.Text = "Middle -4"
                Case -5
                    LabelOverride.Text = "Middle -5"
                Case Else
                    LabelOverride.Text = "Default"
            End Select
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Toolbox1_ValueChanged(sender As Object, e As EventArgs) Handles UpdownCustomSymbolShape.ValueChanged
        Try
            If Not bFrmCodedSelct2Initialized Then
                Exit Sub
            End If
            Dim textx As String
            Dim intx As Integer = Convert.ToInt32(UpdownCustomSymbolShape.Value)
            Dim oldImage As Image = SymbolImage.Image
            ' The spinner value is used directly as an index into SymbolBitmapNames. A bad path or
            ' index throws, and the exception is logged by the Catch below.
            SymbolImage.Image = Image.FromFile(SymbolBitmapNames(intx))
            ' Image.FromFile keeps the file open until the image is disposed, so the old preview
            ' is released only after the new one has replaced it.
            If oldImage IsNot Nothing Then oldImage.Dispose()
            ' The type label shows the "Usage" property that OBJMilestonesTemp returns for the
            ' same symbol index.
            textx = OBJMilestonesTemp.gettoolboxsymbolproperty(intx, "Usage")
            textx = "Type: " & textx
            LabelSymbolType.Text = textx
        Catch ex As Exception
            Logerrormessage("E1", "frmCustomConstructs - Toolbox1_ValueChanged")
        End Try
    End Sub

    Private Sub CKOverrideLevel_CheckedChanged(sender As Object, e As EventArgs) Handles CHKoverrideLevel.CheckedChanged
        ' Turning the override on always starts the spinner at 0. Turning it off disables the
        ' spinner and swaps the visible labels back to the toolbox-level label.
        If CHKoverrideLevel.Checked Then
            UpDownOverrideLevel.Enabled = True
            LabelLevel.Visible = False
            UpDownOverrideLevel.Value = 0
            UpDownOverrideLevel.Enabled = True
            LabelOverride.Visible = True
        Else
            UpDownOverrideLevel.Enabled = False
            LabelOverride.Visible = False
            LabelLevel.Visible = True
            UpDownOverrideLevel.Enabled = False
            LabelOverride.Text = "Toolbox level"
        End If
    End Sub

    Private Sub UpDownOverrideLevel_ValueChanged(sender As Object, e As EventArgs) Handles UpDownOverrideLevel.ValueChanged
        ' Keeps the override label in step with the spinner, including changes made in code during
        ' Load.
        Dim symbollevel As Integer = Convert.ToInt32(UpDownOverrideLevel.Value)
        Setlevellabel(symbollevel)
    End Sub


    Private Sub FormCustomConstructsChooseSymbol_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        Try
            ' Keeps the form offset 10 pixels right of and below the parent each time it gains
            ' focus.
            Dim LeftPosition As Integer = FormCustomConstructsx.Left
            Dim TopPosition As Integer = FormCustomConstructsx.Top
            Left = LeftPosition + 10
            Top = TopPosition + 10
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BTNCancel_Click(sender As Object, e As EventArgs)
        If FormCustomConstructsx Is Nothing Then FormCustomConstructsx = New FormCustomConstructs
        Shownewform(FormCustomConstructsx, Me)
    End Sub

    Private Sub BTNOK_Click(sender As Object, e As EventArgs)

        ' Copies every control back into the arrays at the current index. Check boxes are stored
        ' as 1 or 0.
        CCDateField(WhichCustomConstructSymbol) = CBDateField.Text
        CCSymText1(WhichCustomConstructSymbol) = CBcustomSymbolText1.Text
        CCSymText2(WhichCustomConstructSymbol) = CBcustomSymbolText2.Text
        CCSymText3(WhichCustomConstructSymbol) = CBcustomSymbolText3.Text
        If CHKshowsymbolnote.Checked Then
            CCSymShowNote(WhichCustomConstructSymbol) = 1
        Else
            CCSymShowNote(WhichCustomConstructSymbol) = 0
        End If
        CCSymShape(WhichCustomConstructSymbol) = Convert.ToInt32(UpdownCustomSymbolShape.Value)
        CCSymbolNote(WhichCustomConstructSymbol) = CBcustomsymbolnote.Text
        If CHKSetPercentComplete.Checked Then
            CCPercentComplete(WhichCustomConstructSymbol) = 1
        Else
            CCPercentComplete(WhichCustomConstructSymbol) = 0
        End If
        ' With the override on, the spinner value is stored, for example -2. With it off, 6 is
        ' stored, which Load reads back as the unchecked state.
        If CHKoverrideLevel.Checked Then
            CCLevel(WhichCustomConstructSymbol) = Convert.ToInt32(UpDownOverrideLevel.Value)
        Else
            CCLevel(WhichCustomConstructSymbol) = 6
        End If
        ' The parent refreshes only after every array entry holds the new values.
        FormCustomConstructsx.UpdateSymbolsAndBarsCustomConstruct()

        If FormCustomConstructsx Is Nothing Then
            FormCustomConstructsx = New FormCustomConstructs
        End If
        Shownewform(FormCustomConstructsx, Me)

    End Sub

    Private Sub BTNHelp_Click(sender As Object, e As EventArgs)

    End Sub




    Private Sub TXTCancel_Click(sender As Object, e As EventArgs)
        If FormCustomConstructsx Is Nothing Then FormCustomConstructsx = New FormCustomConstructs
        Shownewform(FormCustomConstructsx, Me)
    End Sub

    ''' <summary>
    ''' Performs the same write-back as BTNOK_Click. Here the parent is created before its update
    ''' method is called, so the refresh runs on a form that exists.
    ''' </summary>
    Private Sub HANDLEOK()

        CCDateField(WhichCustomConstructSymbol) = CBDateField.Text
        CCSymText1(WhichCustomConstructSymbol) = CBcustomSymbolText1.Text
        CCSymText2(WhichCustomConstructSymbol) = CBcustomSymbolText2.Text
        CCSymText3(WhichCustomConstructSymbol) = CBcustomSymbolText3.Text
        If CHKshowsymbolnote.Checked Then
            CCSymShowNote(WhichCustomConstructSymbol) = 1
        Else
            CCSymShowNote(WhichCustomConstructSymbol) = 0
        End If
        CCSymShape(WhichCustomConstructSymbol) = Convert.ToInt32(UpdownCustomSymbolShape.Value)
        CCSymbolNote(WhichCustomConstructSymbol) = CBcustomsymbolnote.Text
        If CHKSetPercentComplete.Checked Then
            CCPercentComplete(WhichCustomConstructSymbol) = 1
        Else
            CCPercentComplete(WhichCustomConstructSymbol) = 0
        End If
        ' The level is encoded the same way as in BTNOK_Click: the spinner value when overriding,
        ' otherwise 6.
        If CHKoverrideLevel.Checked Then
            CCLevel(WhichCustomConstructSymbol) = Convert.ToInt32(UpDownOverrideLevel.Value)
        Else
            CCLevel(WhichCustomConstructSymbol) = 6
        End If
        If FormCustomConstructsx Is Nothing Then FormCustomConstructsx = New FormCustomConstructs
        ' Calling this last means the parent reads all the values just saved.
        FormCustomConstructsx.UpdateSymbolsAndBarsCustomConstruct()

        If FormCustomConstructsx Is Nothing Then
            FormCustomConstructsx = New FormCustomConstructs
        End If
        Shownewform(FormCustomConstructsx, Me)

    End Sub

    Private Sub WIZCANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        ' No array entry is written here, so changes made in the controls are dropped.
        If FormCustomConstructsx Is Nothing Then FormCustomConstructsx = New FormCustomConstructs
        Shownewform(FormCustomConstructsx, Me)
    End Sub

    Private Sub WIZFINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click
        ' Finish is the path in this form that saves the edits, and it does so through HANDLEOK.
        HANDLEOK()
    End Sub
End Class
