' Refreshes a seven-slot custom construct editor from shared arrays held on MPCWizMain, and
' handles the editor's bar buttons and cancel paths. The update method fills each slot's level
' label, three text lines, note and usage text, then loads the seven symbol images and the six bar
' images between them. Last, it hides every slot whose date field is "none" and clears the bars
' beside it. Getcustomsymbolandconnectorbitmapnames fills the bitmap name tables and toolbox
' levels that the update indexes into. Each bar click stores the clicked bar number in MPCWizMain
' before opening one reused bar chooser. Closing the form and pressing cancel both end in
' CancelcustomconstructsForm.
Imports BrasaFen
Partial Public Class FormCustomConstructs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads only MPCWizMain and OBJMilestonesTemp and writes only the controls plus
    ''' CCToolboxLevel(1 to 7) and some CCBarType entries, so it can be called again after any edit
    ''' to redraw the whole construct.
    ''' </summary>
    Public Sub UpdateSymbolsAndBarsCustomConstruct()

        'Jan 14,2018
        'do it here, top, middle, bottom
        Dim SymbolHeight As Integer
        Dim SymbolWidth As Integer
        Dim Tempstr As String = ""

        Dim iParent As Integer
        Dim iLevel As Integer
        Dim usage As String

        SymbolHeight = BTNSymbol1.Height
        SymbolWidth = BTNSymbol1.Width
        Dim i As Integer


        Tempstr = "Middle"
        For i = 1 To 7
            ' Usage is looked up by the slot's shape number and sits outside any Try, so a failing
            ' lookup here ends the whole method before later slots, images or the "none" handling
            ' are reached.
            usage = OBJMilestonesTemp.gettoolboxsymbolproperty(MPCWizMain.CCSymShape(i), "usage")
            iLevel = MPCWizMain.CCLevel(i)
            ' CCToolboxLevel(i) is written only when the lookup before it does not throw; on
            ' failure the entry keeps whatever Getcustomsymbolandconnectorbitmapnames or an
            ' earlier call left there.
            Try
                iParent = OBJMilestonesTemp.gettoolboxsymbolproperty(MPCWizMain.CCLevel(i), "VerticalLevel")
                'make sure this is initialized here
                MPCWizMain.CCToolboxLevel(i) = iLevel
            Catch ex As Exception


            End Try

            Try

                ' The expression equals iLevel + 5, so levels -5 to +5 land on cases 0 to 10. For
                ' example, iLevel = -2 gives 3 and shows "Middle -2", and iLevel = 3 gives 8 and
                ' shows "Middle +3". Any level outside -5 to +5 falls to Case Else and shows plain
                ' "Middle".
                Select Case (iLevel - ((-1) * 5))
                    Case 0
                        Tempstr = "Middle -5"
                    Case 1

                        Tempstr = "Middle -4"
                    Case 2

                        Tempstr = "Middle -3"
                    Case 3

                        Tempstr = "Middle -2"
                    Case 4

                        Tempstr = "Middle -1"
                    Case 5

                        Tempstr = "Middle"
                    Case 6
                        Tempstr = "Middle +1"
                    Case 7
                        Tempstr = "Middle +2"
                    Case 8
                        Tempstr = "Middle +3"
                    Case 9
                        Tempstr = "Middle +4"
                    Case 10
                        Tempstr = "Middle +5"
                    Case Else
                        Tempstr = "Middle"
                End Select
            Catch ex As Exception

            End Try

            ' Each slot has its own fixed set of named controls, so the loop index picks the row;
            ' values outside 1 to 7 never occur because the loop bounds are fixed.
            Select Case i
                Case 1
                    Symbol1Level.Text = Tempstr
                    Symbol1Text1.Text = MPCWizMain.CCSymText1(i)
                    Symbol1Text2.Text = MPCWizMain.CCSymText2(i)
                    Symbol1Text3.Text = MPCWizMain.CCSymText3(i)
                    Symbol1Note.Text = MPCWizMain.CCSymbolNote(i)
                    Symbol1Type.Text = usage
                Case 2
                    Symbol2Level.Text = Tempstr
                    Symbol2Text1.Text = MPCWizMain.CCSymText1(i)
                    Symbol2Text2.Text = MPCWizMain.CCSymText2(i)
                    Symbol2Text3.Text = MPCWizMain.CCSymText3(i)
                    Symbol2Note.Text = MPCWizMain.CCSymbolNote(i)
                    Symbol2Type.Text = usage
                Case 3
                    Symbol3Level.Text = Tempstr
                    Symbol3Text1.Text = MPCWizMain.CCSymText1(i)
                    Symbol3Text2.Text = MPCWizMain.CCSymText2(i)
                    Symbol3Text3.Text = MPCWizMain.CCSymText3(i)
                    Symbol3Note.Text = MPCWizMain.CCSymbolNote(i)
                    Symbol3Type.Text = usage
                Case 4
                    Symbol4Level.Text = Tempstr
                    Symbol4Text1.Text = MPCWizMain.CCSymText1(i)
                    Symbol4Text2.Text = MPCWizMain.CCSymText2(i)
                    Symbol4Text3.Text = MPCWizMain.CCSymText3(i)
                    Symbol4Note.Text = MPCWizMain.CCSymbolNote(i)
                    Symbol4Type.Text = usage
                Case 5
                    Symbol5Level.Text = Tempstr
                    Symbol5Text1.Text = MPCWizMain.CCSymText1(i)
                    Symbol5Text2.Text = MPCWizMain.CCSymText2(i)
                    Symbol5Text3.Text = MPCWizMain.CCSymText3(i)
                    Symbol5Note.Text = MPCWizMain.CCSymbolNote(i)
                    Symbol5Type.Text = usage
                Case 6
                    Symbol6Level.Text = Tempstr
                    Symbol6Text1.Text = MPCWizMain.CCSymText1(i)
                    Symbol6Text2.Text = MPCWizMain.CCSymText2(i)
                    Symbol6Text3.Text = MPCWizMain.CCSymText3(i)
                    Symbol6Note.Text = MPCWizMain.CCSymbolNote(i)
                    Symbol6Type.Text = usage
                Case 7
                    Symbol7Level.Text = Tempstr
                    Symbol7Text1.Text = MPCWizMain.CCSymText1(i)
                    Symbol7Text2.Text = MPCWizMain.CCSymText2(i)
                    Symbol7Text3.Text = MPCWizMain.CCSymText3(i)
                    Symbol7Note.Text = MPCWizMain.CCSymbolNote(i)
                    Symbol7Type.Text = usage

            End Select

        Next i

        ' The symbol loads, the bar loads and the "none" handling each have their own Try, so a
        ' failed load does not stop the later steps. No error is logged.
        Try

            ' Slot 1 writes BackgroundImage while slots 2 to 7 write Image, and the slot 1 "none"
            ' branch below clears BackgroundImage to match. The shape number indexes
            ' SymbolBitmapNames, which Getcustomsymbolandconnectorbitmapnames fills for 1 to 64.
            ' All seven loads share one Try, so a failure at slot k leaves slots k to 7 showing
            ' their previous pictures.
            BTNSymbol1.BackgroundImage = LoadImageReplacing(BTNSymbol1.BackgroundImage, MPCWizMain.SymbolBitmapNames(MPCWizMain.CCSymShape(1)))
            BTNSymbol2.Image = LoadImageReplacing(BTNSymbol2.Image, MPCWizMain.SymbolBitmapNames(MPCWizMain.CCSymShape(2)))
            BTNSymbol3.Image = LoadImageReplacing(BTNSymbol3.Image, MPCWizMain.SymbolBitmapNames(MPCWizMain.CCSymShape(3)))
            BTNSymbol4.Image = LoadImageReplacing(BTNSymbol4.Image, MPCWizMain.SymbolBitmapNames(MPCWizMain.CCSymShape(4)))
            BTNSymbol5.Image = LoadImageReplacing(BTNSymbol5.Image, MPCWizMain.SymbolBitmapNames(MPCWizMain.CCSymShape(5)))
            BTNSymbol6.Image = LoadImageReplacing(BTNSymbol6.Image, MPCWizMain.SymbolBitmapNames(MPCWizMain.CCSymShape(6)))
            BTNSymbol7.Image = LoadImageReplacing(BTNSymbol7.Image, MPCWizMain.SymbolBitmapNames(MPCWizMain.CCSymShape(7)))
        Catch ex As Exception

        End Try

        Try
            ' Only bar types 1 to 31 are loaded, even though ConnectorBitmapNames is filled up to
            ' 32. A type of 0 is handled in the next block, and 32 or a negative type leaves the
            ' button's current image untouched. VB's And evaluates both comparisons, which is
            ' harmless here.
            If MPCWizMain.CCBarType(1) > 0 And MPCWizMain.CCBarType(1) < 32 Then
                ' All six bar loads share the surrounding Try, so an unreadable file for bar 2
                ' also leaves bars 3 to 6 with their old images.
                BTNBar1.Image = Image.FromFile(MPCWizMain.ConnectorBitmapNames(MPCWizMain.CCBarType(1)))
            End If

            If MPCWizMain.CCBarType(2) > 0 And MPCWizMain.CCBarType(2) < 32 Then
                BTNBar2.Image = Image.FromFile(MPCWizMain.ConnectorBitmapNames(MPCWizMain.CCBarType(2)))
            End If

            If MPCWizMain.CCBarType(3) > 0 And MPCWizMain.CCBarType(3) < 32 Then
                BTNBar3.Image = Image.FromFile(MPCWizMain.ConnectorBitmapNames(MPCWizMain.CCBarType(3)))
            End If

            If MPCWizMain.CCBarType(4) > 0 And MPCWizMain.CCBarType(4) < 32 Then
                BTNBar4.Image = Image.FromFile(MPCWizMain.ConnectorBitmapNames(MPCWizMain.CCBarType(4)))
            End If

            If MPCWizMain.CCBarType(5) > 0 And MPCWizMain.CCBarType(5) < 32 Then
                BTNBar5.Image = Image.FromFile(MPCWizMain.ConnectorBitmapNames(MPCWizMain.CCBarType(5)))
            End If

            If MPCWizMain.CCBarType(6) > 0 And MPCWizMain.CCBarType(6) < 32 Then
                BTNBar6.Image = Image.FromFile(MPCWizMain.ConnectorBitmapNames(MPCWizMain.CCBarType(6)))
            End If
        Catch ex As Exception

        End Try

        Try


            ' Type 0 means no bar: the image is removed and the back colour reset. This runs even
            ' when a bar load above failed, because it has its own Try.
            If MPCWizMain.CCBarType(1) = 0 Then
                BTNBar1.Image = Nothing
                BTNBar1.BackColor = System.Windows.Forms.Control.DefaultBackColor
            End If

            If MPCWizMain.CCBarType(2) = 0 Then
                BTNBar2.Image = Nothing
                BTNBar2.BackColor = System.Windows.Forms.Control.DefaultBackColor
            End If
            If MPCWizMain.CCBarType(3) = 0 Then
                BTNBar3.Image = Nothing
                BTNBar3.BackColor = System.Windows.Forms.Control.DefaultBackColor
            End If
            If MPCWizMain.CCBarType(4) = 0 Then
                BTNBar4.Image = Nothing
                BTNBar4.BackColor = System.Windows.Forms.Control.DefaultBackColor
            End If
            If MPCWizMain.CCBarType(5) = 0 Then
                BTNBar5.Image = Nothing
                BTNBar5.BackColor = System.Windows.Forms.Control.DefaultBackColor
            End If
            If MPCWizMain.CCBarType(6) = 0 Then
                BTNBar6.Image = Nothing
                BTNBar6.BackColor = System.Windows.Forms.Control.DefaultBackColor
            End If


            ' LCase makes "None" and "NONE" match too. For slot 1, only bar 1's image and the
            ' symbol background are cleared. CCBarType(1) is not changed here, and slot 1's text
            ' controls are never hidden.
            If LCase(MPCWizMain.CCDateField(1)) = "none" Then
                BTNBar1.Image = Nothing
                BTNSymbol1.BackgroundImage = Nothing
                DateField1.Text = "none"
            Else
                DateField1.Text = GetFullUpperCaseText(Trim(MPCWizMain.CCDateField(1)), MPCWizMain.CCDateField(1))
            End If

            ' A "none" slot k (2 to 6) clears bars k-1 and k on screen and zeroes both entries in
            ' the shared CCBarType. For example, if field 4 is "none", bars 3 and 4 are emptied
            ' and set to type 0. These zeroes come after the type-0 block above, so the back
            ' colour of those bars is reset only on the next call.
            If LCase(MPCWizMain.CCDateField(2)) = "none" Then
                BTNBar1.Image = Nothing
                BTNBar2.Image = Nothing
                BTNSymbol2.Image = Nothing

                ' These zeroes are not restored here when the field later changes from "none", so
                ' the bars stay empty on redraw until CCBarType is set again elsewhere.
                MPCWizMain.CCBarType(1) = 0
                MPCWizMain.CCBarType(2) = 0
                Symbol2Level.Visible = False
                Symbol2VerticalLevelLabel.Visible = False

                Symbol2Note.Visible = False
                Symbol2TextLabel.Visible = False
                Symbol2NoteLabel.Visible = False
                Symbol2Text1.Visible = False
                Symbol2Text2.Visible = False
                Symbol2Text3.Visible = False
                Symbol2Type.Visible = False
                Symbol2TypeLabel.Visible = False
                DateField2.Text = "none"
            Else
                ' The Else branch sets every control visible again, so a slot switched back from
                ' "none" reappears on the next refresh without needing any other reset.
                DateField2.Text = GetFullUpperCaseText(Trim(MPCWizMain.CCDateField(2)), MPCWizMain.CCDateField(2))
                Symbol2Level.Visible = True
                Symbol2VerticalLevelLabel.Visible = True

                Symbol2Note.Visible = True
                Symbol2TextLabel.Visible = True
                Symbol2NoteLabel.Visible = True
                Symbol2Text1.Visible = True
                Symbol2Text2.Visible = True
                Symbol2Text3.Visible = True
                Symbol2Type.Visible = True
                Symbol2TypeLabel.Visible = True

            End If

            ' All seven "none" checks share one Try, so an exception while handling slot k leaves
            ' the visibility and date text of later slots as they were.
            If LCase(MPCWizMain.CCDateField(3)) = "none" Then
                BTNBar2.Image = Nothing
                BTNBar3.Image = Nothing
                BTNSymbol3.Image = Nothing
                MPCWizMain.CCBarType(2) = 0
                MPCWizMain.CCBarType(3) = 0
                DateField3.Text = "none"

                Symbol3Level.Visible = False
                Symbol3VerticalLevelLabel.Visible = False
                Symbol3Note.Visible = False
                Symbol3TextLabel.Visible = False
                Symbol3NoteLabel.Visible = False
                Symbol3Text1.Visible = False
                Symbol3Text2.Visible = False
                Symbol3Text3.Visible = False
                Symbol3Type.Visible = False
                Symbol3TypeLabel.Visible = False
            Else
                DateField3.Text = GetFullUpperCaseText(Trim(MPCWizMain.CCDateField(3)), MPCWizMain.CCDateField(3))
                Symbol3Level.Visible = True
                Symbol3VerticalLevelLabel.Visible = True
                Symbol3Note.Visible = True
                Symbol3TextLabel.Visible = True
                Symbol3NoteLabel.Visible = True
                Symbol3Text1.Visible = True
                Symbol3Text2.Visible = True
                Symbol3Text3.Visible = True
                Symbol3Type.Visible = True
                Symbol3TypeLabel.Visible = True
            End If


            ' Slot 4 follows the same pattern: bars 3 and 4 are cleared and zeroed when its date
            ' is "none".
            If LCase(MPCWizMain.CCDateField(4)) = "none" Then
                BTNSymbol4.Image = Nothing
                BTNBar3.Image = Nothing
                BTNBar4.Image = Nothing
                MPCWizMain.CCBarType(3) = 0
                MPCWizMain.CCBarType(4) = 0
                DateField4.Text = "none"

                Symbol4Level.Visible = False
                Symbol4VerticalLevelLabel.Visible = False
                Symbol4Note.Visible = False
                Symbol4TextLabel.Visible = False
                Symbol4NoteLabel.Visible = False
                Symbol4Text1.Visible = False
                Symbol4Text2.Visible = False
                Symbol4Text3.Visible = False
                Symbol4Type.Visible = False
                Symbol4TypeLabel.Visible = False
            Else
                DateField4.Text = GetFullUpperCaseText(Trim(MPCWizMain.CCDateField(4)), MPCWizMain.CCDateField(4))
                Symbol4Level.Visible = True
                Symbol4VerticalLevelLabel.Visible = True

                Symbol4Note.Visible = True
                Symbol4TextLabel.Visible = True
                Symbol4NoteLabel.Visible = True
                Symbol4Text1.Visible = True
                Symbol4Text2.Visible = True
                Symbol4Text3.Visible = True
                Symbol4Type.Visible = True
                Symbol4TypeLabel.Visible = True
            End If


            ' Slot 5 clears and zeroes bars 4 and 5.
            If LCase(MPCWizMain.CCDateField(5)) = "none" Then
                BTNBar4.Image = Nothing
                BTNBar5.Image = Nothing
                BTNSymbol5.Image = Nothing
                MPCWizMain.CCBarType(4) = 0
                MPCWizMain.CCBarType(5) = 0
                DateField5.Text = "none"
                Symbol5Level.Visible = False
                Symbol5VerticalLevelLabel.Visible = False

                Symbol5Note.Visible = False
                Symbol5TextLabel.Visible = False
                Symbol5NoteLabel.Visible = False
                Symbol5Text1.Visible = False
                Symbol5Text2.Visible = False
                Symbol5Text3.Visible = False
                Symbol5Type.Visible = False
                Symbol5TypeLabel.Visible = False

            Else
                DateField5.Text = GetFullUpperCaseText(Trim(MPCWizMain.CCDateField(5)), MPCWizMain.CCDateField(5))
                Symbol5Level.Visible = True
                Symbol5VerticalLevelLabel.Visible = True

                Symbol5Note.Visible = True
                Symbol5TextLabel.Visible = True
                Symbol5NoteLabel.Visible = True
                Symbol5Text1.Visible = True
                Symbol5Text2.Visible = True
                Symbol5Text3.Visible = True
                Symbol5Type.Visible = True
                Symbol5TypeLabel.Visible = True
            End If


            ' Slot 6 clears and zeroes bars 5 and 6.
            If LCase(MPCWizMain.CCDateField(6)) = "none" Then
                BTNSymbol6.Image = Nothing
                BTNBar5.Image = Nothing
                BTNBar6.Image = Nothing
                MPCWizMain.CCBarType(5) = 0
                MPCWizMain.CCBarType(6) = 0
                DateField6.Text = "none"
                Symbol6Level.Visible = False
                Symbol6VerticalLevelLabel.Visible = False
                Symbol6Note.Visible = False
                Symbol6TextLabel.Visible = False
                Symbol6NoteLabel.Visible = False
                Symbol6Text1.Visible = False
                Symbol6Text2.Visible = False
                Symbol6Text3.Visible = False
                Symbol6Type.Visible = False
                Symbol6TypeLabel.Visible = False

            Else
                DateField6.Text = GetFullUpperCaseText(Trim(MPCWizMain.CCDateField(6)), MPCWizMain.CCDateField(6))
                Symbol6Level.Visible = True
                Symbol6VerticalLevelLabel.Visible = True

                Symbol6Note.Visible = True
                Symbol6TextLabel.Visible = True
                Symbol6NoteLabel.Visible = True
                Symbol6Text1.Visible = True
                Symbol6Text2.Visible = True
                Symbol6Text3.Visible = True
                Symbol6Type.Visible = True
                Symbol6TypeLabel.Visible = True
            End If

            ' Slot 7 is the last one, so only bar 6 touches it and only CCBarType(6) is zeroed.
            If LCase(MPCWizMain.CCDateField(7)) = "none" Then
                MPCWizMain.CCBarType(6) = 0
                BTNSymbol7.Image = Nothing
                BTNBar6.Image = Nothing
                DateField7.Text = "none"
                Symbol7Level.Visible = False
                Symbol7VerticalLevelLabel.Visible = False

                Symbol7Note.Visible = False
                Symbol7TextLabel.Visible = False
                Symbol7NoteLabel.Visible = False
                Symbol7Text1.Visible = False
                Symbol7Text2.Visible = False
                Symbol7Text3.Visible = False
                Symbol7Type.Visible = False
                Symbol7TypeLabel.Visible = False
            Else
                Symbol7Level.Visible = True
                Symbol7VerticalLevelLabel.Visible = True
                Symbol7Note.Visible = True
                Symbol7TextLabel.Visible = True
                Symbol7NoteLabel.Visible = True
                Symbol7Text1.Visible = True
                Symbol7Text2.Visible = True
                Symbol7Text3.Visible = True
                Symbol7Type.Visible = True
                Symbol7TypeLabel.Visible = True
                ' Here the date text is set after the visibility flags, unlike slots 2 to 6; the
                ' order has no effect on the result.
                DateField7.Text = GetFullUpperCaseText(Trim(MPCWizMain.CCDateField(7)), MPCWizMain.CCDateField(7))
            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Closing the window by any means runs the same routine as the cancel button.
    ''' </summary>
    Private Sub FRMCustomConstructs_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CancelcustomconstructsForm()
    End Sub

    ''' <summary>
    ''' Fills three shared tables from OBJMilestonesTemp: toolbox levels 1 to 32, connector bitmap
    ''' names 1 to 32 and symbol bitmap names 1 to 64. Only the symbol names depend on symbolheight.
    ''' The update method later overwrites CCToolboxLevel(1 to 7) with slot levels, so those seven
    ''' entries take on that second meaning once it runs.
    ''' </summary>
    Public Sub Getcustomsymbolandconnectorbitmapnames(ByVal symbolheight As Integer)
        Dim i As Integer

        Try


            ' The three loops run in order inside one Try. A failure part way leaves that table's
            ' remaining entries and both later tables unchanged from before the call.
            For i = 1 To 32

                MPCWizMain.CCToolboxLevel(i) = OBJMilestonesTemp.gettoolboxsymbolproperty(i, "VerticalLevel")
            Next i

            For i = 1 To 32
                ' The connector lookup is always called with the same two extra arguments, 0 and
                ' 1, so connector names do not vary with symbolheight.
                MPCWizMain.ConnectorBitmapNames(i) = OBJMilestonesTemp.Getconnectorbitmapex(i, 0, 1)
            Next i

            For i = 1 To 64


                MPCWizMain.SymbolBitmapNames(i) = OBJMilestonesTemp.getsymbolbitmapex(i, symbolheight)
            Next i


        Catch ex As Exception
            ' Unlike the update method, this routine logs its failure, passing code "1" and its
            ' own name.
            Logerrormessage("1", "Getcustomsymbolandconnectorbitmapnames")
        End Try

    End Sub
    'jan 22,2018
    Private Sub BTNBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNBar1.Click
        ' The clicked bar number goes into shared state before SetConnectorProperties runs and
        ' before the chooser is shown. The other five bar handlers differ only in this number.
        MPCWizMain.WhichCustomConstructConnector = 1
        SetConnectorProperties()
        ' The chooser form is created once and kept in FormCustomConstructsChooseBarx, so every
        ' bar button reuses the same instance.
        If FormCustomConstructsChooseBarx Is Nothing Then
            FormCustomConstructsChooseBarx = New FormCustomConstructsChooseBar
        End If
        Shownewform(FormCustomConstructsChooseBarx, Me)

        ' The chooser is positioned only after Shownewform has been called for it.
        SetWindowPosbar()
    End Sub
    'jan 22, 2018
    Private Sub BTNBar2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNBar2.Click
        ' Bar 2 lies between slots 2 and 3, and a "none" date in either slot zeroes its type.
        MPCWizMain.WhichCustomConstructConnector = 2
        SetConnectorProperties()
        If FormCustomConstructsChooseBarx Is Nothing Then
            FormCustomConstructsChooseBarx = New FormCustomConstructsChooseBar
        End If
        Shownewform(FormCustomConstructsChooseBarx, Me)

        SetWindowPosbar()
    End Sub
    'jan 22, 2018
    Private Sub BTNBar3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNBar3.Click
        ' Bar 3 is cleared by a "none" date in slot 3 or slot 4.
        MPCWizMain.WhichCustomConstructConnector = 3
        SetConnectorProperties()
        If FormCustomConstructsChooseBarx Is Nothing Then
            FormCustomConstructsChooseBarx = New FormCustomConstructsChooseBar
        End If
        Shownewform(FormCustomConstructsChooseBarx, Me)

        SetWindowPosbar()
    End Sub
    'jan 22, 2018
    Private Sub BTNBar4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNBar4.Click
        ' Bar 4 is cleared by a "none" date in slot 4 or slot 5.
        MPCWizMain.WhichCustomConstructConnector = 4
        SetConnectorProperties()
        If FormCustomConstructsChooseBarx Is Nothing Then
            FormCustomConstructsChooseBarx = New FormCustomConstructsChooseBar
        End If
        Shownewform(FormCustomConstructsChooseBarx, Me)

        SetWindowPosbar()
    End Sub
    'jan 22, 2018
    Private Sub BTNBar5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNBar5.Click
        ' Bar 5 is cleared by a "none" date in slot 5 or slot 6.
        MPCWizMain.WhichCustomConstructConnector = 5
        SetConnectorProperties()
        If FormCustomConstructsChooseBarx Is Nothing Then
            FormCustomConstructsChooseBarx = New FormCustomConstructsChooseBar
        End If
        Shownewform(FormCustomConstructsChooseBarx, Me)
        SetWindowPosbar()
    End Sub
    'jan 22,2018
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNBar6.Click
        ' Despite the handler's name, this handles BTNBar6 and stores 6, the last bar, which a
        ' "none" date in slot 6 or slot 7 clears.
        MPCWizMain.WhichCustomConstructConnector = 6
        SetConnectorProperties()
        If FormCustomConstructsChooseBarx Is Nothing Then
            FormCustomConstructsChooseBarx = New FormCustomConstructsChooseBar
        End If
        Shownewform(FormCustomConstructsChooseBarx, Me)

        SetWindowPosbar()
    End Sub

    ''' <summary>
    ''' Shares its exit path with FormClosed, so cancelling and closing the window run the same
    ''' routine.
    ''' </summary>
    Private Sub WIZCANCELBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZCANCELBUTTON.Click
        CancelcustomconstructsForm()

    End Sub
End Class
