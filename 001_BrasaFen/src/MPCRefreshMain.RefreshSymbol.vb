Imports Microsoft.Office.Interop

Partial Module MPCRefreshMain

    ''' <summary>
    ''' matchtype is passed ByRef and comes back lowercased, trimmed and cut to its first line.
    ''' Errors in each step are logged with a code, and the remaining steps still run.
    ''' </summary>
    Public Sub RefreshSymbol(ByRef matchtype As String, ByRef SymbolTextmatch As String, ByRef mlstask As Integer,
                             ByRef nsym As Integer, ByRef tsk As MSProject.Task, ByVal ObjProject As MSProject.Project,
                             ByVal ObjMilestones As Object)
        Dim singledatewarning As Boolean
        Dim symnote As String
        Dim thisSymbolsTagstring As String
        Dim symboltextfield As String
        Dim SymbolText2 As String
        Dim outputdata As String
        Dim taskstartdatetext As String
        Dim taskminute As String
        Dim thishour As String
        Dim currentreportline As String
        Dim symtext1 As String
        Dim symtext2 As String
        Dim symtext3 As String
        Dim symbolyear As String
        Dim symbolhour As String
        Dim symbolminute As String
        Dim bdateschanged As Boolean
        Dim bnosymbolrecordingivenforthissymbol As Boolean
        taskstartdatetext = " "
        thishour = ""
        taskminute = ""
        Try
            'In preflight, this symbol should have already been determined to need a refresh.
            matchtype = MPCWizFns.FixedUpText(matchtype)
            singledatewarning = False
            FNname = "RefreshSymbol"
            refreshoutputstring = ""

            '
            ' first get the symbol tag from the symbolproperty.
            '
            thishour = "notset"
            bdateschanged = False

            bthisSymbolTextChanged = False
            bnosymbolrecordingivenforthissymbol = False
            ' Highlight is cleared first and set back to 1 only when a date or time changes, so it
            ' marks exactly the symbols changed by this refresh.
            ObjMilestones.setsymbolproperty(mlstask, nsym, "highlight", 0)
            tempflagval = Getsymbolflag(mlstask, nsym, ObjMilestones)
            ' This routine sets flag 2 whenever it changes the date, hour or minute. A symbol
            ' already carrying flag 2 goes straight to FinishRefresh without being touched again.
            If tempflagval = 2 Then GoTo FinishRefresh
        Catch
            Call Logerrormessage("E0", "RefreshSymbol")

        End Try
        Try
            SymbolText2 = ObjMilestones.getsymbolproperty(mlstask, nsym, "SymbolTag")
            SymbolText2 = LCase(SymbolText2)

            ' Tags shorter than three characters cannot hold an ID and date type, so the symbol is
            ' left alone.
            If Len(SymbolText2) < 3 Then GoTo FinishRefresh
        Catch
            Call Logerrormessage("E1", "RefreshSymbol")
            GoTo FinishRefresh

        End Try

        'now compare all items in the symbol tag to see if they match one of the desired fields.

        matchtype = LCase(matchtype)
        matchtype = Trim(matchtype)
        thissymbolnickname = Space(0)

        symtext1 = "none"
        symtext2 = "none"
        symtext3 = "none"
        symnote = "none"

        ' Tag layout is uniqueid, date type, text1, text2, text3, note, nickname. The tag was
        ' lowercased above. Missing trailing fields keep their "none" defaults, e.g. "42,finish,a"
        ' leaves symtext2, symtext3 and symnote as "none".
        Dim ayy() As String = Split(SymbolText2, ",")
        Try

            ' A tag with no comma means no symbol record. Text or note refresh mode 1 then jumps
            ' to SkipTagUpdate, which also skips rewriting the tag.
            If UBound(ayy) < 1 Then
                bnosymbolrecordingivenforthissymbol = True

            Else
                bnosymbolrecordingivenforthissymbol = False
            End If

            If UBound(ayy) > 0 Then

                currentuniqueid = ayy(0)

                currentrefreshdatetype = ayy(1)

                ' A date type containing "start" is passed on to the percent-complete refresh as
                ' singledatewarning.
                If InStr(currentrefreshdatetype, "start") > 0 Then
                    singledatewarning = True
                Else
                    singledatewarning = False
                End If

                If UBound(ayy) > 1 Then
                    symtext1 = ayy(2)
                    currentsymtxt1 = symtext1
                    If UBound(ayy) > 2 Then
                        symtext2 = ayy(3)
                        currentsymtxt2 = symtext2
                        If UBound(ayy) > 3 Then
                            symtext3 = ayy(4)
                            currentsymtxt3 = symtext3
                            If UBound(ayy) > 4 Then
                                symnote = ayy(5)
                                currentsymnote = symnote
                                If UBound(ayy) > 5 Then
                                    If InStr(LCase(ayy(6)), "none") = 0 Then
                                        thissymbolnickname = ayy(6)
                                        ' The nickname from the tag is already lowercase, so only
                                        ' the current nickname needs LCase.
                                        If iaresymbolstaggedwithnickname = 1 And thissymbolnickname <> LCase(currentrefreshnickname) Then
                                            'symbolnicknames are enabled, but this task does not have the same symbolnickname.
                                            'Then do nothing with this symbol
                                            GoTo FinishRefresh
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            End If
        Catch
            Call Logerrormessage("E1.1", "RefreshSymbol")
        End Try

        'If the current task is critical and critical tasks are to be flagged, flag this symbol red now.
        If tsk.Critical = True And icriticaltasksred = 1 Then colorthissymbolred(ObjMilestones, mlstask, nsym)

        Dim ConstraintdateResult As String
        ConstraintdateResult = "na"
        outputdata = "na"

        'No need to process the remainder of the code if this is a 4-field symbol.
        If iaresymbolstaggedwithnickname = 1 And UBound(ayy) < 6 Then
            GoTo FinishRefresh
        End If
        Try
            ' matchtype may hold several lines separated by carriage returns; only the first is
            ' used. The length check keeps a one-character value from reaching the lookups.
            Dim values() As String = Split(matchtype, vbCr)
            If Len(matchtype) < 2 Then
                GoTo FinishRefresh
            End If
            'the variable constraintvar is a global variable
            matchtype = values(0)
            matchtype = LCase(matchtype)
            matchtype = Trim(matchtype)
            constraintvar = FixedUpText(constraintvar)
            ' An empty or missing constraint setting leaves ConstraintdateResult as "na", so no
            ' constraint is set.
            If constraintvar = Space(0) Or constraintvar Is Nothing Then
                Exit Try
            Else
                If constraintvar = "(none)" Or constraintvar = "none" Then
                    ConstraintdateResult = "na"
                Else
                    ConstraintdateResult = GetTaskValue(tsk, constraintvar, ObjProject, ObjMilestones)
                End If
            End If

        Catch
            Call Logerrormessage("E1.2", "RefreshSymbol")
            'exit the try.  the variable ConstraintdateResult will be na.
        End Try

        'gets the starttext, finishtext, criticaltext fields, but gets
        'calculated dates for symbols 100-108 that base their date on the date filed entry
        Try

            outputdata = CStr(Symboldatefield(matchtype, ObjProject, ObjMilestones))
            'if the date is too small, abort...
            If LCase(outputdata) = "na" Then GoTo FinishRefresh
            'If no date, abort.
            If outputdata = Nothing Then

                GoTo FinishRefresh

            End If
            If SmarterIsDate(outputdata, ObjMilestones) = False Then GoTo FinishRefresh
            ' Hour and minute are read before the next line reformats outputdata as a short date,
            ' which keeps no time of day.
            thishour = CStr(Hour(outputdata))
            taskminute = CStr(Minute(outputdata))

            outputdata = FormatTheDateStringShort(ObjMilestones, CDate(outputdata))

        Catch
            Call Logerrormessage("E2", "RefreshSymbol")
            'leave results blank

        End Try
        'From the above, now set the new DATE constraint date
        Try ' constraints should happen before starttext
            ' The constraint is applied only when the constraint setting names this same date
            ' field, or "alldatefields".
            If LCase(ConstraintdateResult) <> "na" Then 'there was a resultant date which was valid
                If constraintdatedate = matchtype Or constraintdatedate = "alldatefields" Then
                    ObjMilestones.setsymbolproperty(mlstask, nsym, "Constraint", ConstraintdateResult, ConstraintType)
                End If
            End If

        Catch
            Call Logerrormessage("E3", "RefreshSymbol")
            'do nothing now
        End Try
        symbolhour = "0"
        symbolminute = "0"
        symbolyear = ""

        'Use the taskstartdate and starttext every time for this symbol.
        If thishour <> "notset" Then

            Try

                ' "08" and "00" are the fallbacks when the symbol has no hour or minute.
                symbolhour = CType(ObjMilestones.getsymbolproperty(mlstask, nsym, "symbolhour", "08"), String)
                symbolminute = CType(ObjMilestones.getsymbolproperty(mlstask, nsym, "symbolminute", "00"), String)
                symbolyear = CType(ObjMilestones.getsymbolproperty(mlstask, nsym, "date"), String)
                ' Padding to two digits makes these compare equal to the padded task values below.
                ' For example, hour 8 becomes "08" on both sides, so no false change is reported.
                If Len(symbolhour) < 2 Then symbolhour = "0" + symbolhour
                If Len(symbolminute) < 2 Then symbolminute = "0" + symbolminute

                ' A task time of "NA" keeps the symbol's own hour or minute, so no time change is
                ' recorded.
                If thishour = "NA" Then

                    thishour = symbolhour

                End If

                If taskminute = "NA" Then

                    taskminute = symbolminute

                End If
                If Len(thishour) < 2 Then
                    thishour = "0" + thishour
                End If
                If Len(taskminute) < 2 Then
                    taskminute = "0" + taskminute
                End If
                outputdata = FormatTheDateStringShort(ObjMilestones, CDate(outputdata))
                ' Both dates go through the same short formatter so the string comparison below
                ' matches like with like. A time-only difference is caught by the hour and minute
                ' checks instead.
                symbolyear = FormatTheDateStringShort(ObjMilestones, CType(symbolyear, Date))

            Catch
                Call Logerrormessage("E4", "RefreshSymbol")
            End Try

            Try
                symboltextfield = ObjMilestones.getsymbolproperty(mlstask, nsym, "symboltext", "1")

                ' With IgnoreTimes = 1 the report omits times, and hour and minute are never
                ' written below.
                If MPCMain.IgnoreTimes = 1 Then
                    taskstartdatetext = " | " + symboltextfield + " | Old date: " + symbolyear + "| New date: " + outputdata
                Else
                    taskstartdatetext = " | " + symboltextfield + " | Old date: " + symbolyear + " " + _
                        symbolhour + ":" + symbolminute + "| New date: " + outputdata + " " + thishour + ":" + taskminute
                End If

                If outputdata <> symbolyear Then

                    ObjMilestones.setsymbolproperty(mlstask, nsym, "Date", outputdata)
                    Call setsymbolflag(mlstask, nsym, 2, ObjMilestones)
                    bdateschanged = True

                End If

            Catch
                Call Logerrormessage("E5", "RefreshSymbol")

            End Try

            If MPCMain.IgnoreTimes <> 1 Then
                Try
                    If thishour <> symbolhour Then
                        ObjMilestones.setsymbolproperty(mlstask, nsym, "SymbolHour", thishour)
                        Call setsymbolflag(mlstask, nsym, 2, ObjMilestones)
                        bdateschanged = True
                    End If
                Catch
                    Call Logerrormessage("E6", "RefreshSymbol")
                End Try
                ' An unchanged minute sets flag 5, and this runs after the date and hour checks. A
                ' changed minute sets flag 2 and counts as a date change.
                If taskminute = symbolminute Then
                    Call setsymbolflag(mlstask, nsym, 5, ObjMilestones)
                Else
                    ObjMilestones.setsymbolproperty(mlstask, nsym, "SymbolMinute", taskminute)
                    Call setsymbolflag(mlstask, nsym, 2, ObjMilestones)
                    bdateschanged = True
                End If
            End If

            'The user can decide whether we are going to refresh just the first box, or all three boxes.
            refreshSymbolTexttype = MPCWizMain.Getregistrysettinginteger("refreshSymbolTexttype", "0") '0 (refresh all boxes) is the default
            refreshsymbolnotetype = MPCWizMain.Getregistrysettinginteger("refreshSymbolnotetype", "0")

            Try
                Select Case refreshSymbolTexttype

                    Case 0
                        currentsymtxt1 = symtext1
                        currentsymtxt2 = symtext2
                        currentsymtxt3 = symtext3

                    Case 1 'refresh just the first box.

                        'However, if no symbol record is given for this symbol, don't try to refresh the symbols.
                        If bnosymbolrecordingivenforthissymbol = True Then GoTo SkipTagUpdate
                        RefreshOneSymbolText(mlstask, nsym, symtext1, symtext2, symtext3, symnote, tsk, ObjProject, ObjMilestones)
                        currentsymtxt1 = symtext1
                        currentsymtxt2 = symtext2
                        currentsymtxt3 = symtext3

                    Case 2 'all fields- refresh each box where fields are specified

                        RefreshOneSymbolTextUsingFields(matchtype, SymbolTextmatch, mlstask, nsym, tsk, ObjProject, ObjMilestones)


                End Select
                ' Set before the note selection so that a jump to SkipTagUpdate still leaves it
                ' matching this symbol's tag.
                currentsymnote = symnote

                'second set of symboltext coding is for the symbol note
                Select Case refreshsymbolnotetype
                    Case 0
                        currentsymnote = symnote

                    Case 1 'refresh just the note.
                        'However, if no symbol record is given for this symbol, don't try to refresh the symbols.
                        If bnosymbolrecordingivenforthissymbol = True Then GoTo SkipTagUpdate
                        'only update the symbol Note if it is not none.

                        If LCase(symnote) <> "none" And symnote <> "" Then
                            RefreshOneSymbolNote(mlstask, nsym, symnote, tsk, ObjProject, ObjMilestones)

                        End If
                        currentsymnote = symnote

                    Case 2 'all fields- refresh each box where available

                        RefreshOneSymbolNoteUsingFields(matchtype, mlstask, nsym, tsk, ObjProject, ObjMilestones)
                End Select

            Catch

                Call Logerrormessage("E6.1", "RefreshSymbol")
            End Try

            'Create string in symbol tags to record the time of the refresh.

            nicknamestringfortag = thissymbolnickname

            ' nicknamestringfortag must be set before this call, since the nickname is not passed
            ' as an argument.
            thisSymbolsTagstring = GetSymbolTagString(currentuniqueid, currentrefreshdatetype, currentsymtxt1, _
                                                      currentsymtxt2, currentsymtxt3, currentsymnote)

            Try
                ObjMilestones.setsymbolproperty(mlstask, nsym, "symboltag", thisSymbolsTagstring)
            Catch
                Call Logerrormessage("E6.2", "RefreshSymbol")
            End Try

