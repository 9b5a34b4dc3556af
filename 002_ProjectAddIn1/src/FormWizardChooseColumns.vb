' Lets the user pick up to five left and five right column fields for a wizard chart, and keeps
' three copies of that choice in step: the ten combo boxes, the shared columnleft/columnright
' arrays, and the stored registry settings. On Load and on each Activated, the arrays are read
' from the registry and the combo boxes are filled from FieldArrayList and set from the arrays.
' UpdatewizardcolumnsAndRefresh then pushes the choices into OBJMilestonesTemp and redraws the
' preview. Each combo selection change goes through Fixfields, which reruns that same path once
' bChooseColumnsInitialized is True: GetColumnFields copies the boxes into the arrays and
' registry, UpdateWizardColumns tags the columns, and Formatcolumnswizard rereads the registry and
' formats every slot through Formatsinglecolumnwizard. Left choices map to column slots 1 to 5 and
' right choices to slots 11 to 15, while the Back, Next, Finish and Cancel buttons hide the form
' and hand control on.
Imports BrasaFen
Partial Public Class FormWizardChooseColumns
    Private newwindowtoshow As Windows.Forms.Form
    ''' <summary>
    ''' Declares the ANSI entry point of the HTML Help control library; hWndCaller is the calling
    ''' window's handle and uCommand selects the help action.
    ''' </summary>
    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer,
    ByRef pszFile As String, ByVal uCommand As Integer, ByRef dwData As Double) As Integer
    ''' <summary>
    ''' HTML Help command that shows a topic given by file name.
    ''' </summary>
    Private Const HH_DISPLAY_TOPIC As Integer = &H0
    ''' <summary>
    ''' HTML Help command that shows a topic given by a numeric context id.
    ''' </summary>
    Private Const HH_HELP_CONTEXT As Integer = &HF

    Private Sub Cancel_Click(eventSender As Object, eventArgs As EventArgs)
    End Sub

    ''' <summary>
    ''' fnname is a shared label that the routines in this form reassign on entry, so only the last
    ''' assignment is left standing.
    ''' </summary>
    Private Sub Initcolumnfields()
        Logthis("1", "initcolumnfields")
        fnname = "initcolumnfields"
        fnname = "frmchoosecolumns-initcolumnfields"
        Dim i As Integer
        With Me
            For i = 1 To 10
            Next i
        End With
    End Sub

    ''' <summary>
    ''' A switch of 1 only enables the ten boxes and leaves their text as it is; any other value
    ''' first resets the text, then disables the boxes.
    ''' </summary>
    Public Sub DisableOrEnableColumnFields(switch As Integer)

        If switch = 1 Then

            CBcolumnleft1.Enabled = True
            CBcolumnleft2.Enabled = True
            CBcolumnleft3.Enabled = True
            CBcolumnleft4.Enabled = True
            CBcolumnleft5.Enabled = True

            CBcolumnright1.Enabled = True
            CBcolumnright2.Enabled = True
            CBcolumnright3.Enabled = True
            CBcolumnright4.Enabled = True
            CBcolumnright5.Enabled = True

        Else
            ' The texts are reset before the boxes are disabled, so GetColumnFields later reads
            ' the fixed defaults: "Name" in left slot 1 and "none" everywhere else.
            CBcolumnleft1.Text = "Name"
            CBcolumnleft2.Text = "none"
            CBcolumnleft3.Text = "none"
            CBcolumnleft4.Text = "none"
            CBcolumnleft5.Text = "none"

            CBcolumnright1.Text = "none"
            CBcolumnright2.Text = "none"
            CBcolumnright3.Text = "none"
            CBcolumnright4.Text = "none"
            CBcolumnright5.Text = "none"

            Dim i As Integer
            For i = 1 To 5
            Next i

            CBcolumnleft1.Enabled = False
            CBcolumnleft2.Enabled = False
            CBcolumnleft3.Enabled = False
            CBcolumnleft4.Enabled = False
            CBcolumnleft5.Enabled = False

            CBcolumnright1.Enabled = False
            CBcolumnright2.Enabled = False
            CBcolumnright3.Enabled = False
            CBcolumnright4.Enabled = False
            CBcolumnright5.Enabled = False

        End If
    End Sub


    ''' <summary>
    ''' However the window is closed, the same shutdown routine runs that HandleCancel calls.
    ''' </summary>
    Private Sub Formchoosecolumns_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        cleanupandend()
    End Sub


    ''' <summary>
    ''' Maps a column number to the first argument of setfontsize, and the second argument is 10 in
    ''' every case. For example, col 3 gives setfontsize(14, 10) and col 12 gives setfontsize(18,
    ''' 10). Numbers outside 1 to 20 match no case and change nothing.
    ''' </summary>
    Public Sub Setcolumnheadingfontsize(col As Integer)
        With OBJMilestonesTemp
            Select Case col
                Case 1
                    .setfontsize(12, 10)
                Case 2
                    .setfontsize(13, 10)
                Case 3
                    .setfontsize(14, 10)
                Case 4
                    .setfontsize(15, 10)
                Case 5
                    .setfontsize(16, 10)
                Case 6
                    .setfontsize(24, 10)
                Case 7
                    .setfontsize(25, 10)
                Case 8
                    .setfontsize(26, 10)
                Case 9
                    .setfontsize(27, 10)
                Case 10
                    .setfontsize(28, 10)
                Case 11
                    .setfontsize(17, 10)
                Case 12
                    .setfontsize(18, 10)
                Case 13
                    .setfontsize(19, 10)
                Case 14
                    .setfontsize(20, 10)
                Case 15
                    .setfontsize(21, 10)
                Case 16
                    .setfontsize(29, 10)
                Case 17
                    .setfontsize(30, 10)
                Case 18
                    .setfontsize(31, 10)
                Case 19
                    .setfontsize(32, 10)
                Case 20
                    .setfontsize(33, 10)
            End Select
        End With
    End Sub

    Private Sub Formchoosecolumns_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load


        fnname = "frmchoosecolumns_Load"
        Logthis("1", "frmchoosecolumns_Load")

        ' The form is positioned first, before any data is loaded.
        MoveTheForm(Me)

        ' The arrays are reloaded from the registry only in wizard mode; otherwise they keep their
        ' current values.
        If WhichMain = "wizard" Then
            Getcolumnsfromregistry()
        End If


        ' With the flag False, the Text assignments below can raise SelectedIndexChanged without
        ' side effects. Fixfields skips the refresh, and GetColumnFields does nothing, so
        ' half-filled boxes cannot overwrite the arrays or the registry.
        bChooseColumnsInitialized = False

        ' Every box gets the same field list before its Text is set from the arrays.
        setupcombobox(CBcolumnleft1, FieldArrayList)
        setupcombobox(CBcolumnleft2, FieldArrayList)
        setupcombobox(CBcolumnleft3, FieldArrayList)
        setupcombobox(CBcolumnleft4, FieldArrayList)
        setupcombobox(CBcolumnleft5, FieldArrayList)

        setupcombobox(CBcolumnright1, FieldArrayList)
        setupcombobox(CBcolumnright2, FieldArrayList)
        setupcombobox(CBcolumnright3, FieldArrayList)
        setupcombobox(CBcolumnright4, FieldArrayList)
        setupcombobox(CBcolumnright5, FieldArrayList)

        Try
            fnname = "frmchoosecolumns-choosecolumns_Load"
            Dim int16 As Integer
            fnname = "load choosecolumns"

            ' The symbology type is lowercased before comparing, so any casing of the space-saver
            ' type locks the boxes to the Name-only layout.
            If LCase(WizardSymbologyType) = "ganttbars-spacesaver" Then
                CBcolumnleft1.Text = "name"
                DisableOrEnableColumnFields(0)
            End If

            For int16 = 1 To 10
            Next int16

            If LCase(WizardSymbologyType) = "ganttbars-spacesaver" Then
                CBcolumnleft1.Text = "name"
                DisableOrEnableColumnFields(0)
            Else
                ' Left slot 1 is always assigned from the array, even when it is empty. The other
                ' nine slots are assigned only when non-empty.
                CBcolumnleft1.Text = GetFullUpperCaseText(columnleft(1), columnleft(1))
            End If


            ' When an entry is Nothing or empty, the box keeps the text it already has, either
            ' from setupcombobox or from the reset in DisableOrEnableColumnFields.
            If columnleft(2) IsNot Nothing And columnleft(2) <> "" Then
                CBcolumnleft2.Text = GetFullUpperCaseText(columnleft(2), columnleft(2))
            End If
            If columnleft(3) IsNot Nothing And columnleft(3) <> "" Then
                CBcolumnleft3.Text = GetFullUpperCaseText(columnleft(3), columnleft(3))
            End If
            If columnleft(4) IsNot Nothing And columnleft(4) <> "" Then
                CBcolumnleft4.Text = GetFullUpperCaseText(columnleft(4), columnleft(4))
            End If
            If columnleft(5) IsNot Nothing And columnleft(5) <> "" Then
                CBcolumnleft5.Text = GetFullUpperCaseText(columnleft(5), columnleft(5))
            End If

            If columnright(1) IsNot Nothing And columnright(1) <> "" Then
                CBcolumnright1.Text = GetFullUpperCaseText(columnright(1), columnright(1))
            End If
            If columnright(2) IsNot Nothing And columnright(2) <> "" Then
                CBcolumnright2.Text = GetFullUpperCaseText(columnright(2), columnright(2))
            End If
            If columnright(3) IsNot Nothing And columnright(3) <> "" Then
                CBcolumnright3.Text = GetFullUpperCaseText(columnright(3), columnright(3))
            End If
            If columnright(4) IsNot Nothing And columnright(4) <> "" Then
                CBcolumnright4.Text = GetFullUpperCaseText(columnright(4), columnright(4))
            End If
            If columnright(5) IsNot Nothing And columnright(5) <> "" Then
                CBcolumnright5.Text = GetFullUpperCaseText(columnright(5), columnright(5))
            End If

            ' This runs while the flag is still False, so GetColumnFields is skipped and the
            ' preview is built from the registry values loaded above.
            UpdatewizardcolumnsAndRefresh()
        Catch ex As Exception
            ' On any error the rest of the loading is skipped, but the flag is still set and the
            ' picture is still redrawn below.
            Logerrormessage("E1", "frmchoossecolumnsLoad")
        End Try
        ' From here on, every combo change flows through Fixfields into the full refresh path.
        bChooseColumnsInitialized = True
        updatepic(FormWizardChooseColumnsx)

    End Sub


    Public Sub UpdatewizardcolumnsAndRefresh()
        Logthis("1", "updatewizardcolumnsAndRefresh")

        ' UpdateWizardColumns may set nextrightcolumn through Formatcolumnswizard. If that step
        ' failed before its counting loop, nextrightcolumn can still be 0, and the line below
        ' falls back to 11, the first right slot.
        UpdateWizardColumns()
        If nextrightcolumn = 0 Then nextrightcolumn = 11
        ' The preview is flagged as stale before updatepic redraws it.
        bNeedToUpdatePreview = True
        updatepic(FormWizardChooseColumnsx)

    End Sub

    Public Sub Formatcolumnswizard()
        Logthis("1", "formatcolumnswizard")
        fnname = "formatcolumnswizard"
        Try
            Dim kk As Integer, columnposition As Integer, i As Integer

            ' Only wizard mode formats columns. The registry is reread here, and because
            ' GetColumnFields has just saved the box values, those stored values match the boxes.
            If WhichMain = "wizard" Then
                Getcolumnsfromregistry()

                ' Slot 1 is formatted first as a name column with the heading "Name". The call
                ' below then formats it again from columnleft(1). Because Formatsinglecolumnwizard
                ' replaces the heading with Heading1 from SetColumnProperties, the "Name" heading
                ' only survives into that code, not past it.
                Formatsinglecolumnwizard(1, "Name", "", 4, "name")
                If columnleft(1) <> "none" And columnleft(1) IsNot Nothing Then
                    Formatsinglecolumnwizard(1, "", "", 4, columnleft(1))
                Else
                    ' When left slot 1 is "none" or Nothing, format 9 gives it width 0, so even
                    ' the name column is hidden.
                    Formatsinglecolumnwizard(1, "", "", 9, "name")

                End If
                ' The 4 passed for a chosen column only needs to differ from 9. Inside
                ' Formatsinglecolumnwizard it is replaced by 8 for date fields, or else by
                ' ColumnFormatting.
                If columnleft(2) <> "none" And columnleft(2) IsNot Nothing Then
                    Formatsinglecolumnwizard(2, "", "", 4, columnleft(2))
                Else
                    Formatsinglecolumnwizard(2, "", "", 9, "none")

                End If
                If columnleft(3) <> "none" And columnleft(3) IsNot Nothing Then
                    Formatsinglecolumnwizard(3, "", "", 4, columnleft(3))
                Else
                    Formatsinglecolumnwizard(3, "", "", 9, "none")
                End If
                If columnleft(4) <> "none" And columnleft(4) IsNot Nothing Then
                    Formatsinglecolumnwizard(4, "", "", 4, columnleft(4))
                Else
                    Formatsinglecolumnwizard(4, "", "", 9, "none")
                End If
                If columnleft(5) <> "none" And columnleft(5) IsNot Nothing Then
                    Formatsinglecolumnwizard(5, "", "", 4, columnleft(5))
                Else
                    Formatsinglecolumnwizard(5, "", "", 9, "none")
                End If

                ' Right choices 1 to 5 go to column slots 11 to 15, leaving 6 to 10 untouched by
                ' this form.
                If columnright(1) <> "none" And columnright(1) IsNot Nothing Then
                    Formatsinglecolumnwizard(11, "", "", 4, columnright(1))
                Else
                    Formatsinglecolumnwizard(11, "", "", 9, "none")
                End If
                If columnright(2) <> "none" And columnright(2) IsNot Nothing Then
                    Formatsinglecolumnwizard(12, "", "", 4, columnright(2))
                Else
                    Formatsinglecolumnwizard(12, "", "", 9, "none")
                End If
                If columnright(3) <> "none" And columnright(3) IsNot Nothing Then
                    Formatsinglecolumnwizard(13, "", "", 4, columnright(3))
                Else
                    Formatsinglecolumnwizard(13, "", "", 9, "none")
                End If
                If columnright(4) <> "none" And columnright(4) IsNot Nothing Then
                    Formatsinglecolumnwizard(14, "", "", 4, columnright(4))
                Else
                    Formatsinglecolumnwizard(14, "", "", 9, "none")
                End If
                If columnright(5) <> "none" And columnright(5) IsNot Nothing Then
                    Formatsinglecolumnwizard(15, "", "", 4, columnright(5))
                Else
                    Formatsinglecolumnwizard(15, "", "", 9, "none")
                End If
            End If

            ' now update nextrightcolumn variable

            nextrightcolumn = 11
            ' Counts the right slots that are not "none" or Nothing, starting from 11. For
            ' example, with right1 and right2 chosen and the rest "none", the count gives 11 + 2 =
            ' 13. An empty string counts as chosen here. This count runs even outside wizard mode.
            For i = 1 To 5
                If columnright(i) <> "none" And columnright(i) IsNot Nothing Then
                    nextrightcolumn += 1
                End If
            Next i

            ' end of formatcolumns
        Catch ex As Exception
            Logerrormessage("E1", "formatcolumnswizard")
        End Try
    End Sub


    Public Sub UpdateWizardColumns()
        fnname = "UpdateWizardColumns"
        Logthis("1", "UpdateWizardColumns")

        Try
            With OBJMilestonesTemp
                ' Outside wizard mode the whole routine does nothing, and the preview flag is left
                ' as it was.
                If WhichMain = "wizard" Then
                    bNeedtoShowPreview = True
                    ' Before Load finishes, the arrays keep their registry values. After that, the
                    ' current box text is copied into the arrays and the registry first.
                    If bChooseColumnsInitialized Then
                        GetColumnFields()
                    End If

                    ' Only left slots 2 to 5 and right slots 11 to 15 are tagged here, and only
                    ' for entries that are non-empty and not "none". Slot 1 gets its tag inside
                    ' Formatsinglecolumnwizard.
                    If columnleft(2) IsNot Nothing And columnleft(2) <> "" And columnleft(2) <> "none" Then
                        .setcolumnproperty(2, "columntag", columnleft(2))
                    End If
                    If columnleft(3) IsNot Nothing And columnleft(3) <> "" And columnleft(3) <> "none" Then
                        .setcolumnproperty(3, "columntag", columnleft(3))
                    End If
                    If columnleft(4) IsNot Nothing And columnleft(4) <> "" And columnleft(4) <> "none" Then
                        .setcolumnproperty(4, "columntag", columnleft(4))
                    End If
                    If columnleft(5) IsNot Nothing And columnleft(5) <> "" And columnleft(5) <> "none" Then
                        .setcolumnproperty(5, "columntag", columnleft(5))
                    End If

                    If columnright(1) IsNot Nothing And columnright(1) <> "" And columnright(1) <> "none" Then
                        .setcolumnproperty(11, "columntag", columnright(1))
                    End If
                    If columnright(2) IsNot Nothing And columnright(2) <> "" And columnright(2) <> "none" Then
                        .setcolumnproperty(12, "columntag", columnright(2))
                    End If
                    If columnright(3) IsNot Nothing And columnright(3) <> "" And columnright(3) <> "none" Then
                        .setcolumnproperty(13, "columntag", columnright(3))
                    End If
                    If columnright(4) IsNot Nothing And columnright(4) <> "" And columnright(4) <> "none" Then
                        .setcolumnproperty(14, "columntag", columnright(4))
                    End If
                    If columnright(5) IsNot Nothing And columnright(5) <> "" And columnright(5) <> "none" Then
                        .setcolumnproperty(15, "columntag", columnright(5))
                    End If

                    ' The formatting pass sets the tags again for every chosen slot and hides the
                    ' unchosen ones.
                    Formatcolumnswizard()
                    bNeedtoShowPreview = True

                End If
            End With
        Catch ex As Exception
            Logerrormessage("E1", "updatewizardcolumns")
        End Try

    End Sub

    ''' <summary>
    ''' Does the same copying and saving as GetColumnFields but without checking
    ''' bChooseColumnsInitialized. The registry keys match those read by Getcolumnsfromregistry.
    ''' </summary>
    Public Sub Savecolumnstoregistry()

        Logthis("1", "savecolumnstoregistry")
        fnname = "savecolumnstoregistry"

        columnleft(1) = FixedUpText(CBcolumnleft1.Text)
        columnleft(2) = FixedUpText(CBcolumnleft2.Text)
        columnleft(3) = FixedUpText(CBcolumnleft3.Text)
        columnleft(4) = FixedUpText(CBcolumnleft4.Text)
        columnleft(5) = FixedUpText(CBcolumnleft5.Text)

        columnright(1) = FixedUpText(CBcolumnright1.Text)
        columnright(2) = FixedUpText(CBcolumnright2.Text)
        columnright(3) = FixedUpText(CBcolumnright3.Text)
        columnright(4) = FixedUpText(CBcolumnright4.Text)
        columnright(5) = FixedUpText(CBcolumnright5.Text)

        Saveregistrysetting("columnleft1", columnleft(1))
        Saveregistrysetting("columnleft2", columnleft(2))
        Saveregistrysetting("columnleft3", columnleft(3))
        Saveregistrysetting("columnleft4", columnleft(4))
        Saveregistrysetting("columnleft5", columnleft(5))

        Saveregistrysetting("columnright1", columnright(1))
        Saveregistrysetting("columnright2", columnright(2))
        Saveregistrysetting("columnright3", columnright(3))
        Saveregistrysetting("columnright4", columnright(4))
        Saveregistrysetting("columnright5", columnright(5))


    End Sub

    ''' <summary>
    ''' Missing settings default to "name" for left slot 1 and "none" for the other nine slots.
    ''' </summary>
    Public Sub Getcolumnsfromregistry()
        Logthis("1", "getcolumnsfromregistry")
        fnname = "getcolumnsfromregistry"
        columnleft(1) = Getregistrysetting("columnleft1", "name")
        columnleft(2) = Getregistrysetting("columnleft2", "none")
        columnleft(3) = Getregistrysetting("columnleft3", "none")
        columnleft(4) = Getregistrysetting("columnleft4", "none")
        columnleft(5) = Getregistrysetting("columnleft5", "none")


        columnright(1) = Getregistrysetting("columnright1", "none")
        columnright(2) = Getregistrysetting("columnright2", "none")
        columnright(3) = Getregistrysetting("columnright3", "none")
        columnright(4) = Getregistrysetting("columnright4", "none")
        columnright(5) = Getregistrysetting("columnright5", "none")

        ' Runs only after all ten entries are loaded, so it sees the complete set.
        Checkfororspecialblankcolumns()
    End Sub

    ''' <summary>
    ''' All parameters are ByRef. When callers pass columnleft or columnright elements, any change
    ''' to columntypex is written back into those arrays, while literals are passed as temporary
    ''' copies. A colformat of 9 hides the column; 8 is the date format; otherwise the format comes
    ''' from ColumnFormatting.
    ''' </summary>
    Public Sub Formatsinglecolumnwizard(ByRef col As Integer, ByRef colheadingline1 As String, ByRef colheadingline2 As String, ByRef colformat As Integer, ByRef columntypex As String)

        Dim EndColumnPosition As Double
        Dim cleannumberdecimals As Integer

        Dim tempprecision As Integer
        Dim columnposition As Double
        EndColumnPosition = 0

        fnname = "formatsinglecolumnwizard"
        Try
            With OBJMilestonesTemp
                ' Font style and font size are reset only when no custom construct template is in
                ' use, so a template's fonts are kept.
                If BUsingCustomConstructTemplate = False Then

                    .setfontstyle(col, 0) ' regular font

                End If

                ' IndicatorType is cleared for every column, hidden or not.
                .setcalculationcolumnproperties(col, "IndicatorType", 0)

                ' The date check runs before the 9 test, so a valid date field is shown with
                ' format 8 even if the caller asked to hide it.
                If (Isavaliddatefield(columntypex)) Then colformat = 8

                ' col is smartcolumn 'none'

                If colformat = 9 Then

                    ' The hidden path only clears SmartColumn and sets width 0. Headings, the tag
                    ' and the page width are left untouched.
                    .setcolumnproperty(col, "SmartColumn", "none")

                    .setcolumnwidth(col, 0) ' according to constraints, so column is not displayed
                Else ' colformat <> 9
                    ' determine format stuff from columntype
                    SetColumnProperties(columntypex) ' this sets up some variables based on the column type
                    ' SetColumnProperties must run first, because it fills the shared Heading1,
                    ' Heading2 and ColumnFormatting read here. The caller's heading arguments are
                    ' discarded.
                    colheadingline1 = Heading1
                    colheadingline2 = Heading2

                    ' A date format of 8 is kept; any other value is replaced by ColumnFormatting.
                    If colformat <> 8 Then colformat = ColumnFormatting
                    fnname = "formatsinglecolumnwizard"
                    .setcolumnproperty(col, "SmartColumn", "none")

                    .setcolumnproperty(col, "DisplayJulianAsDate", 0)
                    .setcolumnproperty(col, "textalign", 0)
                    fnname = "formatsinglecolumn"

                    errortext = "start"

                    .setcolumnproperty(col, "columntag", columntypex)
                    .setcolumnproperty(col, "Indent", 0.0)
                    If columntypex <> "leave" And columntypex <> "special" Then
                        .setcolumnproperty(col, "ColumnTag", columntypex)
                    End If

                    If columntypex = "name" Then colformat = 2
                    If BUsingCustomConstructTemplate = False Then .setcolumnproperty(col, "Fontsize", -1)
                    .setcolumnproperty(col, "Hidden", "no")

                    ' SmartColumn is reset to "none" before the format blocks, so only formats 3,
                    ' 5, 6, 7 and a confirmed date under 8 turn it back to "values".
                    If columntypex <> "leave" And columntypex <> "special" Then .setcolumnproperty(col, "SmartColumn", "none") ' this gets rid of heading and everything
                    ' A "name" column is first set to 2 above and then to 4 here, so it always
                    ' takes the format 4 block. After this check, columntypex goes through
                    ' FixedUpText, and through ByRef the normalized text reaches the caller's
                    ' array element.
                    If columntypex = "name" Or columntypex = "name" Then colformat = 4
                    ' see if we can fix the upper case in the column type 
                    columntypex = FixedUpText(columntypex)

                    ' Each heading is compared against a single space, so Nothing and empty
                    ' strings fail the test. A blank first line keeps its previous value, but a
                    ' blank second line is explicitly cleared.
                    If colheadingline1 > " " Then
                        .setcolumnproperty(col, "ColumnHeadingLine1", colheadingline1)
                    End If


                    If colheadingline2 > " " Then

                        .setcolumnproperty(col, "ColumnHeadingLine2", colheadingline2)
                    Else
                        .setcolumnproperty(col, "ColumnHeadingLine2", "")
                    End If
                    .setcolumnproperty(col, "Hidden", "No")

                    ' Format 3: right-aligned values shown as currency with 0 decimals, at width
                    ' 1.0.
                    If colformat = 3 Then ' notes 1

                        .setcolumnproperty(col, "TextAlign", 2)

                        .setcolumnproperty(col, "SmartColumn", "Values")
                        .setcolumnproperty(col, "numberDecimals", "0")
                        tempprecision = 1
                        .setcolumnproperty(col, "DisplayColumnAsCurrency", 1)
                        .setcalculationcolumnproperties(col, "AddPercentSign", 0)
                        .setcalculationcolumnproperties(col, "IndicatorType", 0)
                        .setcolumnwidth(col, 1.0) ' reset from above
                    End If

                    If colformat = 2 Then ' notes 2
                        .setcolumnproperty(col, "TextAlign", 0)
                        .setcolumnwidth(col, 2)
                        .setcolumnwidth(col, 1.0)
                    End If


                    ' Format 4, which name columns use: left-aligned with a 0.15 indent and width
                    ' 2.0.
                    If colformat = 4 Then ' notes 3
                        .setcolumnproperty(col, "TextAlign", 0)

                        .setcolumnproperty(col, "Indent", 0.15)

                        .setcolumnwidth(col, 2)

                        .setcolumnwidth(col, 2.0)
                    End If
                    ' Format 5: right-aligned percentage with the percent sign added and 1
                    ' decimal, at width 0.8, with only keyed values in summary lines.
                    If colformat = 5 Then
                        tempprecision = 1
                        .setcolumnproperty(col, "TextAlign", 2)

                        .setcolumnproperty(col, "SmartColumn", "Values")
                        .setcalculationcolumnproperties(col, "AddPercentSign", 1)

                        .setcalculationcolumnproperties(col, "JustShowKeyedValueInsummaryLines", 1)
                        .setcolumnproperty(col, "DisplayColumnAsCurrency", 0)
                        .setcalculationcolumnproperties(col, "PercentIs0to1", 0)
                        .setcolumnproperty(col, "numberDecimals", "1")
                        .setcolumnwidth(col, 0.8)

                    End If

                    ' This runs for every shown column whatever its format. It uses
                    ' setcolumnproperty, not the calculation setter that format 5 uses above.
                    .setcolumnproperty(col, "PercentIs0to1", "false")

                    ' Format 6: right-aligned plain values with 2 decimals at width 1.0.
                    If colformat = 6 Then
                        tempprecision = 1
                        .setcolumnproperty(col, "SmartColumn", "Values")
                        .setcolumnproperty(col, "numberDecimals", "2")
                        .setcalculationcolumnproperties(col, "AddPercentSign", 0)
                        .setcolumnproperty(col, "DisplayColumnAsCurrency", 0)
                        .setcolumnproperty(col, "TextAlign", 2)
                        .setcolumnwidth(col, 1.0)

                    End If

                    ' Format 7 is like format 6 but shows only keyed values in summary lines.
                    If colformat = 7 Then
                        tempprecision = 1
                        .setcolumnproperty(col, "SmartColumn", "Values")
                        .setcolumnproperty(col, "numberDecimals", "2")
                        .setcalculationcolumnproperties(col, "AddPercentSign", 0)
                        .setcolumnproperty(col, "DisplayColumnAsCurrency", 0)
                        .setcolumnproperty(col, "TextAlign", 2)
                        .setcalculationcolumnproperties(col, "JustShowKeyedValueInsummaryLines", 1)
                        .setcolumnwidth(col, 1.0)


                    End If
                    ' Every format 8 column gets width 1. The date settings apply only if the
                    ' fixed-up column type still passes the date check, so a format 8 that came
                    ' from ColumnFormatting without a date field stays plain.
                    If colformat = 8 Then
                        .setcolumnwidth(col, 1)
                        If Isavaliddatefield(columntypex) Then

                            .setcolumnproperty(col, "TextAlign", 2)

                            .setcolumnproperty(col, "SmartColumn", "values")
                            .setcolumnproperty(col, "DisplayJulianAsDate", 1)

                            .setcolumnproperty(col, "JustShowKeyedValueInSummaryLines", 1)
                            .setcolumnwidth(col, 1.0)
                        End If


                    End If

                    ' The minimum page width is recalculated after each shown column; hidden
                    ' columns skip this step.
                    Setminpagewidth()


                End If
            End With


        Catch ex As Exception
            ' On failure, the column keeps whatever properties were set before the error.
            Logerrormessage("E1", "formatsinglecolumnwizard")
        End Try
    End Sub

    Private Sub Addallfields()
        Logthis("1", "addallfields")
        fnname = "addallfields"
        fnname = "frmchoosecolumns-addallfields"
        Dim i As Integer

        With Me
            For i = 1 To 10
            Next i

        End With

    End Sub

    Private Sub BTNMainMenu_Click(eventSender As Object, eventArgs As EventArgs)

        fnname = "frmchoosecolumns_MAINMenuButton_Click"
        Logthis("1", "frmchoosecolumns_MAINMenuButton_Click")
        fnname = "frmchoosecolumns-MainMenuButton_Click"
        ' Hands the main window form and this form to Shownewform.
        Shownewform(FormMainWindowx, Me)
    End Sub


    ''' <summary>
    ''' Before Load finishes, this does nothing, so the arrays and registry keep their loaded
    ''' values. After that, it normalizes each box's text with FixedUpText and saves it under the
    ''' keys Getcolumnsfromregistry reads, so the reread in Formatcolumnswizard returns the same
    ''' values.
    ''' </summary>
    Public Sub GetColumnFields()
        fnname = "GetColumnFields"
        Logthis("1", "GetColumnFields")
        Try
            fnname = "frmchoosecolumns-getcolumnfields"
            If bChooseColumnsInitialized = False Then

            Else
                columnleft(1) = FixedUpText(CBcolumnleft1.Text)
                columnleft(2) = FixedUpText(CBcolumnleft2.Text)
                columnleft(3) = FixedUpText(CBcolumnleft3.Text)
                columnleft(4) = FixedUpText(CBcolumnleft4.Text)
                columnleft(5) = FixedUpText(CBcolumnleft5.Text)

                columnright(1) = FixedUpText(CBcolumnright1.Text)
                columnright(2) = FixedUpText(CBcolumnright2.Text)
                columnright(3) = FixedUpText(CBcolumnright3.Text)
                columnright(4) = FixedUpText(CBcolumnright4.Text)
                columnright(5) = FixedUpText(CBcolumnright5.Text)

                Saveregistrysetting("columnleft1", columnleft(1))
                Saveregistrysetting("columnleft2", columnleft(2))
                Saveregistrysetting("columnleft3", columnleft(3))
                Saveregistrysetting("columnleft4", columnleft(4))
                Saveregistrysetting("columnleft5", columnleft(5))

                Saveregistrysetting("columnright1", columnright(1))
                Saveregistrysetting("columnright2", columnright(2))
                Saveregistrysetting("columnright3", columnright(3))
                Saveregistrysetting("columnright4", columnright(4))
                Saveregistrysetting("columnright5", columnright(5))

            End If
        Catch ex As Exception
            Logerrormessage("E1", "getcolumnfields")
        End Try

    End Sub

    ''' <summary>
    ''' Each of the ten boxes routes its selection change to Fixfields, passing itself.
    ''' </summary>
    Private Sub CBcolumnleft2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBcolumnleft2.SelectedIndexChanged
        Fixfields(CBcolumnleft2)
    End Sub

    Private Sub CBcolumnleft3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBcolumnleft3.SelectedIndexChanged
        Fixfields(CBcolumnleft3)
    End Sub

    Private Sub CBcolumnleft4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBcolumnleft4.SelectedIndexChanged
        Fixfields(CBcolumnleft4)
    End Sub

    Private Sub CBcolumnleft5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBcolumnleft5.SelectedIndexChanged
        Fixfields(CBcolumnleft5)
    End Sub

    Private Sub CBcolumnright1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBcolumnright1.SelectedIndexChanged
        Fixfields(CBcolumnright1)
    End Sub

    Private Sub CBcolumnright2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBcolumnright2.SelectedIndexChanged
        Fixfields(CBcolumnright2)
    End Sub

    Private Sub CBcolumnright3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBcolumnright3.SelectedIndexChanged
        Fixfields(CBcolumnright3)
    End Sub

    Private Sub CBcolumnright4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBcolumnright4.SelectedIndexChanged
        Fixfields(CBcolumnright4)
    End Sub

    Private Sub CBcolumnright5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBcolumnright5.SelectedIndexChanged
        Fixfields(CBcolumnright5)
    End Sub

    Private Sub CBcolumnleft1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBcolumnleft1.SelectedIndexChanged
        Fixfields(CBcolumnleft1)
    End Sub

    ''' <summary>
    ''' A selection whose first three characters are "---" is replaced with "none". For example,
    ''' "---abc" becomes "none", while "--x" is kept. Once Load has finished, every change also
    ''' refreshes the columns and the preview.
    ''' </summary>
    Public Sub Fixfields(fieldin As Object)
        Logthis("1", "fixfields")
        Dim tempstring As String
        tempstring = Strings.Left(fieldin.Text, 3)

        If tempstring = "---" Then
            fieldin.Text = "none"
        End If

        If bChooseColumnsInitialized Then UpdatewizardcolumnsAndRefresh()

    End Sub


    Private Sub HandleHelp()
        Showthehelp(Me)
    End Sub

    ''' <summary>
    ''' The form is hidden before the shutdown routine runs.
    ''' </summary>
    Private Sub HandleCancel()

        Me.Hide()
        cleanupandend()

    End Sub

    Private Sub TXTBack_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub TXTFinish_Click(sender As Object, e As EventArgs)

        HandleFinish()
    End Sub

    Private Sub TXTCancel_Click(sender As Object, e As EventArgs)

        HandleCancel()
    End Sub

    Private Sub TXTHelp_Click(sender As Object, e As EventArgs)

        HandleHelp()
    End Sub

    ''' <summary>
    ''' The position is recorded before switching forms. The space-saver test here is exact, without
    ''' the LCase used in Load, so a differently cased value leads to the symbology options form
    ''' instead of the symbology chooser.
    ''' </summary>
    Private Sub BACKBUTTON_Click(sender As Object, e As EventArgs) Handles WIZBACKBUTTON.Click
        updateposition(Me)
        If WizardSymbologyType = "ganttbars-spacesaver" Then
            Shownewform(FormWizardChooseSymbologyx, Me)

        Else
            Shownewform(FormWizardSymbologyOptionsx, Me)

        End If
        Me.Hide()
    End Sub


    ''' <summary>
    ''' The box choices are saved to the arrays and registry before the data graphs form is shown.
    ''' </summary>
    Private Sub NEXTBUTTON_Click(sender As Object, e As EventArgs) Handles WIZNEXTBUTTON.Click
        fnname = "frmchoosecolumns_NextButton_Click"
        Logthis("1", "frmchoosecolumns_Nextbutton_Click")
        GetColumnFields()
        updateposition(Me)

        Shownewform(FormWizardDataGraphsx, Me)
        Me.Hide()

    End Sub

    ''' <summary>
    ''' The choices are already in the arrays and registry at this point, because every combo change
    ''' runs GetColumnFields through the refresh path.
    ''' </summary>
    Private Sub FINISHBUTTON_Click(sender As Object, e As EventArgs) Handles WIZFINISHBUTTON.Click
        Me.Hide()
        HandleFinish()

    End Sub

    ''' <summary>
    ''' Records the position, hides the form, then runs HandleUserCancel rather than HandleCancel.
    ''' </summary>
    Private Sub CANCELBUTTON_Click(sender As Object, e As EventArgs) Handles WIZCANCELBUTTON.Click
        updateposition(Me)
        Me.Hide()
        HandleUserCancel()
    End Sub

    Private Sub HELPBUTTON_Click(sender As Object, e As EventArgs)
        HandleHelp()

    End Sub

    ''' <summary>
    ''' Regaining focus redraws the preview picture and repositions the form.
    ''' </summary>
    Private Sub FormWizardChooseColumns_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        updatepic(FormWizardChooseColumnsx)
        MoveTheForm(Me)
    End Sub

    Private Sub FormWizardChooseColumns_Move(sender As Object, e As EventArgs) Handles Me.Move
        formmoved(Me)

    End Sub

    ''' <summary>
    ''' The picture is drawn again once the form first appears.
    ''' </summary>
    Private Sub FormWizardChooseColumns_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        updatepic(FormWizardChooseColumnsx)
    End Sub

    ''' <summary>
    ''' Runs on every activation. The registry values are reloaded first, but once Load has set the
    ''' flag, the refresh calls GetColumnFields, which copies the box text back over them, so the
    ''' boxes' contents win.
    ''' </summary>
    Private Sub FormWizardChooseColumns_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Getcolumnsfromregistry()
        UpdatewizardcolumnsAndRefresh()
    End Sub

End Class
