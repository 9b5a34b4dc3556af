' Moves custom construct settings between shared arrays indexed by slot (1 to 7), saved settings
' and two chooser forms. SaveCustomConstructSettings joins each array into one comma-separated
' string and stores it through Saveregistrysetting. A symbol button stores its slot in
' WhichCustomConstructSymbol, creates the symbol chooser on first use and fills it through
' SetSymbolProperties before showing it. SetConnectorProperties fills the bar chooser the same way
' from WhichCustomConstructConnector. Both fill methods load bitmaps through LoadImageCopy, so no
' image file stays locked.
Partial Public Class FormCustomConstructs
    Inherits System.Windows.Forms.Form

    Public Sub SaveCustomConstructSettings()
        ' Each string starts from slot 1 and the loop appends slots 2 to 7, so index 0 of every
        ' array is never saved.
        Dim temp1 As String = CCSymShape(1)
        Dim temp2 As String = CCDateField(1)
        Dim temp3 As String = CCSymText1(1)
        Dim temp4 As String = CCSymText2(1)
        Dim temp5 As String = CCSymText3(1)
        Dim temp6 As String
        Dim temp8 As String = CCSymbolNote(1)
        Dim temp9 As String
        Dim temp12 As String = CCLevel(1)
        Dim temp10 As String = CCSymShowNote(1)
        temp9 = CCPercentComplete(1)
        PercentCompleteField = FixedUpText(Me.CBPercentCompleteField.Text)
        ' A field name shorter than three characters, including an empty combo box, falls back to
        ' "percentcomplete".
        If Len(PercentCompleteField) < 3 Then PercentCompleteField = "percentcomplete"
        ' Only the first slot gets the "none" placeholder. An empty value in a later slot is
        ' joined as is, so "a,,b" can appear.
        If temp2 = "" Then temp2 = "none"
        If temp3 = "" Then temp3 = "none"
        If temp4 = "" Then temp4 = "none"
        If temp5 = "" Then temp5 = "none"
        If temp8 = "" Then temp8 = "none"
        temp6 = CCBarType(1)
        ' For bar types 0,3,0,0,1,0,2 in slots 1 to 7, temp6 ends as "0,3,0,0,1,0,2". Each value
        ' sits at its slot's position in the list.
        For i As Integer = 2 To 7
            temp10 = temp10 & "," & CCSymShowNote(i)
            temp6 = temp6 & "," & CCBarType(i)
            temp9 = temp9 & "," & CCPercentComplete(i)
            temp12 = temp12 & "," & CCLevel(i)
            temp1 = temp1 & "," & CCSymShape(i)
            temp2 = temp2 & "," & CCDateField(i)
            temp3 = temp3 & "," & CCSymText1(i)
            temp4 = temp4 & "," & CCSymText2(i)
            temp5 = temp5 & "," & CCSymText3(i)
            temp8 = temp8 & "," & CCSymbolNote(i)
        Next
        ' Every string is written under its own key, so a change to one key name must be matched
        ' wherever that key is read back.
        Saveregistrysetting("PercentCompleteField", PercentCompleteField)
        Saveregistrysetting("CCSymShowNoteString", temp10) : Saveregistrysetting("CCPercentCompleteString", temp9) : Saveregistrysetting("CCSymShapeString", temp1) : Saveregistrysetting("CCDateFieldString", temp2) : Saveregistrysetting("CCSymText1String", temp3) : Saveregistrysetting("CCSymText2String", temp4) : Saveregistrysetting("CCSymText3String", temp5) : Saveregistrysetting("CCBarTypeString", temp6) : Saveregistrysetting("CCSymNoteSTring", temp8) : Saveregistrysetting("CCLevelString", temp12)
    End Sub

    Public Sub SetSymbolProperties()
        ' Any exception, such as a missing bitmap file or a value outside an up-down control's
        ' range, ends the loading and is logged. Controls after the failing line keep their
        ' earlier values.
        Try
            ' Only the value 1 turns the percent-complete flag on. Any other value leaves the box
            ' unchecked.
            If CCPercentComplete(WhichCustomConstructSymbol) = 1 Then
                FormCustomConstructsChooseSymbolx.CHKSetPercentComplete.Checked = True
            Else
                FormCustomConstructsChooseSymbolx.CHKSetPercentComplete.Checked = False
            End If

            ' The bitmap is copied into memory, so the file is not kept open.
            Dim oldImage As Image = FormCustomConstructsChooseSymbolx.SymbolImage.Image
            ' The shape number selects the bitmap name. The new image is assigned before the old
            ' one is disposed, so the picture box never holds a disposed image.
            FormCustomConstructsChooseSymbolx.SymbolImage.Image = LoadImageCopy(SymbolBitmapNames(CCSymShape(WhichCustomConstructSymbol)))
            If oldImage IsNot Nothing Then oldImage.Dispose()
            FormCustomConstructsChooseSymbolx.UpdownCustomSymbolShape.Value = CCSymShape(WhichCustomConstructSymbol)
            FormCustomConstructsChooseSymbolx.CBDateField.Text = CCDateField(WhichCustomConstructSymbol)
            FormCustomConstructsChooseSymbolx.CBcustomSymbolText1.Text = CCSymText1(WhichCustomConstructSymbol)
            FormCustomConstructsChooseSymbolx.CBcustomSymbolText2.Text = CCSymText2(WhichCustomConstructSymbol)
            FormCustomConstructsChooseSymbolx.CBcustomSymbolText3.Text = CCSymText3(WhichCustomConstructSymbol)
            FormCustomConstructsChooseSymbolx.CBcustomsymbolnote.Text = CCSymbolNote(WhichCustomConstructSymbol)
            ' Level 6 means no override. Any other level checks the override box and copies the
            ' level into the up-down control.
            If CCLevel(WhichCustomConstructSymbol) = 6 Then
                FormCustomConstructsChooseSymbolx.CHKoverrideLevel.Checked = False
            Else
                FormCustomConstructsChooseSymbolx.CHKoverrideLevel.Checked = True
                FormCustomConstructsChooseSymbolx.UpDownOverrideLevel.Value = CCLevel(WhichCustomConstructSymbol)
            End If
        Catch ex As Exception
            Logerrormessage("E1", "SetSymbolProperties")
        End Try

    End Sub
    Public Sub SetConnectorProperties()
        Try
            ' The up-down control is set before the index is checked. A value outside its range
            ' throws here, before the image and radio buttons change.
            FormCustomConstructsChooseBarx.UPDOWNToolbox1.Value = CCBarType(WhichCustomConstructConnector)
            Dim index As Integer = CCBarType(WhichCustomConstructConnector)
            ' A zero or negative index shows the no-connector image. It also resets the stored bar
            ' type to 0, so the next save writes 0 for that connector.
            If index > 0 Then
                FormCustomConstructsChooseBarx.BTNBar1.Image = LoadImageCopy(ConnectorBitmapNames(index))
                FormCustomConstructsChooseBarx.RBNoConnector.Checked = False
                FormCustomConstructsChooseBarx.RBChooseConnector.Checked = True
                FormCustomConstructsChooseBarx.UPDOWNToolbox1.Value = index
            Else
                FormCustomConstructsChooseBarx.BTNBar1.Image = FormCustomConstructsChooseBarx.noconnector.Image
                FormCustomConstructsChooseBarx.RBNoConnector.Checked = True
                FormCustomConstructsChooseBarx.RBChooseConnector.Checked = False
                CCBarType(WhichCustomConstructConnector) = 0
            End If

        Catch ex As Exception
            Logerrormessage("E1", "SetConnectorProperties")
        End Try
    End Sub

    Private Function LoadImageCopy(ByVal path As String) As Image
        ' The new Bitmap copies the pixels. Leaving the Using block then disposes the image read
        ' from the file, which releases the file. A missing or unreadable file throws to the
        ' caller's Try block.
        Using fileImage As Image = Image.FromFile(path)
            Return New Bitmap(fileImage)
        End Using
    End Function
    Private Sub BTNSymbol2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNSymbol2.Click
        ' The slot must be set before SetSymbolProperties, which reads every value at
        ' WhichCustomConstructSymbol.
        WhichCustomConstructSymbol = 2

        ' The chooser is created once and then reused, so later clicks refill the same form
        ' instead of building a new one.
        If FormCustomConstructsChooseSymbolx Is Nothing Then
            FormCustomConstructsChooseSymbolx = New FormCustomConstructsChooseSymbol()
        End If
        Call SetSymbolProperties()
        Shownewform(FormCustomConstructsChooseSymbolx, Me)
        Call SetWindowPosSymbol()
    End Sub

    Private Sub BTNSymbol3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNSymbol3.Click
        WhichCustomConstructSymbol = 3
        If FormCustomConstructsChooseSymbolx Is Nothing Then
            FormCustomConstructsChooseSymbolx = New FormCustomConstructsChooseSymbol()
        End If
        Call SetSymbolProperties()
        Shownewform(FormCustomConstructsChooseSymbolx, Me)
        Call SetWindowPosSymbol()
    End Sub

    Private Sub BTNSymbol4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNSymbol4.Click
        WhichCustomConstructSymbol = 4
        If FormCustomConstructsChooseSymbolx Is Nothing Then
            FormCustomConstructsChooseSymbolx = New FormCustomConstructsChooseSymbol()
        End If
        Call SetSymbolProperties()
        Shownewform(FormCustomConstructsChooseSymbolx, Me)
        Call SetWindowPosSymbol()
    End Sub

    Private Sub BTNSymbol5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNSymbol5.Click
        WhichCustomConstructSymbol = 5
        If FormCustomConstructsChooseSymbolx Is Nothing Then
            FormCustomConstructsChooseSymbolx = New FormCustomConstructsChooseSymbol()
        End If
        Call SetSymbolProperties()
        Shownewform(FormCustomConstructsChooseSymbolx, Me)
        Call SetWindowPosSymbol()
    End Sub

    Private Sub BTNSymbol6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNSymbol6.Click
        WhichCustomConstructSymbol = 6
        If FormCustomConstructsChooseSymbolx Is Nothing Then
            FormCustomConstructsChooseSymbolx = New FormCustomConstructsChooseSymbol()
        End If
        Call SetSymbolProperties()
        Shownewform(FormCustomConstructsChooseSymbolx, Me)
        ' Slots 6 and 7 also hide this form while the chooser is open. Slots 2 to 5 leave it
        ' visible.
        Me.Hide()
        Call SetWindowPosSymbol()
    End Sub

    Private Sub BTNSymbol7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNSymbol7.Click
        ' Same sequence as slot 6. The slot number is the only difference, and it decides which
        ' array entries the chooser shows.
        WhichCustomConstructSymbol = 7
        If FormCustomConstructsChooseSymbolx Is Nothing Then
            FormCustomConstructsChooseSymbolx = New FormCustomConstructsChooseSymbol()
        End If
        Call SetSymbolProperties()
        Shownewform(FormCustomConstructsChooseSymbolx, Me)
        Me.Hide()
        Call SetWindowPosSymbol()
    End Sub

End Class