SkipTagUpdate:
            '****Individual percent complete
            Try

                ' Also reached via SkipTagUpdate, so percent complete is refreshed even when text,
                ' note and tag updates were skipped.
                If RefreshPC = 1 And SetIndividualPercentComplete = 1 Then RefreshindividualsymbolSmartly(mlstask, nsym, singledatewarning, _
                                        currentuniqueid, ObjProject, ObjMilestones) 'sets percent complete property
            Catch
                Call Logerrormessage("E7", "RefreshSymbol")
            End Try

            Try
                If bdateschanged = True Then

                    ' Counts one per symbol, however many of date, hour and minute changed.
                    dateschanged = dateschanged + 1
                    ObjMilestones.setsymbolproperty(mlstask, nsym, "Highlight", 1)
                    'write out the output to the actual log file only.

                    Call WriteOutRefreshRecord(" ", ObjMilestones)
                    Call Logthis2(" ", ObjMilestones)

                    currentreportline = Space(0)

                    If bdateschanged = True Then 'should be row: column: symnum:  datetype refresh date|

                        'Same row number as last time.
                        If mlstask < 9999 Then bThisTaskChanged(mlstask) = True
                        ' The separator and task header are written only when the project UniqueID
                        ' differs from the one last reported. Consecutive changed symbols of the
                        ' same task share one header.
                        If refreshreportlastUniqueID = refreshreportProjectID Then
                            'we can write out just adding to the current .csv line.
                            currentreportline = "Row:" + CStr(mlstask) + " symbol:" + CStr(nsym) + _
                                                "    " + GetFullUpperCaseText(matchtype, matchtype) + _
                                                " Date change"
                        Else
                            Call WriteOutRefreshRecord("____________________________________", ObjMilestones)
                            Call WriteOutRefreshRecord("For Microsoft Project UniqueID: " + refreshreportProjectID + _
                                                        " (" + tsk.Name + ")", ObjMilestones)
                            Call Logthis2("____________________________________", ObjMilestones)
                            Call Logthis2("For Microsoft Project UniqueID: " + refreshreportProjectID + _
                                                        " (" + tsk.Name + ")", ObjMilestones)
                            currentreportline = "Row:" + CStr(mlstask) + " symbol:" + CStr(nsym) + _
                            "    " + GetFullUpperCaseText(matchtype, matchtype) + _
                            " Date change"
                            If mlstask < 9999 Then bThisTaskChanged(mlstask) = True
                        End If
                        Call WriteOutRefreshRecord(currentreportline + " " + taskstartdatetext, ObjMilestones)
                        Call Logthis2(currentreportline + " " + taskstartdatetext, ObjMilestones)
                    End If

                    'make sure the symbol is a baselined date symbol.
                    Dim symbolusagetype As String = "normal"
                    symbolusagetype = getusagetypeofsymbol(mlstask, nsym, ObjMilestones)
                    ' The usage-type warnings are written only for symbols whose date or time
                    ' changed. A field counts as baseline when its name contains "base".
                    If symbolusagetype = "normal" And InStr(matchtype, "base") > 0 Then
                        '1 Is NORMAL then Ensure that the symbol is NOT using a baseline refresh date type.  write a warning.
                        bSomesymbolswrongtype = True
                        Call WriteOutRefreshRecord("CAUTION: Toolbox symbol type is normal but a baseline date field is used.", ObjMilestones)
                        Call Logthis2("CAUTION: Toolbox symbol type is normal but a baseline date field is used.", ObjMilestones)

                    End If

                    If symbolusagetype = "baseline" And InStr(matchtype, "base") = 0 Then
                        '2 IS BASELINE then Ensure that the symbol is using a baseline refresh date type.
                        '  If its not then write a warning.
                        bSomesymbolswrongtype = True
                        Call WriteOutRefreshRecord("CAUTION: Toolbox symbol type is baseline but a non-baseline date field is used.", ObjMilestones)
                        Call Logthis2("CAUTION: Toolbox symbol type is baseline but a non-baseline date field is used.", ObjMilestones)

                    End If
                    If symbolusagetype = "status" Then 'Should not be 3
                        '3 is status- we do not refresh symbols of this type currently.
                        bSomesymbolswrongtype = True
                        Call WriteOutRefreshRecord("CAUTION: Toolbox symbol type is set as a status symbol.  This type should not be used for symbols which will be refreshed.", ObjMilestones)
                        Call Logthis2("CAUTION: Toolbox symbol type is set as a status symbol.  This type should not be used for symbols which will be refreshed.", ObjMilestones)

                    End If

                    If symbolusagetype = "comment" Then 'should not be 4
                        '4 is comment- we do not refresh symbols of this type currently.
                        bSomesymbolswrongtype = True
                        Call WriteOutRefreshRecord("CAUTION: Toolbox symbol type is set as a comment symbol.  This type should not be used for symbols which will be refreshed.", ObjMilestones)
                        Call Logthis2("CAUTION: Toolbox symbol type is set as a comment symbol.  This type should not be used for symbols which will be refreshed.", ObjMilestones)

                    End If
                    ' Remembered so the next changed symbol can tell whether a new header is
                    ' needed.
                    refreshreportlastUniqueID = refreshreportProjectID
                End If
            Catch
                Call Logerrormessage("E8", "RefreshSymbol")
            End Try

        End If

' Every early exit lands here, so dependency mode is switched on whenever RefreshDependentSymbols
' = 1, even for symbols that were skipped.
FinishRefresh:
        Try
            If RefreshDependentSymbols = 1 Then
                ObjMilestones.SetAutomationDependencyMode("on")
                ObjMilestones.SetMiscProperty("DependencyMode", 1)
            End If
        Catch
            Call Logerrormessage("E8.1", "RefreshSymbol")
        End Try

    End Sub

End Module
