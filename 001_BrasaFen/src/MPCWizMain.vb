Imports System.Globalization
Imports MSProject = Microsoft.Office.Interop.MSProject

''' <summary>
''' The engine's copy of the wizard's settings (the add-in's MPCWizMain): the same names, types
''' and defaults, filled from the settings store that the add-in writes.
''' </summary>
Module MPCWizMain

    ''' <summary>
    ''' Each method here overwrites fnname on entry, and nested calls overwrite it again. After
    ''' Getcustomconstructsettings returns, it holds "getregistrysetting" from its last
    ''' Getregistrysetting call, not "getcustomconstructsettings".
    ''' </summary>
    Public fnname As String   'this string will be the function it is currently running
    ''' <summary>
    ''' Two methods load this from the same key, "PercentCompleteField", with the same default
    ''' "percentcomplete": Getcustomconstructsettings and mode 2 of Getsetregistrysettings.
    ''' Whichever ran last wins, and both give the same value.
    ''' </summary>
    Public PercentCompleteField As String
    Public BUsingCustomConstructTemplate As Boolean
    Public ShowSelected As Integer
    ''' <summary>
    ''' Mode 2 of Getsetregistrysettings loads this and the nine numbered fields below from the keys
    ''' "iMultBase" and "iMultBase1" to "iMultBase9", each defaulting to 0. Mode 1 does not write
    ''' any of them back.
    ''' </summary>
    Public iMultipleBaseline As Integer
    Public iMultipleBaseline1 As Integer
    Public iMultipleBaseline2 As Integer
    Public iMultipleBaseline3 As Integer
    Public iMultipleBaseline4 As Integer
    Public iMultipleBaseline5 As Integer
    Public iMultipleBaseline6 As Integer
    Public iMultipleBaseline7 As Integer
    Public iMultipleBaseline8 As Integer
    Public iMultipleBaseline9 As Integer
    Public nicknamestringfortag As String
    ''' <summary>
    ''' Loaded by mode 2 from "nicknameforbuild", defaulting to the text "none" rather than an empty
    ''' string.
    ''' </summary>
    Public nicknameforbuild As String
    ''' <summary>
    ''' Loaded by mode 2 with default 1, so an unset key turns the feature on.
    ''' </summary>
    Public setpercentcompleteforindividualbars As Integer
    Public waitlooplength As Integer
    ''' <summary>
    ''' Loaded by mode 2 with default 0, so an unset key leaves it off.
    ''' </summary>
    Public applyshadowsandhighlights As Integer
    Public CustomTemplateType As String
    ''' <summary>
    ''' The CC arrays run from 0 to 10, but Getcustomconstructsettings only writes slots 1 to 9.
    ''' Slots 0 and 10 keep their initial values: 0 for the Integer arrays and Nothing for the
    ''' String arrays.
    ''' </summary>
    Public CCSymShape(0 To 10) As Integer '10
    ''' <summary>
    ''' Holds field keys such as "start" or "baselinefinish" exactly as split from the stored list,
    ''' with no trimming or lowercasing.
    ''' </summary>
    Public CCDateField(0 To 10) As String '10
    Public CCSymbolNote(0 To 10) As String
    Public CCPercentComplete(0 To 10) As Integer
    Public CCSymText1(0 To 10) As String '10
    Public CCSymText2(0 To 10) As String '10
    Public CCSymText3(0 To 10) As String '10
    Public CCBarType(0 To 10) As Integer '10
    Public CCLevel(0 To 10) As Integer '10
    ''' <summary>
    ''' Kept as a 0/1 flag by Getcustomconstructsettings, which turns any other stored number into
    ''' 0.
    ''' </summary>
    Public CCSymShowNote(0 To 10) As Integer
    ''' <summary>
    ''' Mode 2 fills only slots 1 to 5 of columnleft and columnright, from keys "columnleft1" to
    ''' "columnleft5" and "columnright1" to "columnright5". The other slots are untouched.
    ''' </summary>
    Public columnleft(0 To 11) As String
    Public columnright(0 To 11) As String
    ''' <summary>
    ''' GetCustomEnterpriseFieldsFromRegistry writes names here starting at slot 1. A list longer
    ''' than the array raises an out-of-range error, which that method catches and logs.
    ''' </summary>
    Public enterprisefields(0 To 10000) As String
    Public enterprisecontants(0 To 10000) As Long
    ''' <summary>
    ''' GetCustomEnterpriseFieldsFromRegistry sets this before copying any names, so a loop from 1
    ''' to this value covers exactly the slots that call filled when no error occurred.
    ''' </summary>
    Public enterprisefieldcount As Integer
    ''' <summary>
    ''' Mode 2 fills ganttoptionalSymbolText and ganttoptionalsymbolsField in slots 1 to 10 only.
    ''' Slots 0 and 11 to 21 keep whatever they held.
    ''' </summary>
    Public ganttoptionalSymbolText(0 To 21) As String
    ''' <summary>
    ''' Mode 2 fills slots 1 to 4 from "GanttShowOptionalBar1" to "GanttShowOptionalBar4", each
    ''' defaulting to 0.
    ''' </summary>
    Public GanttShowOptionalBar(0 To 11) As Integer
    Public ganttoptionalsymbolsField(0 To 21) As String
    ''' <summary>
    ''' Mode 2 fills slots 1 to 6 from "costtype1" to "costtype6". Slots 0 and 7 are not read from
    ''' the store.
    ''' </summary>
    Public costtype(0 To 7) As String
    Public ganttoptionalsymbolsdatestatusfield As String
    Public ganttoptionalsymbolsnumericstatusfield As String
    ''' <summary>
    ''' Defaults to 1 when read by mode 2. Mode 1 saves it under the same key.
    ''' </summary>
    Public ganttshowstatusline As Integer
    Public ganttshowcurrentdateline As Integer
    Public ganttstoplighttitle As String
    ''' <summary>
    ''' Defaults to 1 when read by mode 2. Mode 1 saves it under the same key.
    ''' </summary>
    Public ganttshowdependencies As Integer
    Public highlightchangeddates As Integer
    Public ganttstoplight2 As String
    Public ganttstoplight1 As String
    Public MSProjectFileName As String
    Public nProjectTaskCount As Integer
    ''' <summary>
    ''' Stored under the key "iBestFit", not under this field's name, in both modes. Default 1.
    ''' </summary>
    Public iSetBestFit As Integer
    ''' <summary>
    ''' graphcum1 and graphcum2 are saved by mode 1 and loaded by mode 2. graphcum3 to graphcum6 are
    ''' only loaded. All six are converted with SmartStringToInt and a second argument of 0, not
    ''' through Getregistrysettinginteger.
    ''' </summary>
    Public graphcum3 As Integer
    Public graphcum1 As Integer
    Public graphcum2 As Integer
    Public graphcum4 As Integer
    Public graphcum5 As Integer
    Public graphcum6 As Integer
    ''' <summary>
    ''' Graph1Type and Graph2Type hold the text "none" when unset.
    ''' </summary>
    Public Graph1Type As String
    Public Graph2Type As String
    Public iOverrideTitle As Integer
    Public iShowBaseline As Integer
    Public iAddProjectSummaryBars As Integer
    ''' <summary>
    ''' Mode 1 writes this value under two keys, "iShowLegend" and "showlegend". Mode 2 reads back
    ''' only "iShowLegend".
    ''' </summary>
    Public iShowLegend As Integer
    Public isDateSensitive As Integer
    Public isBaselineOn As Integer
    Public icriticaltasksRed As Integer
    ''' <summary>
    ''' Loaded with default 10.
    ''' </summary>
    Public LinesPerPage As Integer
    Public majortypestring As String
    Public maxsymbologychoices As Integer
    Public nextrightcolumn As Integer
    Public numberofvaluesetsonDataGraph1 As Integer
    ''' <summary>
    ''' Mode 2 loads this count with default 0. The Graph1 counterpart above is not loaded by this
    ''' module.
    ''' </summary>
    Public numberofvaluesetsonDataGraph2 As Integer
    ''' <summary>
    ''' Mode 1 saves this under both "minortypestring" and "ptemplatename". Mode 2 reads only
    ''' "ptemplatename", with default "basicgantt".
    ''' </summary>
    Public ptemplatename As String
    ''' <summary>
    ''' pagesizex and pagesizey are saved as text with a dot as the decimal mark and parsed back
    ''' with Smartstringtodouble. The defaults are "11." and "8.5".
    ''' </summary>
    Public pagesizex As Double
    Public pagesizey As Double
    Public pagedimensions As String
    ''' <summary>
    ''' Stored under the key "shrink" with default 1.
    ''' </summary>
    Public iReduceRows As Integer
    ''' <summary>
    ''' Loaded with default "spi".
    ''' </summary>
    Public spibarstring As String
    Public spibartype As String
    Public setdateheadings As Integer
    Public ScheduleStopLightColumn As Integer
    Public StartSymbolTextLine1 As String
    Public StartSymbolTextLine2 As String
    Public StartSymbolTextLine3 As String
    Public FinishSymbolTextLine1 As String
    Public FinishSymbolTextLine2 As String
    Public FinishSymbolTextLine3 As String
    Public StartSymbolNoteField As String
    Public FinishSymbolNoteField As String
    Public StartSymbolNoteString As String
    Public FinishSymbolNoteString As String
    ''' <summary>
    ''' Loaded with default "all tasks".
    ''' </summary>
    Public SelectionFlag As String
    Public shadetaskrowpercent As Integer
    Public ShowUniqueIDOnsummary2 As Integer
    ''' <summary>
    ''' Loaded with default "none". Mode 1 saves it under "stoplighttype".
    ''' </summary>
    Public Stoplighttype As String
    Public stoplightnumberfieldA As String
    ''' <summary>
    ''' The A and B stoplight date and number field names each default to "none".
    ''' </summary>
    Public stoplightdatefieldA As String
    Public stoplightdatefieldB As String
    Public stoplightnumberfieldB As String
    ''' <summary>
    ''' The three title overrides default to an empty string, not "none", so an unset override reads
    ''' as empty text.
    ''' </summary>
    Public title1override As String
    Public title2override As String
    Public title3override As String
    ''' <summary>
    ''' Loaded with default 20.
    ''' </summary>
    Public useroutlinelevel As Integer
    ''' <summary>
    ''' Mode 1 saves this and mode 2 loads it with default 1.
    ''' </summary>
    Public WhichSymbologyToolbox As Integer
    Public wizardpath As String
    ''' <summary>
    ''' Mode 2 lowercases this on load, default "wizard". Mode 1 compares it case-sensitively with
    ''' "customtemplate", so a value that went through mode 2 matches whatever case was stored.
    ''' </summary>
    Public WhichMain As String
    Public WizardSymbologyType As String
    ''' <summary>
    ''' CleanupAndEnd2 refreshes this from the store each time it runs, then hands it to the chart.
    ''' </summary>
    Public iAntiAliasSetting As Integer
    Public tasks As MSProject.Tasks
    Public outlineshading As Integer
    Public DontDoLinks As Integer

    ''' <summary>
    ''' Reads CultureInfo.CurrentCulture on every call, so the result follows the current thread's
    ''' culture at call time. For example, it returns "," under a culture that writes decimals with
    ''' a comma and "." under an English culture.
    ''' </summary>
    Public Function Getnumberdecimalseparator() As String
        Dim nfi As NumberFormatInfo = CultureInfo.CurrentCulture.NumberFormat
        Return nfi.NumberDecimalSeparator
    End Function

    ''' <summary>
    ''' Reads the key from the GetSetting store (application "milestones", section "milespc"),
    ''' falling back to defaultvalue when the key is absent, then converts the text with
    ''' SmartStringToInt. Callers pass numeric defaults such as 1, which Visual Basic converts to
    ''' the String parameter. For example, a missing key with default 0 reads "0" and gives 0.
    ''' </summary>
    Public Function Getregistrysettinginteger(ByRef keyname As String, ByRef defaultvalue As String) As Integer
        ' This uses the same name as Getregistrysetting, so fnname cannot tell the two apart.
        fnname = "getregistrysetting"

        ' This 0 is the result only when the conversion inside the Try throws.
        Getregistrysettinginteger = 0
        ' GetSetting runs outside the Try, so a failure reading the store reaches the caller
        ' instead of the E1 log.
        Dim retvalstr As String = GetSetting("milestones", "milespc", LCase(keyname), defaultvalue)
        Try
            ' Non-numeric stored text gives 1, not 0.
            Getregistrysettinginteger = SmartStringToInt(retvalstr, 1)
        Catch ex As Exception
            ' Only a code and the function name are logged. The function then returns the 0 set
            ' above.
            Call Logerrormessage("E1", "Getregistrysettinginteger")
        End Try

    End Function

    ''' <summary>
    ''' Key names are lowercased here and in Saveregistrysetting, as the add-in's wrappers do, so
    ''' a key reads back whatever case its writer used also where the store tells case apart (Mono).
    ''' </summary>
    Public Function Getregistrysetting(ByRef keyname As String, ByRef defaultvalue As String) As String
        ' Returns the stored text unchanged (no trimming, conversion or lowercasing of the value),
        ' or defaultvalue when the key is absent.
        fnname = "getregistrysetting"
        Getregistrysetting = GetSetting("milestones", "milespc", LCase(keyname), defaultvalue)

    End Function

    ''' <summary>
    ''' Loads the custom construct table. Each setting is a comma-separated list read from the
    ''' store, split, and copied entry by entry into slots 1 to 9 of the matching CC array. Numeric
    ''' lists go through CInt, and shape, show-note and bar type are range-checked. Nothing here
    ''' catches errors, and the lists are handled in the order shape, show note, percent complete,
    ''' date, level, note, text 1 to 3, bar type. A bad numeric entry in one list therefore leaves
    ''' every later array with its old contents.
    ''' </summary>
    Public Sub Getcustomconstructsettings()

        ' Each Getregistrysetting call below replaces this name with "getregistrysetting".
        fnname = "getcustomconstructsettings"

        Dim ShapeString, CCDateString, CCText1String, CCText2String, CCText3String, CCSymNoteString As String
        Dim CCPercentCompleteString, CCSymShowNoteString As String
        Dim CCBarTypeString, CCLevelString As String
        Dim iArrayIndex As Integer
        Dim HoldArray() As String
        Dim iArraySize As Integer

        'This sub retrieves the custom construct settings from the registry and builds a custom construct array
        'Init the percent complete field
        PercentCompleteField = Getregistrysetting("PercentCompleteField", "percentcomplete")
        ' The default has seven zeros, so slots 1 to 7 become 0.
        CCSymShowNoteString = Getregistrysetting("CCSymShowNoteString", "0,0,0,0,0,0,0")
        CCPercentCompleteString = Getregistrysetting("CCPercentCompleteString", "0,0,0,0,0,0,0")
        ' Every default shape lies within 0 to 64, so the range check below keeps all seven.
        ShapeString = Getregistrysetting("CCSymShapeString", "3,4,5,6,5,6,7")
        ' This default has 10 entries, but only the first 9 are used after the cap.
        CCLevelString = Getregistrysetting("CCLevelString", "6,6,6,6,6,6,6,6,6,6")
        ' With the default list, slots 1 to 4 get start, finish, baselinestart and baselinefinish,
        ' and slots 5 to 7 get "none".
        CCDateString = Getregistrysetting("CCDateFieldString", "start,finish,baselinestart,baselinefinish,none,none,none")
        ' The three text lists and the note list default to seven "none" entries, filling slots 1
        ' to 7.
        CCText1String = Getregistrysetting("CCSymText1String", "none,none,none,none,none,none,none")
        CCText2String = Getregistrysetting("CCSymText2String", "none,none,none,none,none,none,none")
        CCText3String = Getregistrysetting("CCSymText3String", "none,none,none,none,none,none,none")
        ' The key's mixed case does not matter, because Getregistrysetting lowercases it. The same
        ' holds for "CCBartypestring" below.
        CCSymNoteString = Getregistrysetting("CCSymNoteSTring", "none,none,none,none,none,none,none")
        ' This default has 6 entries, filling slots 1 to 6. Slots 7 to 9 keep their earlier
        ' values.
        CCBarTypeString = Getregistrysetting("CCBartypestring", "1,0,3,0,5,0")

        'set the custom construct symbol array
        HoldArray = Split(ShapeString, ",")

        ' UBound is the last index, one less than the entry count. With the cap at 8, at most 9
        ' entries are copied, into slots 1 to 9. For example, the default shape string has 7
        ' entries and UBound 6, filling CCSymShape(1) to (7).
        iArraySize = UBound(HoldArray)

        ' Capping at 8 keeps the +1 index at or below 9, inside the 0 to 10 arrays.
        If iArraySize > 8 Then
            iArraySize = 8
        End If

        ' An empty string or a one-entry list has UBound 0, so the array keeps its previous
        ' values. The same holds for every list below.
        If iArraySize > 0 Then
            ' CInt parses the text and rounds a fractional number to the nearest integer, with
            ' halves going to the even one. For example, "2.5" gives 2 and "3.5" gives 4, before
            ' the range check.
            For iArrayIndex = 0 To iArraySize
                ' CInt throws on a non-numeric entry and nothing here catches it, so the error
                ' reaches the caller with the earlier slots already set.
                CCSymShape(iArrayIndex + 1) = CInt(HoldArray(iArrayIndex))
                ' Shapes outside 0 to 64 fall back to 1. The symbol bitmaps run from 1 to 64.
                If CCSymShape(iArrayIndex + 1) < 0 Or CCSymShape(iArrayIndex + 1) > 64 Then
                    ' For example, a stored "70" or "-2" becomes 1, while "64" and "0" are kept as
                    ' they are.
                    CCSymShape(iArrayIndex + 1) = 1
                End If
            Next iArrayIndex
        End If

        'set the custom construct  show note array
        HoldArray = Split(CCSymShowNoteString, ",")

        ' Same split, cap and skip rules as the shape list.
        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        ' For example, the default seven zeros give UBound 6 and fill slots 1 to 7 with 0.
        If iArraySize > 0 Then
            For iArrayIndex = 0 To iArraySize
                CCSymShowNote(iArrayIndex + 1) = CInt(HoldArray(iArrayIndex))
                ' Show-note is a 0/1 flag, and any other value becomes 0.
                If CCSymShowNote(iArrayIndex + 1) < 0 Or CCSymShowNote(iArrayIndex + 1) > 1 Then
                    ' For example, a stored "2" becomes 0, and "1" is kept.
                    CCSymShowNote(iArrayIndex + 1) = 0
                End If
            Next iArrayIndex
        End If

        'set the custom construct  array for percent complete
        HoldArray = Split(CCPercentCompleteString, ",")

        ' Same split, cap and skip rules as the shape list.
        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        If iArraySize > 0 Then
            ' A negative or over-100 number is copied as is. Non-numeric text makes CInt throw.
            For iArrayIndex = 0 To iArraySize
                ' Percent complete values, like levels, are stored without a range check.
                CCPercentComplete(iArrayIndex + 1) = CInt(HoldArray(iArrayIndex))
            Next iArrayIndex
        End If

        'set the custom construct date array
        HoldArray = Split(CCDateString, ",")

        ' Same split, cap and skip rules as the shape list.
        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        If iArraySize > 0 Then
            For iArrayIndex = 0 To iArraySize
                ' Split does not trim, so "start, finish" stores " finish" with its leading space
                ' in slot 2.
                CCDateField(iArrayIndex + 1) = HoldArray(iArrayIndex)
            Next iArrayIndex
        End If

        'set the custom construct level array
        HoldArray = Split(CCLevelString, ",")

        ' Same split, cap and skip rules as the shape list.
        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        If iArraySize > 0 Then
            For iArrayIndex = 0 To iArraySize
                ' With the default list, UBound is 9 and is capped to 8, so slots 1 to 9 all
                ' become 6.
                CCLevel(iArrayIndex + 1) = CInt(HoldArray(iArrayIndex))
            Next iArrayIndex
        End If

        'set the custom construct symbol note array
        HoldArray = Split(CCSymNoteString, ",")

        ' Same split, cap and skip rules as the shape list.
        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        If iArraySize > 0 Then
            For iArrayIndex = 0 To iArraySize
                ' The note text is copied unchanged, including any spaces around the commas.
                CCSymbolNote(iArrayIndex + 1) = HoldArray(iArrayIndex)
            Next iArrayIndex
        End If

        'set the custom construct symbol text array1
        HoldArray = Split(CCText1String, ",")

        ' Same split, cap and skip rules as the shape list.
        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        If iArraySize > 0 Then
            For iArrayIndex = 0 To iArraySize
                ' The text is copied as is. An entry of "none" is kept as that literal text.
                CCSymText1(iArrayIndex + 1) = HoldArray(iArrayIndex)
            Next iArrayIndex
        End If
        'set the custom construct symbol text array2
        HoldArray = Split(CCText2String, ",")

        ' Same split, cap and skip rules as the shape list.
        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        If iArraySize > 0 Then
            For iArrayIndex = 0 To iArraySize
                CCSymText2(iArrayIndex + 1) = HoldArray(iArrayIndex)
            Next iArrayIndex
        End If
        'set the custom construct symbol text array3
        HoldArray = Split(CCText3String, ",")

        ' Same split, cap and skip rules as the shape list.
        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        If iArraySize > 0 Then
            For iArrayIndex = 0 To iArraySize
                CCSymText3(iArrayIndex + 1) = HoldArray(iArrayIndex)
            Next iArrayIndex
        End If

        'set the custom construct bar type array
        HoldArray = Split(CCBarTypeString, ",")

        ' Same split, cap and skip rules as the shape list.
        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        If iArraySize > 0 Then
            ' The default "1,0,3,0,5,0" has UBound 5, so slots 1 to 6 get 1, 0, 3, 0, 5 and 0, all
            ' within range.
            For iArrayIndex = 0 To iArraySize
                CCBarType(iArrayIndex + 1) = CInt(HoldArray(iArrayIndex))
                ' Bar types outside 0 to 32 fall back to 1.
                If CCBarType(iArrayIndex + 1) < 0 Or CCBarType(iArrayIndex + 1) > 32 Then
                    ' For example, a stored "33" or "-1" becomes 1, while "32" is kept.
                    CCBarType(iArrayIndex + 1) = 1
                End If
            Next iArrayIndex
        End If

    End Sub

    ''' <summary>
    ''' Reads a comma-separated list of enterprise field names from "EnterpriseFieldList" into
    ''' enterprisefields and sets enterprisefieldcount. Everything runs inside one Try, so any
    ''' failure is logged as E1 and whatever was copied so far stays. For example,
    ''' "text1,flag2,cost3" gives UBound 2, sets the count to 2, and stores "text1" in slot 1 and
    ''' "flag2" in slot 2.
    ''' </summary>
    Public Sub GetCustomEnterpriseFieldsFromRegistry()

        ' A later Getregistrysetting call overwrites this name.
        fnname = "GetCustomEnterpriseFieldsFromRegistry"
        'get custom fields from the registry, if available
        Try
            Dim strList As String
            Dim strconstants As String
            Dim FieldArray() As String
            Dim ConstantArray() As String
            Dim i As Integer
            Dim size As Integer

            ' Both keys default to an empty string. Split then returns one empty entry, giving
            ' UBound 0.
            strList = Getregistrysetting("EnterpriseFieldList", "")
            strconstants = Getregistrysetting("EnterpriseFieldConstants", "")

            FieldArray = Split(strList, ",")
            ConstantArray = Split(strconstants, ",")

            ' size is the comma count, so enterprisefieldcount is one less than the number of
            ' entries and the last entry is not copied. An empty list or a one-entry list copies
            ' nothing.
            size = UBound(FieldArray)
            ' The count is set before the copy loop. If the loop fails partway, for example past
            ' slot 10000, the count still holds the full size.
            enterprisefieldcount = size

            If size > 0 Then
                ' Fields land in slots 1 to size, one above their list position. The server scan
                ' fills from slot 0.
                For i = 1 To size
                    ' Slots above size are not cleared, so names from an earlier, longer list stay
                    ' in the array beyond the new count.
                    enterprisefields(i) = FieldArray(i - 1)
                Next i
            End If
        Catch ex As System.Exception
            Logerrormessage("E1", "GetCustomEnterpriseFieldsFromRegistry")
        End Try
    End Sub

    ''' <summary>
    ''' Shows a modal OK-only box with a fixed title and blocks the calling thread until it is
    ''' dismissed.
    ''' </summary>
    Public Sub DoStandardMessageBox(ByVal messagetodisplay As String)
        MsgBox(messagetodisplay, MsgBoxStyle.OkOnly, "Message from Project to Milestones Wizard")
    End Sub

    ''' <summary>
    ''' Ginstring is passed ByRef and is replaced by FixedUpText's result, so the caller's variable
    ''' holds the fixed-up key after the call. The function returns the display name for a known
    ''' task field key, "none" for empty input or the key "none", and defaultstring for anything
    ''' else.
    ''' </summary>
    Public Function GetFullUpperCaseText(ByRef Ginstring As String, defaultstring As String) As String
        ' fnname is a shared field that holds only the last name written to it, not a call stack.
        fnname = "GetFullUpperCaseText"

        ' This is assigned before FixedUpText and the lookup so that an unmatched key, or an
        ' exception inside the Try, falls back to the caller's default.
        GetFullUpperCaseText = defaultstring
        ' This runs outside the Try, so an exception raised by FixedUpText reaches the caller
        ' instead of being logged below.
        Ginstring = FixedUpText(Ginstring)
        ' Len returns 0 for Nothing as well as for an empty string, so a null result from
        ' FixedUpText also gives "none".
        If Len(Ginstring) < 1 Then
            ' Empty input never returns defaultstring.
            GetFullUpperCaseText = "none"
        Else
            ' The Try covers only the lookup, not the call to FixedUpText above.
            Try
                ' Each case compares the whole string, so a key with any extra characters falls
                ' through to defaultstring. Several keys below share one display name, which means
                ' the mapping cannot be reversed one to one.
                Select Case Ginstring

                    ' Field keys start here. The percent-sign form and the spelled-out form map to
                    ' the same name, so either can be stored.
                    Case "%complete"
                        GetFullUpperCaseText = "% Complete"
                    Case "percentcomplete"
                        GetFullUpperCaseText = "% Complete"
                    Case "%workcomplete"
                        GetFullUpperCaseText = "% Work Complete"
                    Case "percentworkcomplete"
                        GetFullUpperCaseText = "% Work Complete"
                    'default fields
                    Case "actualcost"
                        GetFullUpperCaseText = "Actual Cost"
                    Case "actualduration"
                        GetFullUpperCaseText = "Actual Duration"
                    Case "actualfinish"
                        GetFullUpperCaseText = "Actual Finish"
                    Case "actualovertimecost"
                        GetFullUpperCaseText = "Actual Overtime Cost"
                    Case "actualovertimework"
                        GetFullUpperCaseText = "Actual Overtime Work"
                    Case "actualstart"
                        GetFullUpperCaseText = "Actual Start"
                    Case "actualwork"
                        GetFullUpperCaseText = "Actual Work"
                    Case "acwp"
                        ' Earned-value and index keys such as acwp, bcwp, bcws, cpi, cv, eac, spi,
                        ' sv, tcpi and vac come back fully upper-case rather than title-case.
                        GetFullUpperCaseText = "ACWP"
                    Case "assignment"
                        GetFullUpperCaseText = "Assignment"
                    Case "assignmentdelay"
                        GetFullUpperCaseText = "Assignment Delay"
                    Case "assignmentunits"
                        GetFullUpperCaseText = "Assignment Units"
                    ' The unnumbered baseline keys are separate from "baseline1cost" and the
                    ' others below. "baselinecost" gives "Baseline Cost", with no number.
                    Case "baselinecost"
                        GetFullUpperCaseText = "Baseline Cost"
                    Case "baselineduration"
                        GetFullUpperCaseText = "Baseline Duration"
                    Case "baselinefinish"
                        GetFullUpperCaseText = "Baseline Finish"
                    Case "baselinestart"
                        GetFullUpperCaseText = "Baseline Start"
                    Case "baselinework"
                        GetFullUpperCaseText = "Baseline Work"
                    ' Baselines 1 through 10 each have five fields listed one by one. Adding a
                    ' baseline number means adding all five cases, because no pattern matching is
                    ' done.
                    Case "baseline1cost"
                        GetFullUpperCaseText = "Baseline 1 Cost"
                    Case "baseline1duration"
                        GetFullUpperCaseText = "Baseline 1 Duration"
                    Case "baseline1finish"
                        GetFullUpperCaseText = "Baseline 1 Finish"
                    Case "baseline1start"
                        GetFullUpperCaseText = "Baseline 1 Start"
                    Case "baseline1work"
                        GetFullUpperCaseText = "Baseline 1 Work"
                    Case "baseline2cost"
                        GetFullUpperCaseText = "Baseline 2 Cost"
                    Case "baseline2duration"
                        GetFullUpperCaseText = "Baseline 2 Duration"
                    Case "baseline2finish"
                        GetFullUpperCaseText = "Baseline 2 Finish"
                    Case "baseline2start"
                        GetFullUpperCaseText = "Baseline 2 Start"
                    Case "baseline2work"
                        GetFullUpperCaseText = "Baseline 2 Work"
                    Case "baseline3cost"
                        GetFullUpperCaseText = "Baseline 3 Cost"
                    Case "baseline3duration"
                        GetFullUpperCaseText = "Baseline 3 Duration"
                    Case "baseline3finish"
                        GetFullUpperCaseText = "Baseline 3 Finish"
                    Case "baseline3start"
                        GetFullUpperCaseText = "Baseline 3 Start"
                    Case "baseline3work"
                        GetFullUpperCaseText = "Baseline 3 Work"
                    Case "baseline4cost"
                        GetFullUpperCaseText = "Baseline 4 Cost"
                    Case "baseline4duration"
                        GetFullUpperCaseText = "Baseline 4 Duration"
                    Case "baseline4finish"
                        GetFullUpperCaseText = "Baseline 4 Finish"
                    Case "baseline4start"
                        GetFullUpperCaseText = "Baseline 4 Start"
                    Case "baseline4work"
                        GetFullUpperCaseText = "Baseline 4 Work"
                    Case "baseline5cost"
                        GetFullUpperCaseText = "Baseline 5 Cost"
                    Case "baseline5duration"
                        GetFullUpperCaseText = "Baseline 5 Duration"
                    Case "baseline5finish"
                        GetFullUpperCaseText = "Baseline 5 Finish"
                    Case "baseline5start"
                        GetFullUpperCaseText = "Baseline 5 Start"
                    Case "baseline5work"
                        GetFullUpperCaseText = "Baseline 5 Work"
                    Case "baseline6cost"
                        GetFullUpperCaseText = "Baseline 6 Cost"
                    Case "baseline6duration"
                        GetFullUpperCaseText = "Baseline 6 Duration"
                    Case "baseline6finish"
                        GetFullUpperCaseText = "Baseline 6 Finish"
                    Case "baseline6start"
                        GetFullUpperCaseText = "Baseline 6 Start"
                    Case "baseline6work"
                        GetFullUpperCaseText = "Baseline 6 Work"
                    Case "baseline7cost"
                        GetFullUpperCaseText = "Baseline 7 Cost"
                    Case "baseline7duration"
                        GetFullUpperCaseText = "Baseline 7 Duration"
                    Case "baseline7finish"
                        GetFullUpperCaseText = "Baseline 7 Finish"
                    Case "baseline7start"
                        GetFullUpperCaseText = "Baseline 7 Start"
                    Case "baseline7work"
                        GetFullUpperCaseText = "Baseline 7 Work"
                    Case "baseline8cost"
                        GetFullUpperCaseText = "Baseline 8 Cost"
                    Case "baseline8duration"
                        GetFullUpperCaseText = "Baseline 8 Duration"
                    Case "baseline8finish"
                        GetFullUpperCaseText = "Baseline 8 Finish"
                    Case "baseline8start"
                        GetFullUpperCaseText = "Baseline 8 Start"
                    Case "baseline8work"
                        GetFullUpperCaseText = "Baseline 8 Work"
                    Case "baseline9cost"
                        GetFullUpperCaseText = "Baseline 9 Cost"
                    Case "baseline9duration"
                        GetFullUpperCaseText = "Baseline 9 Duration"
                    Case "baseline9finish"
                        GetFullUpperCaseText = "Baseline 9 Finish"
                    Case "baseline9start"
                        GetFullUpperCaseText = "Baseline 9 Start"
                    Case "baseline9work"
                        GetFullUpperCaseText = "Baseline 9 Work"
                    Case "baseline10cost"
                        GetFullUpperCaseText = "Baseline 10 Cost"
                    Case "baseline10duration"
                        GetFullUpperCaseText = "Baseline 10 Duration"
                    Case "baseline10finish"
                        GetFullUpperCaseText = "Baseline 10 Finish"
                    Case "baseline10start"
                        GetFullUpperCaseText = "Baseline 10 Start"
                    Case "baseline10work"
                        GetFullUpperCaseText = "Baseline 10 Work"
                    Case "bcwp"
                        GetFullUpperCaseText = "BCWP"
                        ' ColumnFormatting is only assigned here and for bcws and spi, and nothing
                        ' in this function resets it. After any other key it still holds whatever
                        ' an earlier call left, so a caller that reads it afterwards has to clear
                        ' it before calling.
                        ColumnFormatting = 3
                    Case "bcws"
                        GetFullUpperCaseText = "BCWS"
                        ColumnFormatting = 3
                    Case "confirmed"
                        GetFullUpperCaseText = "Confirmed"
                    Case "constraintdate"
                        GetFullUpperCaseText = "Constraint Date"
                    Case "constrainttype"
                        GetFullUpperCaseText = "Constraint Type"
                    Case "contact"
                        GetFullUpperCaseText = "Contact"
                    Case "cost"
                        GetFullUpperCaseText = "Cost"
                    ' Numbered custom fields are listed one by one. A number outside the listed
                    ' range falls through to defaultstring: for example, cost11 returns
                    ' defaultstring.
                    Case "cost1"
                        GetFullUpperCaseText = "Cost 1"
                    Case "cost2"
                        GetFullUpperCaseText = "Cost 2"
                    Case "cost3"
                        GetFullUpperCaseText = "Cost 3"
                    Case "cost4"
                        GetFullUpperCaseText = "Cost 4"
                    Case "cost5"
                        GetFullUpperCaseText = "Cost 5"
                    Case "cost6"
                        GetFullUpperCaseText = "Cost 6"
                    Case "cost7"
                        GetFullUpperCaseText = "Cost 7"
                    Case "cost8"
                        GetFullUpperCaseText = "Cost 8"
                    Case "cost9"
                        GetFullUpperCaseText = "Cost 9"
                    Case "cost10"
                        GetFullUpperCaseText = "Cost 10"
                    Case "cpi"
                        GetFullUpperCaseText = "CPI"
                    Case "created"
                        GetFullUpperCaseText = "Created"
                    Case "critical"
                        GetFullUpperCaseText = "Critical"
                    Case "cv"
                        GetFullUpperCaseText = "CV"
                    ' The spaced key matches only if the space is still present after FixedUpText.
                    ' The unspaced form below covers the other case.
                    Case "cv %"
                        GetFullUpperCaseText = "CV%"
                    Case "cv%"
                        GetFullUpperCaseText = "CV%"
                    ' Dates 1 to 10 only. For example, date11 returns defaultstring.
                    Case "date1"
                        GetFullUpperCaseText = "Date 1"
                    Case "date2"
                        GetFullUpperCaseText = "Date 2"
                    Case "date3"
                        GetFullUpperCaseText = "Date 3"
                    Case "date4"
                        GetFullUpperCaseText = "Date 4"
                    Case "date5"
                        GetFullUpperCaseText = "Date 5"
                    Case "date6"
                        GetFullUpperCaseText = "Date 6"
                    Case "date7"
                        GetFullUpperCaseText = "Date 7"
                    Case "date8"
                        GetFullUpperCaseText = "Date 8"
                    Case "date9"
                        GetFullUpperCaseText = "Date 9"
                    Case "date10"
                        GetFullUpperCaseText = "Date 10"
                    Case "deadline"
                        GetFullUpperCaseText = "Deadline"
                    Case "duration"
                        GetFullUpperCaseText = "Duration"
                    ' Durations 1 to 10 only; anything higher falls through to defaultstring.
                    Case "duration1"
                        GetFullUpperCaseText = "Duration 1"
                    Case "duration2"
                        GetFullUpperCaseText = "Duration 2"
                    Case "duration3"
                        GetFullUpperCaseText = "Duration 3"
                    Case "duration4"
                        GetFullUpperCaseText = "Duration 4"
                    Case "duration5"
                        GetFullUpperCaseText = "Duration 5"
                    Case "duration6"
                        GetFullUpperCaseText = "Duration 6"
                    Case "duration7"
                        GetFullUpperCaseText = "Duration 7"
                    Case "duration8"
                        GetFullUpperCaseText = "Duration 8"
                    Case "duration9"
                        GetFullUpperCaseText = "Duration 9"
                    Case "duration10"
                        GetFullUpperCaseText = "Duration 10"
                    Case "durationvariance"
                        GetFullUpperCaseText = "Duration Variance"
                    Case "eac"
                        GetFullUpperCaseText = "EAC"
                    Case "earlyfinish"
                        GetFullUpperCaseText = "Early Finish"
                    Case "earlystart"
                        GetFullUpperCaseText = "Early Start"
                    Case "earnedvaluemethod"
                        ' This display name is an abbreviation and does not follow the key word
                        ' for word.
                        GetFullUpperCaseText = "EV Method"
                    Case "effortdriven"
                        GetFullUpperCaseText = "Effort Driven"
                    Case "estimated"
                        GetFullUpperCaseText = "Estimated"
                    Case "externaltask"
                        GetFullUpperCaseText = "External Task"
                    Case "finish"
                        GetFullUpperCaseText = "Finish"
                    ' Finish 1 to 10 only. The plain "finish" above is a separate field.
                    Case "finish1"
                        GetFullUpperCaseText = "Finish 1"
                    Case "finish2"
                        GetFullUpperCaseText = "Finish 2"
                    Case "finish3"
                        GetFullUpperCaseText = "Finish 3"
                    Case "finish4"
                        GetFullUpperCaseText = "Finish 4"
                    Case "finish5"
                        GetFullUpperCaseText = "Finish 5"
                    Case "finish6"
                        GetFullUpperCaseText = "Finish 6"
                    Case "finish7"
                        GetFullUpperCaseText = "Finish 7"
                    Case "finish8"
                        GetFullUpperCaseText = "Finish 8"
                    Case "finish9"
                        GetFullUpperCaseText = "Finish 9"
                    Case "finish10"
                        GetFullUpperCaseText = "Finish 10"
                    Case "finishslack"
                        GetFullUpperCaseText = "Finish Slack"
                    Case "fixedcost"
                        GetFullUpperCaseText = "Fixed Cost"
                    Case "fixedcostaccrual"
                        GetFullUpperCaseText = "Fixed Cost Accrual"
                    ' Flags 1 to 20. For example, flag21 returns defaultstring.
                    Case "flag1"
                        GetFullUpperCaseText = "Flag 1"
                    Case "flag2"
                        GetFullUpperCaseText = "Flag 2"
                    Case "flag3"
                        GetFullUpperCaseText = "Flag 3"
                    Case "flag4"
                        GetFullUpperCaseText = "Flag 4"
                    Case "flag5"
                        GetFullUpperCaseText = "Flag 5"
                    Case "flag6"
                        GetFullUpperCaseText = "Flag 6"
                    Case "flag7"
                        GetFullUpperCaseText = "Flag 7"
                    Case "flag8"
                        GetFullUpperCaseText = "Flag 8"
                    Case "flag9"
                        GetFullUpperCaseText = "Flag 9"
                    Case "flag10"
                        GetFullUpperCaseText = "Flag 10"
                    Case "flag11"
                        GetFullUpperCaseText = "Flag 11"
                    Case "flag12"
                        GetFullUpperCaseText = "Flag 12"
                    Case "flag13"
                        GetFullUpperCaseText = "Flag 13"
                    Case "flag14"
                        GetFullUpperCaseText = "Flag 14"
                    Case "flag15"
                        GetFullUpperCaseText = "Flag 15"
                    Case "flag16"
                        GetFullUpperCaseText = "Flag 16"
                    Case "flag17"
                        GetFullUpperCaseText = "Flag 17"
                    Case "flag18"
                        GetFullUpperCaseText = "Flag 18"
                    Case "flag19"
                        GetFullUpperCaseText = "Flag 19"
                    Case "flag20"
                        GetFullUpperCaseText = "Flag 20"
                    ' As with "cv %", both spaced and unspaced spellings are listed for this field
                    ' and for hide bar, overtime cost, overtime work and physical % complete.
                    Case "free slack"
                        GetFullUpperCaseText = "Free Slack"
                    Case "freeslack"
                        GetFullUpperCaseText = "Free Slack"
                    Case "hide bar"
                        GetFullUpperCaseText = "Hide Bar"
                    Case "hidebar"
                        GetFullUpperCaseText = "Hide Bar"
                    Case "hyperlink"
                        GetFullUpperCaseText = "Hyperlink"           'note that the actual following underlying wording changes with the indicator shown
                    Case "hyperlinkaddress"
                        GetFullUpperCaseText = "Hyperlink Address"
                    Case "hyperlinkhref"
                        ' The returned text keeps "href" in lower case.
                        GetFullUpperCaseText = "Hyperlink href"
                    Case "hyperlinksubaddress"
                        GetFullUpperCaseText = "Hyperlink Subaddress"
                    ' The singular and plural keys both return the plural "Indicators".
                    Case "indicator"
                        GetFullUpperCaseText = "Indicators"
                    Case "indicators"
                        GetFullUpperCaseText = "Indicators"
                    ' taskid and id are aliases that both give "ID".
                    Case "taskid"
                        GetFullUpperCaseText = "ID"
                    Case "id"
                        GetFullUpperCaseText = "ID"
                    Case "latefinish"
                        GetFullUpperCaseText = "Late Finish"
                    Case "latestart"
                        GetFullUpperCaseText = "Late Start"
                    ' Both leveling keys return the same text.
                    Case "levelindividualassignments"
                        GetFullUpperCaseText = "Level Indivitual Assignments"
                    Case "levelassignments"
                        GetFullUpperCaseText = "Level Indivitual Assignments"
                    Case "levelingcansplit"
                        GetFullUpperCaseText = "Leveling Can Split"
                    Case "levelingdelay"
                        GetFullUpperCaseText = "Leveling Delay"
                    Case "linkedfields"
                        GetFullUpperCaseText = "Linked Fields"
                    Case "marked"
                        GetFullUpperCaseText = "Marked"
                    Case "name"
                        ' Plain single-word keys like this one return the word with its first
                        ' letter capitalised.
                        GetFullUpperCaseText = "Name"
                    Case "notes"
                        GetFullUpperCaseText = "Notes"
                    ' Numbers 1 to 20. For example, number21 returns defaultstring.
                    Case "number1"
                        GetFullUpperCaseText = "Number 1"
                    Case "number2"
                        GetFullUpperCaseText = "Number 2"
                    Case "number3"
                        GetFullUpperCaseText = "Number 3"
                    Case "number4"
                        GetFullUpperCaseText = "Number 4"
                    Case "number5"
                        GetFullUpperCaseText = "Number 5"
                    Case "number6"
                        GetFullUpperCaseText = "Number 6"
                    Case "number7"
                        GetFullUpperCaseText = "Number 7"
                    Case "number8"
                        GetFullUpperCaseText = "Number 8"
                    Case "number9"
                        GetFullUpperCaseText = "Number 9"
                    Case "number10"
                        GetFullUpperCaseText = "Number 10"
                    Case "number11"
                        GetFullUpperCaseText = "Number 11"
                    Case "number12"
                        GetFullUpperCaseText = "Number 12"
                    Case "number13"
                        GetFullUpperCaseText = "Number 13"
                    Case "number14"
                        GetFullUpperCaseText = "Number 14"
                    Case "number15"
                        GetFullUpperCaseText = "Number 15"
                    Case "number16"
                        GetFullUpperCaseText = "Number 16"
                    Case "number17"
                        GetFullUpperCaseText = "Number 17"
                    Case "number18"
                        GetFullUpperCaseText = "Number 18"
                    Case "number19"
                        GetFullUpperCaseText = "Number 19"
                    Case "number20"
                        GetFullUpperCaseText = "Number 20"
                    Case "objects"
                        GetFullUpperCaseText = "Objects"
                    ' Outline codes 1 to 10 only.
                    Case "outlinecode1"
                        GetFullUpperCaseText = "Outline Code 1"
                    Case "outlinecode2"
                        GetFullUpperCaseText = "Outline Code 2"
                    Case "outlinecode3"
                        GetFullUpperCaseText = "Outline Code 3"
                    Case "outlinecode4"
                        GetFullUpperCaseText = "Outline Code 4"
                    Case "outlinecode5"
                        GetFullUpperCaseText = "Outline Code 5"
                    Case "outlinecode6"
                        GetFullUpperCaseText = "Outline Code 6"
                    Case "outlinecode7"
                        GetFullUpperCaseText = "Outline Code 7"
                    Case "outlinecode8"
                        GetFullUpperCaseText = "Outline Code 8"
                    Case "outlinecode9"
                        GetFullUpperCaseText = "Outline Code 9"
                    Case "outlinecode10"
                        GetFullUpperCaseText = "Outline Code 10"
                    Case "outlineposition"
                        GetFullUpperCaseText = "Outline Position"
                    Case "outlinelevel"
                        GetFullUpperCaseText = "Outline Level"
                    ' taskoutlinenumber and outlinenumber are aliases that both give "Outline
                    ' number".
                    Case "taskoutlinenumber"
                        ' The returned text keeps "number" in lower case, unlike most other
                        ' multi-word names here.
                        GetFullUpperCaseText = "Outline number"
                    Case "outlinenumber"
                        GetFullUpperCaseText = "Outline number"
                    Case "overtime cost"
                        GetFullUpperCaseText = "Overtime Cost"
                    Case "overtimecost"
                        GetFullUpperCaseText = "Overtime Cost"
                    Case "overtime work"
                        GetFullUpperCaseText = "Overtime Work"
                    Case "overtimework"
                        GetFullUpperCaseText = "Overtime Work"
                    ' Three spellings map to the same field name: spaced, unspaced with the sign,
                    ' and spelled out.
                    Case "physical % complete"
                        GetFullUpperCaseText = "Physical % Complete"
                    Case "physical%complete"
                        GetFullUpperCaseText = "Physical % Complete"
                    Case "physicalpercentcomplete"
                        GetFullUpperCaseText = "Physical % Complete"
                    Case "predecessors"
                        GetFullUpperCaseText = "Predecessors"
                    ' Preleveled and Preleveling are distinct keys with distinct display names,
                    ' not aliases, so both pairs are kept.
                    Case "preleveledfinish"
                        GetFullUpperCaseText = "Preleveled Finish"
                    Case "prelevelingfinish"
                        GetFullUpperCaseText = "Preleveling Finish"
                    Case "prelevelingstart"
                        GetFullUpperCaseText = "Preleveling Start"
                    Case "preleveledstart"
                        GetFullUpperCaseText = "Preleveled Start"
                    Case "priority"
                        GetFullUpperCaseText = "Priority"
                    Case "project"
                        GetFullUpperCaseText = "Project"
                    Case "recurring"
                        GetFullUpperCaseText = "Recurring"
                    Case "regularwork"
                        GetFullUpperCaseText = "Regular Work"
                    Case "remainingovertimecost"
                        GetFullUpperCaseText = "Remaining Overtime Cost"
                    Case "remainingovertimework"
                        GetFullUpperCaseText = "Remaining Overtime Work"
                    Case "remainingwork"
                        GetFullUpperCaseText = "Remaining Work"
                    Case "remainingcost"
                        GetFullUpperCaseText = "Remaining Cost"
                    Case "resourcegroup"
                        GetFullUpperCaseText = "Resource Group"
                    Case "resourceinitials"
                        GetFullUpperCaseText = "Resource Initials"
                    Case "resourcenames"
                        GetFullUpperCaseText = "Resource Names"
                    Case "resourcephonetics"
                        GetFullUpperCaseText = "Resource Phonetics"
                    Case "resourcetype"
                        GetFullUpperCaseText = "Resource Type"
                    Case "responsepending"
                        GetFullUpperCaseText = "Response Pending"
                    Case "resume"
                        GetFullUpperCaseText = "Resume"
                    Case "rollup"
                        GetFullUpperCaseText = "Rollup"
                    Case "spi"
                        GetFullUpperCaseText = "SPI"
                        ' spi sets a different code than bcwp and bcws. Like those, the value
                        ' stays in place for later calls that match keys without a code.
                        ColumnFormatting = 6
                    Case "start"
                        GetFullUpperCaseText = "Start"
                    ' Start 1 to 10 only. The plain "start" above is a separate field.
                    Case "start1"
                        GetFullUpperCaseText = "Start 1"
                    Case "start2"
                        GetFullUpperCaseText = "Start 2"
                    Case "start3"
                        GetFullUpperCaseText = "Start 3"
                    Case "start4"
                        GetFullUpperCaseText = "Start 4"
                    Case "start5"
                        GetFullUpperCaseText = "Start 5"
                    Case "start6"
                        GetFullUpperCaseText = "Start 6"
                    Case "start7"
                        GetFullUpperCaseText = "Start 7"
                    Case "start8"
                        GetFullUpperCaseText = "Start 8"
                    Case "start9"
                        GetFullUpperCaseText = "Start 9"
                    Case "start10"
                        GetFullUpperCaseText = "Start 10"
                    Case "startslack"
                        GetFullUpperCaseText = "Start Slack"
                    Case "startvariance"
                        GetFullUpperCaseText = "Start Variance"
                    Case "statusindicator"
                        GetFullUpperCaseText = "Status Indicator"
                    ' "stop" and "resume" are separate keys with their own names.
                    Case "stop"
                        GetFullUpperCaseText = "Stop"
                    Case "successors"
                        GetFullUpperCaseText = "Successors"
                    Case "sv"
                        GetFullUpperCaseText = "SV"
                    ' The SV percent text has a space before the sign, unlike "CV%". Each is
                    ' returned as written.
                    Case "sv %"
                        GetFullUpperCaseText = "SV %"
                    Case "sv%"
                        GetFullUpperCaseText = "SV %"
                    Case "taskcalendar"
                        GetFullUpperCaseText = "Task Calendar"
                    Case "tcpi"
                        GetFullUpperCaseText = "TCPI"
                    Case "teamstatuspending"
                        GetFullUpperCaseText = "Team Status Pending"
                    ' Text fields 1 to 30. For example, text31 returns defaultstring.
                    Case "text1"
                        GetFullUpperCaseText = "Text 1"
                    Case "text2"
                        GetFullUpperCaseText = "Text 2"
                    Case "text3"
                        GetFullUpperCaseText = "Text 3"
                    Case "text4"
                        GetFullUpperCaseText = "Text 4"
                    Case "text5"
                        GetFullUpperCaseText = "Text 5"
                    Case "text6"
                        GetFullUpperCaseText = "Text 6"
                    Case "text7"
                        GetFullUpperCaseText = "Text 7"
                    Case "text8"
                        GetFullUpperCaseText = "Text 8"
                    Case "text9"
                        GetFullUpperCaseText = "Text 9"
                    Case "text10"
                        GetFullUpperCaseText = "Text 10"
                    Case "text11"
                        GetFullUpperCaseText = "Text 11"
                    Case "text12"
                        GetFullUpperCaseText = "Text 12"
                    Case "text13"
                        GetFullUpperCaseText = "Text 13"
                    Case "text14"
                        GetFullUpperCaseText = "Text 14"
                    Case "text15"
                        GetFullUpperCaseText = "Text 15"
                    Case "text16"
                        GetFullUpperCaseText = "Text 16"
                    Case "text17"
                        GetFullUpperCaseText = "Text 17"
                    Case "text18"
                        GetFullUpperCaseText = "Text 18"
                    Case "text19"
                        GetFullUpperCaseText = "Text 19"
                    Case "text20"
                        GetFullUpperCaseText = "Text 20"
                    Case "text21"
                        GetFullUpperCaseText = "Text 21"
                    Case "text22"
                        GetFullUpperCaseText = "Text 22"
                    Case "text23"
                        GetFullUpperCaseText = "Text 23"
                    Case "text24"
                        GetFullUpperCaseText = "Text 24"
                    Case "text25"
                        GetFullUpperCaseText = "Text 25"
                    Case "text26"
                        GetFullUpperCaseText = "Text 26"
                    Case "text27"
                        GetFullUpperCaseText = "Text 27"
                    Case "text28"
                        GetFullUpperCaseText = "Text 28"
                    Case "text29"
                        GetFullUpperCaseText = "Text 29"
                    Case "text30"
                        GetFullUpperCaseText = "Text 30"
                    Case "totalslack"
                        GetFullUpperCaseText = "Total Slack"
                    Case "type"
                        GetFullUpperCaseText = "Type"
                    Case "uniqueid"
                        ' "uniqueid" gives "Unique ID", while the two keys below spell "Id" in
                        ' mixed case. Each text is returned exactly as written.
                        GetFullUpperCaseText = "Unique ID"
                    ' The predecessor and successor keys by unique ID and by WBS are separate from
                    ' the plain "predecessors" and "successors" keys above.
                    Case "uniqueidpredecessors"
                        GetFullUpperCaseText = "Unique Id Predecessors"
                    Case "uniqueidsuccessors"
                        GetFullUpperCaseText = "Unique Id Successors"
                    Case "vac"
                        GetFullUpperCaseText = "VAC"
                    Case "wbs"
                        GetFullUpperCaseText = "WBS"
                    Case "wbspredecessors"
                        GetFullUpperCaseText = "WBS Predecessors"
                    Case "wbssuccessors"
                        GetFullUpperCaseText = "WBS Successors"
                    Case "work"
                        GetFullUpperCaseText = "Work"
                    ' An explicit "none" gives "none", the same result as empty input, so this key
                    ' never returns defaultstring.
                    Case "none"
                        GetFullUpperCaseText = "none"
                End Select
            Catch ex As Exception
                ' Only the code E1 and the function name are logged; the exception object itself
                ' is not passed on. The function then returns whatever was assigned before the
                ' throw, which is defaultstring unless a case had already matched.
                Logerrormessage("E1", "GetFullUpperCaseText")
            End Try
        End If
    End Function

    ''' <summary>
    ''' Mode 1 saves the settings fields under the keys that the add-in's saveregistrysettings
    ''' writes; mode 2 reads back into the fields what saveregistrysettings and the wizard
    ''' pages stored. Keys and defaults are the add-in's.
    ''' </summary>
    Public Sub Getsetregistrysettings(ByVal mode As Integer)
        ' Any mode other than 1, including 0 or 3, takes the read branch. One Try covers the whole
        ' body, so an error part way leaves the earlier settings saved or loaded and the later
        ' ones untouched.
        fnname = "getsetregistrysettings"
        ' Loop counter for the numbered keys read in mode 2.
        Dim x As Integer
        Try
            If mode = 1 Then
                ' Numeric fields are passed to Saveregistrysetting directly. Mode 2 reads them
                ' back through Getregistrysettinginteger or SmartStringToInt.
                Call Saveregistrysetting("ganttshowstatusline", ganttshowstatusline)
                Call Saveregistrysetting("ganttshowdependencies", ganttshowdependencies)
                Call Saveregistrysetting("graph1type", Graph1Type)
                Call Saveregistrysetting("graph2type", Graph2Type)
                Call Saveregistrysetting("graphcum1", graphcum1)
                Call Saveregistrysetting("graphcum2", graphcum2)
                Call Saveregistrysetting("ganttshowcurrentdateline", ganttshowcurrentdateline)
                ' Saved and loaded under "GraphUnits". Mode 2 defaults it to "none".
                Call Saveregistrysetting("GraphUnits", GraphUnits)
                Call Saveregistrysetting("icriticaltasksred", icriticaltasksRed)
                Call Saveregistrysetting("iOverrideTitle", iOverrideTitle)
                Call Saveregistrysetting("iBestFit", iSetBestFit)
                Call Saveregistrysetting("iShowBaseline", iShowBaseline)
                Call Saveregistrysetting("iAddProjectSummaryBars", iAddProjectSummaryBars)
                Call Saveregistrysetting("iShowLegend", iShowLegend)
                Call Saveregistrysetting("isdatesensitive", isDateSensitive)
                ' Mode 2 reads this back with default 0.
                Call Saveregistrysetting("iShowNotesOnSchedule", iShowNotesOnSchedule)
                Call Saveregistrysetting("LinesPerPage", LinesPerPage)
                Call Saveregistrysetting("majortypestring", majortypestring)
                ' The same template name is written under two keys, and only "ptemplatename" is
                ' read back in mode 2.
                Call Saveregistrysetting("minortypestring", ptemplatename)
                Call Saveregistrysetting("ptemplatename", ptemplatename)
                ' This assignment converts the Double to text in the current culture. For example,
                ' 8.5 becomes "8,5" where the culture uses a decimal comma.
                Dim spagesizex As String = pagesizex
                Dim spageSizey As String = pagesizey
                ' A Double in its default text form has no group separators, so this changes only
                ' a decimal comma. "8,5" becomes "8.5", and the stored text uses a dot whatever
                ' the culture.
                spagesizex = Replace(spagesizex, ",", ".")
                spageSizey = Replace(spageSizey, ",", ".")
                ' Under "customtemplate" the page size keys keep their earlier stored values.
                If Not WhichMain = "customtemplate" Then
                    Call Saveregistrysetting("pagesizex", spagesizex)
                    Call Saveregistrysetting("pagesizey", spageSizey)
                End If
                ' iReduceRows goes under the key "shrink", matching the key mode 2 reads.
                Call Saveregistrysetting("shrink", iReduceRows)
                Call Saveregistrysetting("shadetaskrowpercent", shadetaskrowpercent)
                Call Saveregistrysetting("stoplight1", ganttstoplight1)
                Call Saveregistrysetting("stoplight2", ganttstoplight2)
                Call Saveregistrysetting("stoplighttype", Stoplighttype)
                Call Saveregistrysetting("showlegend", iShowLegend)
                ' Called with projectrefreshvariable, which mode 2 loads from
                ' "projectrefreshvariable" with default "uniqueid".
                Call Setcommonuniqueid(projectrefreshvariable)
                Call Saveregistrysetting("WhichSymbologyToolbox", WhichSymbologyToolbox)
            Else
                ' saveregistrysettings
                ganttshowstatusline = Getregistrysettinginteger("ganttshowstatusline", 1)
                ganttshowdependencies = Getregistrysettinginteger("ganttshowdependencies", 1)
                Graph1Type = Getregistrysetting("graph1type", "none")
                Graph2Type = Getregistrysetting("graph2type", "none")
                ' Non-numeric stored text here goes to SmartStringToInt with 0 as its second
                ' argument, while Getregistrysettinginteger passes 1. The same text can therefore
                ' load differently depending on the route.
                graphcum1 = SmartStringToInt(Getregistrysetting("graphcum1", "0"), 0)
                graphcum2 = SmartStringToInt(Getregistrysetting("graphcum2", "0"), 0)
                ganttshowcurrentdateline = Getregistrysettinginteger("ganttshowcurrentdateline", 0)
                GraphUnits = Getregistrysetting("GraphUnits", "none")
                icriticaltasksRed = Getregistrysettinginteger("icriticaltasksred", 0)
                iOverrideTitle = Getregistrysettinginteger("iOverrideTitle", 0)
                ' Read from "iBestFit", the key mode 1 writes.
                iSetBestFit = Getregistrysettinginteger("iBestFit", 1)
                iShowBaseline = Getregistrysettinginteger("iShowBaseline", 0)
                iAddProjectSummaryBars = Getregistrysettinginteger("iAddProjectSummaryBars", 1)
                iShowLegend = Getregistrysettinginteger("iShowLegend", 1)
                isDateSensitive = Getregistrysettinginteger("isdatesensitive", 1)
                iShowNotesOnSchedule = Getregistrysettinginteger("iShowNotesOnSchedule", 0)
                LinesPerPage = Getregistrysettinginteger("LinesPerPage", 10)
                majortypestring = Getregistrysetting("majortypestring", "none")
                ' Read only from "ptemplatename". The "minortypestring" copy written by mode 1 is
                ' ignored here.
                ptemplatename = Getregistrysetting("ptemplatename", "basicgantt")
                ' Parsed with Smartstringtodouble. Text written by mode 1 always uses a dot as the
                ' decimal mark.
                pagesizex = Smartstringtodouble(Getregistrysetting("pagesizex", "11."))
                pagesizey = Smartstringtodouble(Getregistrysetting("pagesizey", "8.5"))
                ' Read from "shrink" with default 1.
                iReduceRows = Getregistrysettinginteger("shrink", 1)
                shadetaskrowpercent = Getregistrysettinginteger("shadetaskrowpercent", 0)
                ganttstoplight1 = Getregistrysetting("stoplight1", "none")
                ganttstoplight2 = Getregistrysetting("stoplight2", "none")
                Stoplighttype = Getregistrysetting("stoplighttype", "none")
                WhichSymbologyToolbox = Getregistrysettinginteger("WhichSymbologyToolbox", 1)
                ' This feeds the Setcommonuniqueid call that mode 1 makes.
                projectrefreshvariable = Getregistrysetting("projectrefreshvariable", "uniqueid")
                ' the wizard pages
                WhichMain = LCase(Getregistrysetting("whichmain", "wizard"))
                WizardSymbologyType = Getregistrysetting("wizardsymbologytype", "none")
                SelectionFlag = Getregistrysetting("SelectionFlag", "all tasks")
                ' Default 20 applies when the key is absent.
                useroutlinelevel = Getregistrysettinginteger("useroutlinelevel", 20)
                nicknameforbuild = Getregistrysetting("nicknameforbuild", "none")
                ' Keys are built by appending the number, for example "columnleft3", and
                ' Getregistrysetting lowercases them.
                For x = 1 To 5
                    columnleft(x) = Getregistrysetting("columnleft" & x, "none")
                    columnright(x) = Getregistrysetting("columnright" & x, "none")
                Next x
                ' Keys "costtype1" to "costtype6" fill slots 1 to 6.
                For x = 1 To 6
                    costtype(x) = Getregistrysetting("costtype" & x, "none")
                Next x
                ' These four are only loaded, never saved by mode 1.
                graphcum3 = SmartStringToInt(Getregistrysetting("graphcum3", "0"), 0)
                graphcum4 = SmartStringToInt(Getregistrysetting("graphcum4", "0"), 0)
                graphcum5 = SmartStringToInt(Getregistrysetting("graphcum5", "0"), 0)
                graphcum6 = SmartStringToInt(Getregistrysetting("graphcum6", "0"), 0)
                numberofvaluesetsonDataGraph2 = Getregistrysettinginteger("numberofvaluesetsonDataGraph2", 0)
                StartSymbolTextLine1 = Getregistrysetting("StartSymbolTextLine1", "none")
                StartSymbolTextLine2 = Getregistrysetting("StartSymbolTextLine2", "none")
                StartSymbolTextLine3 = Getregistrysetting("StartSymbolTextLine3", "none")
                FinishSymbolTextLine1 = Getregistrysetting("FinishSymbolTextLine1", "none")
                FinishSymbolTextLine2 = Getregistrysetting("FinishSymbolTextLine2", "none")
                FinishSymbolTextLine3 = Getregistrysetting("FinishSymbolTextLine3", "none")
                ' The key names drop the "Field" suffix of these variables.
                StartSymbolNoteField = Getregistrysetting("StartSymbolNote", "none")
                FinishSymbolNoteField = Getregistrysetting("FinishSymbolNote", "none")
                ' An empty default, unlike the "none" used by most text settings here.
                title1override = Getregistrysetting("title1override", "")
                title2override = Getregistrysetting("title2override", "")
                title3override = Getregistrysetting("title3override", "")
                pagedimensions = Getregistrysetting("pagedimensions", "none")
                ' Same key and default as in Getcustomconstructsettings.
                PercentCompleteField = Getregistrysetting("PercentCompleteField", "percentcomplete")
                spibarstring = Getregistrysetting("spibarstring", "spi")
                ganttstoplighttitle = Getregistrysetting("ganttstoplighttitle", "")
                stoplightnumberfieldA = Getregistrysetting("stoplightnumberfieldA", "none")
                stoplightnumberfieldB = Getregistrysetting("stoplightnumberfieldB", "none")
                stoplightdatefieldA = Getregistrysetting("stoplightdatefieldA", "none")
                stoplightdatefieldB = Getregistrysetting("stoplightdatefieldB", "none")
                ganttoptionalsymbolsdatestatusfield = Getregistrysetting("ganttoptionalsymbolsdatestatusfield", "none")
                ganttoptionalsymbolsnumericstatusfield = Getregistrysetting("ganttoptionalsymbolsnumericstatusfield", "none")
                ' Ten numbered keys per array. The key's mixed case is irrelevant because
                ' Getregistrysetting lowercases it.
                For x = 1 To 10
                    ganttoptionalSymbolText(x) = Getregistrysetting("ganttoptionalSymbolText" & x, "none")
                    ganttoptionalsymbolsField(x) = Getregistrysetting("GanttOptionalSymbolsField" & x, "none")
                Next x
                ' Only four optional bars are read.
                For x = 1 To 4
                    GanttShowOptionalBar(x) = Getregistrysettinginteger("GanttShowOptionalBar" & x, 0)
                Next x
                ' Stored under the key "optionalsymbology".
                iOptionalSymbology = Getregistrysettinginteger("optionalsymbology", 0)
                iMultipleBaseline = Getregistrysettinginteger("iMultBase", 0)
                iMultipleBaseline1 = Getregistrysettinginteger("iMultBase1", 0)
                iMultipleBaseline2 = Getregistrysettinginteger("iMultBase2", 0)
                iMultipleBaseline3 = Getregistrysettinginteger("iMultBase3", 0)
                iMultipleBaseline4 = Getregistrysettinginteger("iMultBase4", 0)
                iMultipleBaseline5 = Getregistrysettinginteger("iMultBase5", 0)
                iMultipleBaseline6 = Getregistrysettinginteger("iMultBase6", 0)
                iMultipleBaseline7 = Getregistrysettinginteger("iMultBase7", 0)
                iMultipleBaseline8 = Getregistrysettinginteger("iMultBase8", 0)
                iMultipleBaseline9 = Getregistrysettinginteger("iMultBase9", 0)
                setpercentcompleteforindividualbars = Getregistrysettinginteger("setpercentcompleteforindividualbars", 1)
                applyshadowsandhighlights = Getregistrysettinginteger("applyshadowsandhighlights", 0)
                highlightchangeddates = Getregistrysettinginteger("highlightchangeddates", 0)
                ' Defaults to 0 when the key is absent.
                IusingCustomCodedTemplate = Getregistrysettinginteger("IusingCustomCodedTemplate", 0)
                codedsymbolscolumnheading = Getregistrysetting("codedsymbolscolumnheading", "none")
                codedsymbolsShowBar = Getregistrysettinginteger("codedsymbolsShowBar", 0)
            End If
        Catch ex As Exception
            ' Logged as E3, unlike the E1 code the other methods use.
            Logerrormessage("E3", "getsetregistrysettings")
        End Try
    End Sub

    ''' <summary>
    ''' Ends a run: the status window is hidden, the saved anti-alias setting goes back to the
    ''' chart and the chart is kept open.
    ''' </summary>
    Public Sub CleanupAndEnd(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        ' Hands straight to CleanupAndEnd2 with the chart object.
        CleanupAndEnd2(ObjMilestones)
    End Sub

    ''' <summary>
    ''' Two separate Try blocks make a failure to hide the status window still let the anti-alias
    ''' setting be restored and the chart kept open.
    ''' </summary>
    Public Sub CleanupAndEnd2(ByVal ObjMilestones As Object)
        Try
            ' Any exception from hiding the window is swallowed, with nothing logged.
            formstatusformx.Hide()
        Catch ex As Exception
        End Try
        Try
            ' The field is refreshed from the store with default "0" even when ObjMilestones is
            ' Nothing.
            iAntiAliasSetting = SmartStringToInt(Getregistrysetting("iAntiAliasSetting", "0"), 0)
            If Not ObjMilestones Is Nothing Then
                ' ObjMilestones is typed Object, so these calls are late-bound and resolved at run
                ' time. A missing member or a failing call lands in the Catch and is logged.
                ObjMilestones.setmiscproperty("UseAntiAliasing", iAntiAliasSetting)
                ObjMilestones.keepscheduleopen()
            End If
        Catch ex As Exception
            Logerrormessage("E1", "Cleanup")
        End Try
    End Sub

    ''' <summary>
    ''' Ends a run the user cancelled with the escape key: the chart shows that the import was
    ''' cancelled and the cancel flag is cleared for the next run.
    ''' </summary>
    Public Sub Cleanupwithcancelmessage(ByVal ObjMilestones As Object)
        ' If ObjMilestones is Nothing or the call fails, the exception is swallowed and cleanup
        ' still runs.
        Try
            ObjMilestones.setstatusmessage("Import cancelled")
        Catch ex As Exception
        End Try
        ' The flag is cleared before cleanup, so a later Checkforescapekey returns False even if
        ' cleanup throws.
        bcanceltasks = False
        CleanupAndEnd2(ObjMilestones)
    End Sub

    ''' <summary>
    ''' Lets the status window take the escape key (FormStatusform sets bcanceltasks) and tells
    ''' the caller to stop when it was pressed.
    ''' </summary>
    Public Function Checkforescapekey(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object) As Boolean
        ' DoEvents runs queued window messages, including other UI event handlers, before
        ' returning. A key press on the status window can therefore set bcanceltasks during this
        ' call, and state the caller relies on may change here.
        Application.DoEvents()
        Return bcanceltasks
    End Function

End Module
