' Helpers for a schedule add-in that works on MS Project tasks and drives a late-bound milestones
' chart object, sharing nearly all of their state through module-wide variables rather than
' parameters. Chart settings travel as one positional comma-separated tag: SaveScheduleTags
' flattens the variables into it and GetScheduleTags walks the same positions to load them back,
' so both must keep the same field order. Task inclusion, date-range tracking and column heading
' lookup read and write those same shared variables. Page-based resizing then scales fonts, column
' widths, graph heights and symbol sizes on the chart. Most routines log and swallow their own
' errors, so callers see no failure.
Imports Microsoft.Office.Interop

''' <summary>
''' Routines here exchange data mostly through module-level variables rather than parameters and
''' return values, so the order in which callers run them decides what each one sees.
''' </summary>
Module MPCMilesPCAux
    ''' <summary>
    ''' Writes the current chart settings into the expanded schedule tag of the given chart object
    ''' as one comma-separated string whose meaning depends only on position. A full write fills
    ''' slots 0 through 254 of the 256-slot array and leaves the last slot unused. GetScheduleTags
    ''' reads the same positions, so a new field must be appended at the same place in both
    ''' routines. ObjMilestones is untyped, so its methods are resolved at run time.
    ''' </summary>
    Public Sub SaveScheduleTags(ByVal ObjMilestones)
        ' fnname is module-level state, not a local, so this overwrites whatever routine name the
        ' previous call left there.
        fnname = "SaveScheduleTags"
        Logthis("1", "SaveScheduleTags")

        ' An upper bound of 255 gives 256 slots; the full layout below ends at slot 254, one short
        ' of the limit.
        Dim sarray(255) As String

        Dim f1 As Object, f2 As Object
        Dim s1 As String
        Dim ingtempline1 As Integer, ingtempline2 As Integer
        ' f1 is set to True right before the test, so slot 0 always receives "Refreshable";
        ' GetScheduleTags never reads slot 0.
        f1 = True
        If f1 = True Then f2 = "Refreshable" Else f2 = "non-Refreshable"
        Dim ingtemp4 As Integer

        Try

            ' Slots 0 to 8 form a fixed header: the marker, the first text lines for start and
            ' finish symbols, the major type, the template name, the host application version, the
            ' optional symbology setting and the two note fields.
            sarray(0) = f2
            sarray(1) = FixedUpText(StartSymbolTextLine1)
            sarray(2) = FixedUpText(FinishSymbolTextLine1)
            sarray(3) = majortypestring
            sarray(4) = ptemplatename
            ' Slot 5 holds the host version; GetScheduleTags steps over it without reading it.
            sarray(5) = OBJProject.Application.Version
            sarray(6) = iOptionalSymbology
            sarray(7) = FixedUpText(StartSymbolNoteField)
            sarray(8) = FixedUpText(FinishSymbolNoteField)

            ' ingtemp4 is the index of the last filled slot; every field below first advances it
            ' and then writes, so it always points at the newest value and ends equal to the last
            ' slot used.
            ingtemp4 = 8

            ' Ten text/field pairs take slots 9 to 28: pair n lands in slots 7+2n and 8+2n, so
            ' pair 1 is 9 and 10 and pair 10 is 27 and 28. An unset entry is written as "none" so
            ' its position still holds a value.
            For ingtempline1 = 1 To 10
                ingtemp4 = ingtemp4 + 1
                If ganttoptionalSymbolText(ingtempline1) = Nothing Then
                    sarray(ingtemp4) = "none"
                Else
                    sarray(ingtemp4) = ganttoptionalSymbolText(ingtempline1)
                End If
                ingtemp4 = ingtemp4 + 1
                If ganttoptionalsymbolsField(ingtempline1) = Nothing Then
                    sarray(ingtemp4) = "none"
                Else
                    sarray(ingtemp4) = ganttoptionalsymbolsField(ingtempline1)
                End If
            Next

            ' The five optional-bar settings fill slots 29 to 33, written as they stand.
            For ingtempline1 = 1 To 5
                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = GanttShowOptionalBar(ingtempline1)
            Next

            ' The six cost types fill slots 34 to 39, and an unset or empty one becomes "none".
            ' GetScheduleTags counts every cost type other than "none" when sizing the two data
            ' graphs, so this placeholder keeps an unused cost type from being counted after a
            ' round trip.
            ingtemp4 = ingtemp4 + 1
            If costtype(1) Is Nothing Or costtype(1) = "" Then
                sarray(ingtemp4) = "none"
            Else
                sarray(ingtemp4) = costtype(1)
            End If
            ingtemp4 = ingtemp4 + 1
            If costtype(2) Is Nothing Or costtype(2) = "" Then
                sarray(ingtemp4) = "none"
            Else
                sarray(ingtemp4) = costtype(2)
            End If
            ingtemp4 = ingtemp4 + 1
            If costtype(3) Is Nothing Or costtype(3) = "" Then
                sarray(ingtemp4) = "none"
            Else
                sarray(ingtemp4) = costtype(3)
            End If
            ingtemp4 = ingtemp4 + 1
            If costtype(4) Is Nothing Or costtype(4) = "" Then
                sarray(ingtemp4) = "none"
            Else
                sarray(ingtemp4) = costtype(4)
            End If
            ingtemp4 = ingtemp4 + 1
            If costtype(5) Is Nothing Or costtype(5) = "" Then
                sarray(ingtemp4) = "none"
            Else
                sarray(ingtemp4) = costtype(5)
            End If
            ingtemp4 = ingtemp4 + 1
            If costtype(6) Is Nothing Or costtype(6) = "" Then
                sarray(ingtemp4) = "none"
            Else
                sarray(ingtemp4) = costtype(6)
            End If

            ' Slots 40 to 42 hold the two stoplight settings and the stoplight type, each falling
            ' back to "none" when unset or empty.
            ingtemp4 = ingtemp4 + 1
            If ganttstoplight1 Is Nothing Or ganttstoplight1 = "" Then
                sarray(ingtemp4) = "none"
            Else
                sarray(ingtemp4) = ganttstoplight1
            End If
            ingtemp4 = ingtemp4 + 1
            If ganttstoplight2 Is Nothing Or ganttstoplight2 = "" Then
                sarray(ingtemp4) = "none"
            Else
                sarray(ingtemp4) = ganttstoplight2
            End If
            ingtemp4 = ingtemp4 + 1
            If Stoplighttype Is Nothing Or Stoplighttype = "" Then
                sarray(ingtemp4) = "none"
            Else
                sarray(ingtemp4) = Stoplighttype
            End If
            ' Slot 43: a stoplight column number of zero or below is stored as "0".
            ingtemp4 = ingtemp4 + 1
            If StoplightColumnnumber > 0 Then
                sarray(ingtemp4) = StoplightColumnnumber
            Else
                sarray(ingtemp4) = "0"

            End If

            ' Slots 44 to 50 are seven switches written as they stand; GetScheduleTags converts
            ' each back to an integer.
            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = iShowBaseline
            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = ganttshowdependencies

            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = icriticaltasksRed
            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = isDateSensitive
            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = ganttshowcurrentdateline
            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = shadetaskrowpercent
            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = iAddProjectSummaryBars

            ' Codes 1 to 15 are written as color, code and title triples in slots 51 to 95; code n
            ' starts at slot 48+3n, so code 1 starts at 51 and code 15 ends at 95.
            For ingtempline1 = 1 To 15

                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = codedcolor(ingtempline1)
                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = codedcode(ingtempline1)
                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = codedtitle(ingtempline1)

            Next

            ' Symbology for codes 1 to 15 follows the triples in slots 96 to 110.
            For ingtempline1 = 1 To 15
                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = codedsymbology(ingtempline1)
            Next

            ' Slots 111 to 116 hold the date and numeric status fields and the four coded
            ' symbols-and-bars settings; slot 117 holds the per-bar percent-complete setting.
            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = ganttoptionalsymbolsdatestatusfield

            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = ganttoptionalsymbolsnumericstatusfield

            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = CodedSymbolsandBarsStatusfield
            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = codedsymbolsandbarsRowNumber
            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = codedSymbolsandBarsSymbology
            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = codedSymbolsandBarsToolbox

            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = setpercentcompleteforindividualbars

            ' Slots 118 to 121 hold the second and third text lines for start and finish symbols;
            ' unlike the first lines in slots 1 and 2 they are not passed through FixedUpText.
            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = StartSymbolTextLine2
            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = StartSymbolTextLine3

            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = FinishSymbolTextLine2
            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = FinishSymbolTextLine3

            ingtemp4 = ingtemp4 + 1
            ' Slot 122, the last single field before the condition sets.
            sarray(ingtemp4) = iShowNotesOnSchedule

            ' Seven condition sets of nine values each fill slots 123 to 185. Set n begins at slot
            ' 114+9n, so set 1 starts at 123 and set 7 ends at 185. The order within a set is
            ' shape, date field, three text lines, note, bar type, level and percent complete.
            For ingtempline2 = 1 To 7
                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = CCSymShape(ingtempline2)
                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = CCDateField(ingtempline2)

                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = CCSymText1(ingtempline2)
                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = CCSymText2(ingtempline2)
                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = CCSymText3(ingtempline2)
                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = CCSymbolNote(ingtempline2)

                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = CCBarType(ingtempline2)
                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = CCLevel(ingtempline2)
                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = CCPercentComplete(ingtempline2)

            Next

            ' The seven show-note flags follow in slots 186 to 192.
            For ingtempline2 = 1 To 7
                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = CCSymShowNote(ingtempline2)

            Next

            ' Slots 193 and 194 hold the dynamic-rollup code field and the code comparison length.
            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = CodeFieldforDynamicRollup
            ingtemp4 = ingtemp4 + 1
            sarray(ingtemp4) = CompareCodeLength

            ' Codes 16 to 30 repeat the triple layout in slots 195 to 239, then their symbology in
            ' slots 240 to 254, the last slot written. The reader depends on 254 being final when
            ' it decides whether to go on to the graph counts.
            For ingtempline1 = 16 To 30
                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = codedcolor(ingtempline1)
                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = codedcode(ingtempline1)
                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = codedtitle(ingtempline1)
            Next

            For ingtempline1 = 16 To 30
                ingtemp4 = ingtemp4 + 1
                sarray(ingtemp4) = codedsymbology(ingtempline1)

            Next
            ' Joins slots 0 to ingtemp4 - 1 each followed by a comma, then appends the last slot
            ' without one. A full tag therefore holds 255 values and Split gives an upper bound of
            ' 254. Values are separated only by commas, so each one must be free of commas for
            ' positions to survive the split in GetScheduleTags.
            s1 = ""
            For ingtempline1 = 0 To ingtemp4 - 1
                s1 = s1 & sarray(ingtempline1) & ","
            Next
            ' Only the final value passes through FixedUpText here; the earlier slots go in as the
            ' array holds them.
            s1 = s1 & FixedUpText(sarray(ingtemp4))
            ' The whole tag string is logged, which helps when comparing a saved tag against what
            ' GetScheduleTags loads.
            Logthis("saving scheduletag: " & s1, "SaveScheduleTags")
            ingtempline1 = Len(s1)
            ' Order: the expanded tag is written first, then the plain schedule tag is emptied;
            ' GetScheduleTags reads only the expanded tag.
            ObjMilestones.setexpandedscheduletag(s1)

            ObjMilestones.setscheduletag("")

        Catch ex As Exception
            ' A failure, including one raised by the chart object, is only logged; the tag may be
            ' left unwritten and the caller is not told.
            Logerrormessage("E1", "SaveScheduleTags")
        End Try

    End Sub

    ''' <summary>
    ''' Loads the settings written by SaveScheduleTags back into the shared variables, but only when
    ''' WhichMain is "customtemplate". Fields are read strictly by position, and before most reads
    ''' the index is checked against the upper bound of the split array. A tag with fewer values
    ''' therefore loads its leading fields and leaves every later variable as it was. Slots 1 to 4
    ''' are read without that check, so a tag holding two to four values raises an out-of-range
    ''' error that the Catch logs.
    ''' </summary>
    Public Sub GetScheduleTags()
        Dim s1 As String
        Dim SArray() As String
        Dim LoopCount As Integer
        Dim ingtemp1 As Integer, ingtemp2 As Integer, ingtemp3 As Integer, ingtemp4 As Integer

        If WhichMain <> "customtemplate" Then
            Exit Sub
        End If
        fnname = "GetScheduleTags"
        Logthis("1", "GetScheduleTags")

        Try

            ' Reads from the shared OBJMilestonesTemp, not from a passed-in object, so that
            ' variable must already refer to the chart being loaded.
            s1 = OBJMilestonesTemp.getexpandedscheduletag()
            ' Splitting an empty tag, or one without commas, yields a single element with upper
            ' bound 0, and the routine returns below without touching any setting.
            SArray = Split(s1, ",")
            LoopCount = UBound(SArray)

            ' LoopCount and ingtemp4 both hold the same upper bound, so each pair of checks below
            ' against them performs the same test twice.
            ingtemp4 = UBound(SArray)
            If ingtemp4 = 0 Then Exit Sub

            ' Slot 0, the refresh marker, is skipped; reading starts at slot 1.
            ingtemp1 = 1
            StartSymbolTextLine1 = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            FinishSymbolTextLine1 = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            majortypestring = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            ptemplatename = SArray(ingtemp1)
            ' After the template name at slot 4, the index becomes 5 and then 6 before the next
            ' read, so slot 5, the host version, is stepped over and iOptionalSymbology comes from
            ' slot 6. If the tag ends at slot 5 or earlier, the index stays at 5 and the checks
            ' below end the load.
            ingtemp1 = ingtemp1 + 1
            If LoopCount > ingtemp1 Then
                ingtemp1 = ingtemp1 + 1
                iOptionalSymbology = SmartStringToInt(SArray(ingtemp1), 0)
            End If

            ' Slots 7 and 8 restore the start and finish note fields, each only if the tag reaches
            ' that far.
            If LoopCount > ingtemp1 Then
                ingtemp1 = ingtemp1 + 1
                If ingtemp1 > ingtemp4 Then
                    Exit Sub
                End If
                StartSymbolNoteField = SArray(ingtemp1)
            End If
            If LoopCount > ingtemp1 Then
                ingtemp1 = ingtemp1 + 1
                If ingtemp1 > ingtemp4 Then
                    Exit Sub
                End If
                FinishSymbolNoteField = SArray(ingtemp1)
            End If

            ' Slots 9 to 28 refill the ten optional text/field pairs; the "none" placeholders come
            ' back as the literal text "none".
            For ingtemp2 = 1 To 10
                ingtemp1 = ingtemp1 + 1
                If ingtemp1 > ingtemp4 Then Exit Sub
                If LoopCount < ingtemp1 Then Exit Sub
                ganttoptionalSymbolText(ingtemp2) = SArray(ingtemp1)
                ingtemp1 = ingtemp1 + 1
                If ingtemp1 > ingtemp4 Then Exit Sub
                If LoopCount < ingtemp1 Then Exit Sub
                ganttoptionalsymbolsField(ingtemp2) = SArray(ingtemp1)

            Next

            ' Slots 29 to 33 restore the five optional-bar settings as integers via
            ' SmartStringToInt.
            For ingtemp2 = 1 To 5
                ingtemp1 = ingtemp1 + 1
                If ingtemp1 > ingtemp4 Then Exit Sub
                If LoopCount < ingtemp1 Then Exit Sub
                GanttShowOptionalBar(ingtemp2) = SmartStringToInt(SArray(ingtemp1), 0)

            Next

            ' Slots 34 to 39 restore the six cost types as strings, including any "none"
            ' placeholders, which the graph counts at the end rely on.
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            costtype(1) = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            costtype(2) = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            costtype(3) = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            If ingtemp1 > ingtemp4 Then Exit Sub
            If LoopCount < ingtemp1 Then Exit Sub
            costtype(4) = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            costtype(5) = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            costtype(6) = SArray(ingtemp1)

            ' Slots 40 to 45: the two stoplight settings and the type stay strings, while the
            ' column number and the next two switches are converted to integers.
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            ganttstoplight1 = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            ganttstoplight2 = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            Stoplighttype = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            StoplightColumnnumber = SmartStringToInt(SArray(ingtemp1), 1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            iShowBaseline = SmartStringToInt(SArray(ingtemp1), 1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            ganttshowdependencies = SmartStringToInt(SArray(ingtemp1), 1)

            ' Slot 46 goes through SmarterC1INT rather than SmartStringToInt; slots 47 to 50
            ' follow with SmartStringToInt.
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            icriticaltasksRed = SmarterC1INT(SArray(ingtemp1))
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            isDateSensitive = SmartStringToInt(SArray(ingtemp1), 1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            ganttshowcurrentdateline = SmartStringToInt(SArray(ingtemp1), 1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            shadetaskrowpercent = SmartStringToInt(SArray(ingtemp1), 0)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            iAddProjectSummaryBars = SmartStringToInt(SArray(ingtemp1), 0)

            ' From here the pattern changes: the index is checked once before the first read of a
            ' block, and after every read it is advanced and checked again, so each read stays
            ' guarded.
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub

            ' Codes 1 to 15 come back from slots 51 to 95 as color (integer), code and title,
            ' matching code n at slot 48+3n.
            For ingtemp3 = 1 To 15
                codedcolor(ingtemp3) = SmartStringToInt(SArray(ingtemp1), 0)
                ingtemp1 = ingtemp1 + 1
                If LoopCount < ingtemp1 Then Exit Sub
                codedcode(ingtemp3) = SArray(ingtemp1)
                ingtemp1 = ingtemp1 + 1
                If LoopCount < ingtemp1 Then Exit Sub
                codedtitle(ingtemp3) = SArray(ingtemp1)
                ingtemp1 = ingtemp1 + 1
                If LoopCount < ingtemp1 Then Exit Sub

            Next

            ' Symbology for codes 1 to 15 comes from slots 96 to 110.
            For ingtemp3 = 1 To 15
                codedsymbology(ingtemp3) = SArray(ingtemp1)
                ingtemp1 = ingtemp1 + 1
                If LoopCount < ingtemp1 Then Exit Sub
            Next

            ' Slots 111 to 116 are read as plain strings, the row number included.
            ganttoptionalsymbolsdatestatusfield = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            ganttoptionalsymbolsnumericstatusfield = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub

            CodedSymbolsandBarsStatusfield = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            codedsymbolsandbarsRowNumber = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            codedSymbolsandBarsSymbology = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            codedSymbolsandBarsToolbox = SArray(ingtemp1)

            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            ' Slot 117, the per-bar percent-complete setting.
            setpercentcompleteforindividualbars = SmartStringToInt(SArray(ingtemp1), 0)
            If LoopCount < ingtemp1 Then Exit Sub

            ' Runs only when the tag reaches slot 117, and before slots 118 onward are read, so
            ' for the later fields it sees whatever values they held before this load.
            SaveAllCodeSettingsToRegistry()

            ' Slots 118 to 122: second and third text lines for start and finish symbols, then the
            ' notes switch.
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            StartSymbolTextLine2 = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            StartSymbolTextLine3 = SArray(ingtemp1)

            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            FinishSymbolTextLine2 = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            FinishSymbolTextLine3 = SArray(ingtemp1)

            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            iShowNotesOnSchedule = SmartStringToInt(SArray(ingtemp1), 0)

            If LoopCount < ingtemp1 Then Exit Sub
            ' Seven condition sets of nine values come from slots 123 to 185. Shape, bar type,
            ' level and percent complete are converted to integers; the date field, text lines and
            ' note stay strings.
            For ingtemp3 = 1 To 7
                ingtemp1 = ingtemp1 + 1
                If LoopCount < ingtemp1 Then Exit Sub
                CCSymShape(ingtemp3) = SmartStringToInt(SArray(ingtemp1), 1)
                ingtemp1 = ingtemp1 + 1
                If LoopCount < ingtemp1 Then Exit Sub
                CCDateField(ingtemp3) = SArray(ingtemp1)

                ingtemp1 = ingtemp1 + 1
                If LoopCount < ingtemp1 Then Exit Sub
                CCSymText1(ingtemp3) = SArray(ingtemp1)
                ingtemp1 = ingtemp1 + 1
                If LoopCount < ingtemp1 Then Exit Sub
                CCSymText2(ingtemp3) = SArray(ingtemp1)
                ingtemp1 = ingtemp1 + 1
                If LoopCount < ingtemp1 Then Exit Sub
                CCSymText3(ingtemp3) = SArray(ingtemp1)
                ingtemp1 = ingtemp1 + 1
                If LoopCount < ingtemp1 Then Exit Sub
                CCSymbolNote(ingtemp3) = SArray(ingtemp1)

                ingtemp1 = ingtemp1 + 1
                If LoopCount < ingtemp1 Then Exit Sub
                CCBarType(ingtemp3) = SmartStringToInt(SArray(ingtemp1), 1)
                ingtemp1 = ingtemp1 + 1
                If LoopCount < ingtemp1 Then Exit Sub
                CCLevel(ingtemp3) = SmartStringToInt(SArray(ingtemp1), 1)
                ingtemp1 = ingtemp1 + 1
                If LoopCount < ingtemp1 Then Exit Sub
                CCPercentComplete(ingtemp3) = SmartStringToInt(SArray(ingtemp1), 0)

            Next

            ' The seven show-note flags come from slots 186 to 192.
            For ingtemp3 = 1 To 7
                ingtemp1 = ingtemp1 + 1
                If LoopCount < ingtemp1 Then Exit Sub
                CCSymShowNote(ingtemp3) = SmartStringToInt(SArray(ingtemp1), 0)
            Next

            ' Slots 193 and 194; the index then moves to 195 and is checked before the second
            ' block of codes.
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            CodeFieldforDynamicRollup = SArray(ingtemp1)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub
            CompareCodeLength = SmartStringToInt(SArray(ingtemp1), 0)
            ingtemp1 = ingtemp1 + 1
            If LoopCount < ingtemp1 Then Exit Sub

            ' Codes 16 to 30 come back from slots 195 to 239 in the same triple layout as codes 1
            ' to 15.
            For ingtemp3 = 16 To 30
                codedcolor(ingtemp3) = SmartStringToInt(SArray(ingtemp1), 0)
                ingtemp1 = ingtemp1 + 1
                If LoopCount < ingtemp1 Then Exit Sub
                codedcode(ingtemp3) = SArray(ingtemp1)
                ingtemp1 = ingtemp1 + 1
                If LoopCount < ingtemp1 Then Exit Sub
                codedtitle(ingtemp3) = SArray(ingtemp1)
                ingtemp1 = ingtemp1 + 1
                If LoopCount < ingtemp1 Then Exit Sub
            Next

            ' Symbology for codes 16 to 30 comes from slots 240 to 254.
            For ingtemp3 = 16 To 30
                codedsymbology(ingtemp3) = SArray(ingtemp1)

                ingtemp1 = ingtemp1 + 1
                ' The extra condition lets the final pass through: after slot 254 is read the
                ' index becomes 255, past the upper bound 254 of a full tag. Without ingtemp3 < 30
                ' a complete tag would return here and never reach the graph counts below.
                If LoopCount < ingtemp1 And ingtemp3 < 30 Then Exit Sub
            Next

            ' Only a load that reaches this point recounts the graphs. Cost types 1 to 3 feed data
            ' graph 1 and 4 to 6 feed data graph 2, each counting entries other than "none". For
            ' example cost1, none, none, cost2, cost3, none gives 1 and 2. An empty string is not
            ' "none" and is counted.
            numberofvaluesetsonDataGraph1 = 0
            numberofvaluesetsonDataGraph2 = 0
            If Not (costtype(1) = "none") Then
                numberofvaluesetsonDataGraph1 = numberofvaluesetsonDataGraph1 + 1
            End If
            If Not (costtype(2) = "none") Then
                numberofvaluesetsonDataGraph1 = numberofvaluesetsonDataGraph1 + 1
            End If
            If Not (costtype(3) = "none") Then
                numberofvaluesetsonDataGraph1 = numberofvaluesetsonDataGraph1 + 1
            End If
            If Not (costtype(4) = "none") Then
                numberofvaluesetsonDataGraph2 = numberofvaluesetsonDataGraph2 + 1
            End If

            If Not (costtype(5) = "none") Then
                numberofvaluesetsonDataGraph2 = numberofvaluesetsonDataGraph2 + 1
            End If
            If Not (costtype(6) = "none") Then
                numberofvaluesetsonDataGraph2 = numberofvaluesetsonDataGraph2 + 1
            End If
        Catch ex As Exception
            ' Errors, including an out-of-range read in slots 1 to 4, are logged, and the settings
            ' loaded before the failure stay in place.
            Logerrormessage("E1", "GetScheduleTags")
        End Try
    End Sub
    ''' <summary>
    ''' Decides whether a task is included, based on the field named in the shared SelectionFlag.
    ''' The result defaults to True and becomes False only when the lookup runs without error and
    ''' the resulting text, after yes/no and 1/0 are mapped, is anything other than "True".
    ''' </summary>
    Public Function TaskSelectFlag(ByRef taskin As MSProject.Task) As Boolean
        Dim newstring As String = Nothing
        Dim iscased As Boolean
        Dim ingtemp23 As Integer
        fnname = "TaskSelectFlag"
        ' Starting at True means a lookup that throws still selects the task, because the Catch
        ' leaves this value alone.
        iscased = True

        ' Writes the normalized text back into the shared SelectionFlag, so later callers see the
        ' FixedUpText form as well.
        SelectionFlag = FixedUpText(SelectionFlag)

        ' A selection name under four characters, an empty one included, or a missing task means
        ' the task is selected without reading any field.
        If Len(SelectionFlag) < 4 Or taskin Is Nothing Then
            iscased = True
        Else

            Try

                ' Flag fields return Booleans, and assigning one to a String gives "True" or
                ' "False", which the final test compares. "alltasks" sets "True" directly, so
                ' every task passes.
                Select Case FixedUpText(SelectionFlag)
                    Case "flag1"
                        newstring = taskin.Flag1
                    Case "flag2"
                        newstring = taskin.Flag2
                    Case "flag3"
                        newstring = taskin.Flag3
                    Case "alltasks"
                        newstring = "True"
                    Case "flag4"
                        newstring = taskin.Flag4
                    Case "flag5"
                        newstring = taskin.Flag5
                    Case "flag6"
                        newstring = taskin.Flag6
                    Case "flag7"
                        newstring = taskin.Flag7
                    Case "flag8"
                        newstring = taskin.Flag8
                    Case "flag9"
                        newstring = taskin.Flag9
                    Case "flag10"
                        newstring = taskin.Flag10
                    Case "flag11"
                        newstring = taskin.Flag11
                    Case "flag12"
                        newstring = taskin.Flag12
                    Case "flag13"
                        newstring = taskin.Flag13
                    Case "flag14"
                        newstring = taskin.Flag14
                    Case "flag15"
                        newstring = taskin.Flag15
                    Case "flag16"
                        newstring = taskin.Flag16
                    Case "flag17"
                        newstring = taskin.Flag17
                    Case "flag18"
                        newstring = taskin.Flag18
                    Case "flag19"
                        newstring = taskin.Flag19
                    Case "flag20"
                        newstring = taskin.Flag20

                    Case Else
                        ' Any other name is matched against the enterprise field list ignoring
                        ' case and spaces. The loop runs from 0 through enterprisefieldcount
                        ' inclusive, and a later match overwrites an earlier one. With no match,
                        ' newstring stays Nothing and the task is not selected.
                        If enterprisefieldcount > 0 Then
                            For ingtemp23 = 0 To enterprisefieldcount
                                If LCase(Replace(SelectionFlag, " ", "")) = LCase(Replace(enterprisefields(ingtemp23), " ", "")) Then
                                    newstring = taskin.GetField(enterprisecontants(ingtemp23))
                                End If
                            Next
                        Else

                        End If
                End Select

                ' Text-valued fields come back as text, so "yes" and "no" in any case and "1" and
                ' "0" are mapped to "True" and "False"; a field holding "Yes" selects the task.
                ' Any other text, such as "2", deselects it.
                If LCase(newstring) = "no" Then
                    newstring = "False"
                End If
                If LCase(newstring) = "yes" Then
                    newstring = "True"
                End If
                If newstring = "1" Then
                    newstring = "True"
                End If
                If newstring = "0" Then
                    newstring = "False"
                End If

                ' This comparison is exact, but both the Boolean conversion and the mappings above
                ' produce exactly "True".
                If newstring = "True" Then
                    iscased = True
                Else
                    iscased = False
                End If
            Catch ex As Exception
                ' On error iscased keeps the True set at the start, so the task is selected.
                Logerrormessage("E1g", "TaskSelectFlag")
            End Try

        End If
        Return iscased
    End Function
    ''' <summary>
    ''' Sets the text background of toolbox symbols 1 to 64 on the shared chart object to
    ''' transparent; an error at one symbol ends the loop and leaves the remaining symbols
    ''' unchanged.
    ''' </summary>
    Public Sub SetToolBoxSymbolTextTransparent()
        Try
            fnname = "SetToolBoxSymbolTextTransparent"
            For ingtemp As Integer = 1 To 64
                OBJMilestonesTemp.settoolboxsymbolproperty(ingtemp, "TextBack", "Transparent")
            Next

        Catch ex As Exception
            Logerrormessage("E1", "SetToolBoxSymbolTextTransparent")
        End Try

    End Sub

    ''' <summary>
    ''' Reads the chart's date format and returns it as an integer via SmartStringToInt. The return
    ''' value is set to 0 before the Try, so a failure that throws while reading or converting
    ''' returns 0.
    ''' </summary>
    Public Function GetDateFormat() As Integer
        Dim s1 As String

        GetDateFormat = 0
        fnname = "GetDateFormat"
        Logthis("1", "GetDateFormat")

        Try

            fnname = "getdateformat"
            ' errortext is a shared progress note: it moves from "start" to "Finish" as the steps
            ' succeed and is reset to "finish" on exit either way.
            errortext = "start"

            s1 = OBJMilestonesTemp.GetmilestonesDateFormat
            GetDateFormat = SmartStringToInt(s1, 0)
            errortext = "Finish"
        Catch ex As Exception

            Logerrormessage("E1", "GetDateFormat")
        End Try
        errortext = "finish"
        Exit Function

    End Function

    ''' <summary>
    ''' Widens four tracked date ranges, the overall earliest and latest days and the current
    ''' page's, to include datein. DateDiff with "d" counts whole day boundaries, so a time of day
    ''' on the same calendar day never moves a bound.
    ''' </summary>
    Public Sub CheckEarlyLateDates(ByVal datein As Date)
        Dim dcompare As Integer
        fnname = "CheckEarlyLateDates"
        Logthis("1", "CheckEarlyLateDates")

        Try

            ' A positive difference means EarliestDay lies after datein; if EarliestDay is three
            ' days later, DateDiff gives 3 and datein becomes the new earliest day.
            dcompare = SmarterC1INT(DateDiff("d", datein, EarliestDay))
            If dcompare > 0 Then
                EarliestDay = datein
            End If

            ' The page's earliest day follows the same rule as the overall one.
            dcompare = SmarterC1INT(DateDiff("d", datein, PageEarliestDay))
            If dcompare > 0 Then
                PageEarliestDay = datein
            End If

            ' For the latest bounds the test is reversed: a negative difference means the stored
            ' day lies before datein, so datein replaces it.
            dcompare = SmarterC1INT(DateDiff("d", datein, PageLatestDay))

            If dcompare < 0 Then
                PageLatestDay = datein
            End If

            dcompare = SmarterC1INT(DateDiff("d", datein, LatestDay))
            If dcompare < 0 Then
                LatestDay = datein
            End If
        Catch ex As Exception

            Logerrormessage("E1", "CheckEarlyLateDates")
        End Try

    End Sub

    ''' <summary>
    ''' Sets the vertical level of the last symbol on a task's row from a signed level number.
    ''' Positive level n maps to 2n-1 and negative level -n to 2n, so 3 gives 5 and -3 gives 6,
    ''' while 0 gives 0.
    ''' </summary>
    Public Sub Setleveloflastsymbolonrow(ByVal MilestonesObject As Object, ByVal taskno As Integer, ByVal currentsymbollevel As Integer)
        Dim currentsymbolnumberonrow As Integer
        Dim vertloc As Integer
        ' Levels outside -6 to 5 match no case and leave vertloc at its default of 0, the same
        ' result as level 0.
        Select Case currentsymbollevel

            Case 0
                vertloc = 0
            Case 1
                vertloc = 1
            Case 2
                vertloc = 3
            Case 3
                vertloc = 5
            Case 4
                vertloc = 7
            Case 5
                vertloc = 9
            Case -1
                vertloc = 2
            Case -2
                vertloc = 4
            Case -3
                vertloc = 6
            Case -4
                vertloc = 8
            Case -5
                vertloc = 10
            Case -6
                vertloc = 12

        End Select

        Try
            ' The count of symbols on the row is used as the symbol index, so the property lands
            ' on the symbol whose index equals that count. Errors from either chart call are
            ' silently ignored.
            currentsymbolnumberonrow = MilestonesObject.GetNumberOfSymbolsInLine(taskno)
            MilestonesObject.setsymbolproperty(taskno, currentsymbolnumberonrow, "Verticallevel", vertloc)

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Converts any value to a String by implicit late-bound conversion and parses that with
    ''' Smartstringtodouble; the Object-to-String assignment compiles only with Option Strict off.
    ''' </summary>
    Public Function Smartobjecttostringtodouble2(ByVal inval As Object) As Double
        Dim s1 As String = inval
        Return Smartstringtodouble(s1)
    End Function


    ''' <summary>
    ''' Sets the shared Heading1, Heading2 and ColumnFormatting for a column from a field name.
    ''' whichvalue is ByRef and is lowercased in place, so the caller's string changes too. Heading2
    ''' is cleared and ColumnFormatting starts at 2, but Heading1 is not reset, so a name that
    ''' matches nothing keeps the previous Heading1.
    ''' </summary>
    Public Sub SetColumnProperties(ByRef whichvalue As String)

        Try
            Dim tempsavecolumnnametempheading2 As String
            tempsavecolumnnametempheading2 = Heading2

            ColumnFormatting = 2
            Heading2 = ""
            whichvalue = LCase(whichvalue)
            fnname = "SetColumnProperties"
            Dim tempvariable As String
            tempvariable = FixedUpText(whichvalue)
            ' The substring tests run in order and a later match wins; the Select below can then
            ' override them. "baseline1cost" gets 3 from "cost" and keeps it. "fixedcostaccrual"
            ' gets 3 here, but its case resets it to 2. "taskoutlinenumber" gets 6 from "number",
            ' and its case resets it to 2.
            If InStr(1, tempvariable, "text") > 0 Then ColumnFormatting = 2
            If InStr(1, tempvariable, "percent") > 0 Then ColumnFormatting = 5
            If InStr(1, tempvariable, "cost") > 0 Then ColumnFormatting = 3
            If InStr(1, tempvariable, "number") > 0 Then ColumnFormatting = 6

            ' Names map to a first and second heading line, and single-line headings leave
            ' Heading2 empty. A case without its own ColumnFormatting keeps the value from the
            ' substring tests, so "number1" keeps 6 and "text1" keeps 2.
            Select Case tempvariable

                Case "smartcolumn"
                    Heading1 = " "
                    ColumnFormatting = 2
                Case "%complete", "percentcomplete"
                    Heading1 = "%"
                    Heading2 = "Complete"
                    ColumnFormatting = 5
                Case "%workcomplete", "percentworkcomplete"
                    Heading1 = "% Work"
                    Heading2 = "Complete"
                    ColumnFormatting = 5
                Case "actualcost"
                    Heading1 = "Actual"
                    Heading2 = "Cost"
                Case "actualduration"
                    Heading1 = "Actual"
                    Heading2 = "Duration"
                Case "actualfinish"
                    Heading1 = "Actual"
                    Heading2 = "Finish"
                Case "actualovertimecost"
                    Heading1 = "Actual"
                    Heading2 = "Overtime Cost"
                Case "actualovertimework"
                    Heading1 = "Actual"
                    Heading2 = "Overtime Work"
                Case "actualstart"
                    Heading1 = "Actual"
                    Heading2 = "Start"
                Case "actualwork"
                    Heading1 = "Actual"
                    Heading2 = "Work"
                Case "acwp"
                    Heading1 = "ACWP"
                    ColumnFormatting = 3
                Case "assignment"
                    Heading1 = "Assignment"
                Case "assignmentdelay"
                    Heading1 = "Assignment"
                    Heading2 = "Delay"
                Case "assignmentunits"
                    Heading1 = "Assignment"
                    Heading2 = "Units"
                Case "baselinecost"
                    Heading1 = "Baseline"
                    Heading2 = "Cost"
                    ColumnFormatting = 3
                Case "baselineduration"
                    Heading1 = "Baseline"
                    Heading2 = "Duration"
                Case "baselinefinish"
                    Heading1 = "Baseline"
                    Heading2 = "Finish"
                Case "baselinestart"
                    Heading1 = "Baseline"
                    Heading2 = "Start"
                Case "baselinework"
                    Heading1 = "Baseline"
                    Heading2 = "Work"
                Case "baseline1cost"
                    Heading1 = "Baseline 1"
                    Heading2 = "Cost"
                    ColumnFormatting = 3
                Case "baseline1duration"
                    Heading1 = "Baseline 1"
                    Heading2 = "Duration"
                Case "baseline1finish"
                    Heading1 = "Baseline 1"
                    Heading2 = "Finish"
                Case "baseline1start"
                    Heading1 = "Baseline 1"
                    Heading2 = "Start"
                Case "baseline1work"
                    Heading1 = "Baseline 1"
                    Heading2 = "Work"
                Case "baseline2cost"
                    Heading1 = "Baseline 2"
                    Heading2 = "Cost"
                    ColumnFormatting = 3
                Case "baseline2duration"
                    Heading1 = "Baseline 2"
                    Heading2 = "Duration"
                Case "baseline2finish"
                    Heading1 = "Baseline 2"
                    Heading2 = "Finish"
                Case "baseline2start"
                    Heading1 = "Baseline 2"
                    Heading2 = "Start"
                Case "baseline2work"
                    Heading1 = "Baseline 2"
                    Heading2 = "Work"
                Case "baseline3cost"
                    Heading1 = "Baseline 3"
                    Heading2 = "Cost"
                    ColumnFormatting = 3
                Case "baseline3duration"
                    Heading1 = "Baseline 3"
                    Heading2 = "Duration"
                Case "baseline3finish"
                    Heading1 = "Baseline 3"
                    Heading2 = "Finish"
                Case "baseline3start"
                    Heading1 = "Baseline 3"
                    Heading2 = "Start"
                Case "baseline3work"
                    Heading1 = "Baseline 3"
                    Heading2 = "Work"
                Case "baseline4cost"
                    Heading1 = "Baseline 4"
                    Heading2 = "Cost"
                    ColumnFormatting = 3
                Case "baseline4duration"
                    Heading1 = "Baseline 4"
                    Heading2 = "Duration"
                Case "baseline4finish"
                    Heading1 = "Baseline 4"
                    Heading2 = "Finish"
                Case "baseline4start"
                    Heading1 = "Baseline 4"
                    Heading2 = "Start"
                Case "baseline4work"
                    Heading1 = "Baseline 4"
                    Heading2 = "Work"
                Case "baseline5cost"
                    Heading1 = "Baseline 5"
                    Heading2 = "Cost"
                    ColumnFormatting = 3
                Case "baseline5duration"
                    Heading1 = "Baseline 5"
                    Heading2 = "Duration"
                Case "baseline5finish"
                    Heading1 = "Baseline 5"
                    Heading2 = "Finish"
                Case "baseline5start"
                    Heading1 = "Baseline 5"
                    Heading2 = "Start"
                Case "baseline5work"
                    Heading1 = "Baseline 5"
                    Heading2 = "Work"
                Case "baseline6cost"
                    Heading1 = "Baseline 6"
                    Heading2 = "Cost"
                    ColumnFormatting = 3
                Case "baseline6duration"
                    Heading1 = "Baseline 6"
                    Heading2 = "Duration"
                Case "baseline6finish"
                    Heading1 = "Baseline 6"
                    Heading2 = "Finish"
                Case "baseline6start"
                    Heading1 = "Baseline 6"
                    Heading2 = "Start"
                Case "baseline6work"
                    Heading1 = "Baseline 6"
                    Heading2 = "Work"
                Case "baseline7cost"
                    Heading1 = "Baseline 7"
                    Heading2 = "Cost"
                    ColumnFormatting = 3
                Case "baseline7duration"
                    Heading1 = "Baseline 7"
                    Heading2 = "Duration"
                Case "baseline7finish"
                    Heading1 = "Baseline 7"
                    Heading2 = "Finish"
                Case "baseline7start"
                    Heading1 = "Baseline 7"
                    Heading2 = "Start"
                Case "baseline7work"
                    Heading1 = "Baseline 7"
                    Heading2 = "Work"
                Case "baseline8cost"
                    Heading1 = "Baseline 8"
                    Heading2 = "Cost"
                    ColumnFormatting = 3
                Case "baseline8duration"
                    Heading1 = "Baseline 8"
                    Heading2 = "Duration"
                Case "baseline8finish"
                    Heading1 = "Baseline 8"
                    Heading2 = "Finish"
                Case "baseline8start"
                    Heading1 = "Baseline 8"
                    Heading2 = "Start"
                Case "baseline8work"
                    Heading1 = "Baseline 8"
                    Heading2 = "Work"
                Case "baseline9cost"
                    Heading1 = "Baseline 9"
                    Heading2 = "Cost"
                    ColumnFormatting = 3
                Case "baseline9duration"
                    Heading1 = "Baseline 9"
                    Heading2 = "Duration"
                Case "baseline9finish"
                    Heading1 = "Baseline 9"
                    Heading2 = "Finish"
                Case "baseline9start"
                    Heading1 = "Baseline 9"
                    Heading2 = "Start"
                Case "baseline9work"
                    Heading1 = "Baseline 9"
                    Heading2 = "Work"
                Case "baseline10cost"
                    Heading1 = "Baseline 10"
                    Heading2 = "Cost"
                    ColumnFormatting = 3
                Case "baseline10duration"
                    Heading1 = "Baseline 10"
                    Heading2 = "Duration"
                Case "baseline10finish"
                    Heading1 = "Baseline 10"
                    Heading2 = "Finish"
                Case "baseline10start"
                    Heading1 = "Baseline 10"
                    Heading2 = "Start"
                Case "baseline10work"
                    Heading1 = "Baseline 10"
                    Heading2 = "Work"
                Case "bcwp"
                    Heading1 = "BCWP"
                    ColumnFormatting = 3
                Case "bcws"
                    Heading1 = "BCWS"
                    ColumnFormatting = 3
                Case "confirmed"
                    Heading1 = "Confirmed"
                Case "constraintdate"
                    Heading1 = "Constraint"
                    Heading2 = "Date"
                Case "constrainttype"
                    Heading1 = "Constraint"
                    Heading2 = "Type"
                Case "contact"
                    Heading1 = "Contact"
                Case "cost"
                    Heading1 = "Cost"
                    ColumnFormatting = 3
                Case "cost1"
                    Heading1 = "Cost 1"
                    ColumnFormatting = 3
                Case "cost2"
                    Heading1 = "Cost 2"
                    ColumnFormatting = 3
                Case "cost3"
                    Heading1 = "Cost 3"
                    ColumnFormatting = 3
                Case "cost4"
                    Heading1 = "Cost 4"
                    ColumnFormatting = 3
                Case "cost5"
                    Heading1 = "Cost 5"
                    ColumnFormatting = 3
                Case "cost6"
                    Heading1 = "Cost 6"
                    ColumnFormatting = 3
                Case "cost7"
                    Heading1 = "Cost 7"
                    ColumnFormatting = 3
                Case "cost8"
                    Heading1 = "Cost 8"
                    ColumnFormatting = 3
                Case "cost9"
                    Heading1 = "Cost 9"
                    ColumnFormatting = 3
                Case "cost10"
                    Heading1 = "Cost 10"
                    ColumnFormatting = 3
                Case "costvariance"
                    Heading1 = "Cost"
                    Heading2 = "Variance"
                    ColumnFormatting = 3
                ' "cpi" gets 7, a format no substring test produces, so only this case can assign
                ' it.
                Case "cpi"
                    Heading1 = "CPI"
                    ColumnFormatting = 7
                Case "created"
                    Heading1 = "Created"
                Case "critical"
                    Heading1 = "Critical"
                Case "cv"
                    Heading1 = "CV"
                    ColumnFormatting = 3
                ' "cv%" contains none of the tested substrings, so the 5 set here is the only
                ' format it receives besides the starting 2.
                Case "cv %", "cv%"
                    Heading1 = "CV%"
                    ColumnFormatting = 5
                Case "date1"
                    Heading1 = "Date 1"
                Case "date2"
                    Heading1 = "Date 2"
                Case "date3"
                    Heading1 = "Date 3"
                Case "date4"
                    Heading1 = "Date 4"
                Case "date5"
                    Heading1 = "Date 5"
                Case "date6"
                    Heading1 = "Date 6"
                Case "date7"
                    Heading1 = "Date 7"
                Case "date8"
                    Heading1 = "Date 8"
                Case "date9"
                    Heading1 = "Date 9"
                Case "date10"
                    Heading1 = "Date 10"
                Case "deadline"
                    Heading1 = "Deadline"
                Case "duration"
                    Heading1 = "Duration"
                Case "duration1"
                    Heading1 = "Duration 1"
                Case "duration2"
                    Heading1 = "Duration 2"
                Case "duration3"
                    Heading1 = "Duration 3"
                Case "duration4"
                    Heading1 = "Duration 4"
                Case "duration5"
                    Heading1 = "Duration 5"
                Case "duration6"
                    Heading1 = "Duration 6"
                Case "duration7"
                    Heading1 = "Duration 7"
                Case "duration8"
                    Heading1 = "Duration 8"
                Case "duration9"
                    Heading1 = "Duration 9"
                Case "duration10"
                    Heading1 = "Duration 10"
                Case "durationvariance"
                    Heading1 = "Duration"
                    Heading2 = "Variance"
                Case "eac"
                    Heading1 = "EAC"
                    ColumnFormatting = 3
                Case "earlyfinish"
                    Heading1 = "Early"
                    Heading2 = "Finish"
                Case "earlystart"
                    Heading1 = "Early"
                    Heading2 = "Start"
                Case "earnedvaluemethod"
                    Heading1 = "EV Method"
                Case "effortdriven"
                    Heading1 = "Effort"
                    Heading2 = "Driven"
                Case "estimated"
                    Heading1 = "Estimated"
                Case "externaltask"
                    Heading1 = "External"
                    Heading2 = "Task"
                Case "finish"
                    Heading1 = "Finish"
                Case "finish1"
                    Heading1 = "Finish 1"
                Case "finish2"
                    Heading1 = "Finish 2"
                Case "finish3"
                    Heading1 = "Finish 3"
                Case "finish4"
                    Heading1 = "Finish 4"
                Case "finish5"
                    Heading1 = "Finish 5"
                Case "finish6"
                    Heading1 = "Finish 6"
                Case "finish7"
                    Heading1 = "Finish 7"
                Case "finish8"
                    Heading1 = "Finish 8"
                Case "finish9"
                    Heading1 = "Finish 9"
                Case "finish10"
                    Heading1 = "Finish 10"
                Case "finishslack"
                    Heading1 = "Finish"
                    Heading2 = "Slack"
                Case "finishvariance"
                    Heading1 = "Finish"
                    Heading2 = "Variance"
                Case "fixedcost"
                    Heading1 = "Fixed"
                    Heading2 = "Cost"
                    ColumnFormatting = 3
                Case "fixedcostaccrual"
                    Heading1 = "Fixed Cost"
                    Heading2 = "Accrual"
                    ColumnFormatting = 2
                Case "flag1"
                    Heading1 = "Flag 1"
                Case "flag2"
                    Heading1 = "Flag 2"
                Case "flag3"
                    Heading1 = "Flag 3"
                Case "flag4"
                    Heading1 = "Flag 4"
                Case "flag5"
                    Heading1 = "Flag 5"
                Case "flag6"
                    Heading1 = "Flag 6"
                Case "flag7"
                    Heading1 = "Flag 7"
                Case "flag8"
                    Heading1 = "Flag 8"
                Case "flag9"
                    Heading1 = "Flag 9"
                Case "flag10"
                    Heading1 = "Flag 10"
                Case "flag11"
                    Heading1 = "Flag 11"
                Case "flag12"
                    Heading1 = "Flag 12"
                Case "flag13"
                    Heading1 = "Flag 13"
                Case "flag14"
                    Heading1 = "Flag 14"
                Case "flag15"
                    Heading1 = "Flag 15"
                Case "flag16"
                    Heading1 = "Flag 16"
                Case "flag17"
                    Heading1 = "Flag 17"
                Case "flag18"
                    Heading1 = "Flag 18"
                Case "flag19"
                    Heading1 = "Flag 19"
                Case "flag20"
                    Heading1 = "Flag 20"
                Case "free slack", "freeslack"
                    Heading1 = "Free"
                    Heading2 = "Slack"
                Case "hide bar", "hidebar"
                    Heading1 = "Hide"
                    Heading2 = "Bar"
                Case "hyperlink"
                    Heading1 = "Hyperlink"
                Case "hyperlinkaddress"
                    Heading1 = "Hyperlink"
                    Heading2 = "Address"
                Case "hyperlinkhref"
                    Heading1 = "Hyperlink"
                    Heading2 = "href"
                Case "hyperlinksubaddress"
                    Heading1 = "Hyperlink"
                    Heading2 = "Subaddress"
                Case "indicator", "indicators"
                    Heading1 = "Indicators"
                Case "taskid", "id"
                    Heading1 = "ID"
                Case "latefinish"
                    Heading1 = "Late"
                    Heading2 = "Finish"
                Case "latestart"
                    Heading1 = "Late"
                    Heading2 = "Start"
                Case "levelindividualassignments", "levelassignments"
                    Heading1 = "Level Ind."
                    Heading2 = "Assignments"
                Case "levelingcansplit"
                    Heading1 = "Leveling"
                    Heading2 = "Can Split"
                Case "levelingdelay"
                    Heading1 = "Leveling"
                    Heading2 = "Delay"
                Case "linkedfields"
                    Heading1 = "Linked"
                    Heading2 = "Fields"
                Case "marked"
                    Heading1 = "Marked"
                Case "milestone"
                    Heading1 = "milestone"
                Case "name"
                    Heading1 = "Task name"
                Case "notes"
                    Heading1 = "notes"
                Case "number1"
                    Heading1 = "number"
                    Heading2 = "1"
                Case "number2"
                    Heading1 = "number"
                    Heading2 = "2"
                Case "number3"
                    Heading1 = "number"
                    Heading2 = "3"
                Case "number4"
                    Heading1 = "number"
                    Heading2 = "4"
                Case "number5"
                    Heading1 = "number"
                    Heading2 = "5"
                Case "number6"
                    Heading1 = "number"
                    Heading2 = "6"
                Case "number7"
                    Heading1 = "number"
                    Heading2 = "7"
                Case "number8"
                    Heading1 = "number"
                    Heading2 = "8"
                Case "number9"
                    Heading1 = "number"
                    Heading2 = "9"
                Case "number10"
                    Heading1 = "number"
                    Heading2 = "10"
                Case "number11"
                    Heading1 = "number"
                    Heading2 = "11"
                Case "number12"
                    Heading1 = "number"
                    Heading2 = "12"
                Case "number13"
                    Heading1 = "number"
                    Heading2 = "13"
                Case "number14"
                    Heading1 = "number"
                    Heading2 = "14"
                Case "number15"
                    Heading1 = "number"
                    Heading2 = "15"
                Case "number16"
                    Heading1 = "number"
                    Heading2 = "16"
                Case "number17"
                    Heading1 = "number"
                    Heading2 = "17"
                Case "number18"
                    Heading1 = "number"
                    Heading2 = "18"
                Case "number19"
                    Heading1 = "number"
                    Heading2 = "19"
                Case "number20"
                    Heading1 = "number"
                    Heading2 = "20"
                Case "objects"
                    Heading1 = "Objects"
                Case "outlinecode1"
                    Heading1 = "Outline"
                    Heading2 = "Code 1"
                Case "outlinecode2"
                    Heading1 = "Outline"
                    Heading2 = "Code 2"
                Case "outlinecode3"
                    Heading1 = "Outline"
                    Heading2 = "Code 3"
                Case "outlinecode4"
                    Heading1 = "Outline"
                    Heading2 = "Code 4"
                Case "outlinecode5"
                    Heading1 = "Outline"
                    Heading2 = "Code 5"
                Case "outlinecode6"
                    Heading1 = "Outline"
                    Heading2 = "Code 6"
                Case "outlinecode7"
                    Heading1 = "Outline"
                    Heading2 = "Code 7"
                Case "outlinecode8"
                    Heading1 = "Outline"
                    Heading2 = "Code 8"
                Case "outlinecode9"
                    Heading1 = "Outline"
                    Heading2 = "Code 9"
                Case "outlinecode10"
                    Heading1 = "Outline"
                    Heading2 = "Code 10"
                Case "outlinelevel"
                    Heading1 = "Outline"
                    Heading2 = "Level"
                Case "outlineposition"
                    Heading1 = "Outline"
                    Heading2 = "Position"
                Case "taskoutlinenumber", "outlinenumber"
                    Heading1 = "Outline"
                    Heading2 = "number"
                    ColumnFormatting = 2
                Case "overallocated"
                    Heading1 = "Overallocated"
                Case "overtime cost", "overtimecost"
                    Heading1 = "Overtime"
                    Heading2 = "Cost"
                    ColumnFormatting = 3
                Case "overtime work", "overtimework"
                    Heading1 = "Overtime"
                    Heading2 = "Work"
                Case "physical % complete", "physical%complete", "physicalpercentcomplete"
                    Heading1 = "Physical"
                    Heading2 = "% Complete"
                    ColumnFormatting = 5
                Case "predecessors"
                    Heading1 = "Predecessors"
                Case "preleveledfinish"
                    Heading1 = "Preleveled"
                    Heading2 = "Finish"
                Case "preleveledstart"
                    Heading1 = "Preleveled"
                    Heading2 = "Start"
                Case "prelevelingstart"
                    Heading1 = "Preleveling"
                    Heading2 = "Start"
                Case "prelevelingfinish"
                    Heading1 = "Preleveling"
                    Heading2 = "Finish"
                Case "priority"
                    Heading1 = "Priority"
                Case "project"
                    Heading1 = "Project"
                Case "recurring"
                    Heading1 = "Recurring"
                Case "regularwork"
                    Heading1 = "Regular"
                    Heading2 = "Work"
                Case "remainingovertimecost"
                    Heading1 = "Remaining"
                    Heading2 = "Overtime Cost"
                    ColumnFormatting = 3
                Case "remainingovertimework"
                    Heading1 = "Remaining"
                    Heading2 = "Overtime Work"
                Case "remainingwork"
                    Heading1 = "Remaining"
                    Heading2 = "Work"
                Case "remainingduration"
                    Heading1 = "Remaining"
                    Heading2 = "Duration"
                Case "remainingcost"
                    Heading1 = "Remaining"
                    Heading2 = "Cost"
                    ColumnFormatting = 3
                Case "resourcegroup"
                    Heading1 = "resource"
                    Heading2 = "Group"
                Case "resourceinitials"
                    Heading1 = "resource"
                    Heading2 = "Initials"
                Case "resourcenames"
                    Heading1 = "resource"
                    Heading2 = "names"
                Case "resourcephonetics"
                    Heading1 = "resource"
                    Heading2 = "Phonetics"
                Case "resourcetype"
                    Heading1 = "resource"
                    Heading2 = "Type"
                Case "responsepending"
                    Heading1 = "Response"
                    Heading2 = "Pending"
                Case "resume"
                    Heading1 = "Resume"
                Case "rollup"
                    Heading1 = "Rollup"
                Case "spi"
                    Heading1 = "SPI"
                    ColumnFormatting = 6
                Case "start"
                    Heading1 = "Start"
                Case "start1"
                    Heading1 = "Start 1"
                Case "start2"
                    Heading1 = "Start 2"
                Case "start3"
                    Heading1 = "Start 3"
                Case "start4"
                    Heading1 = "Start 4"
                Case "start5"
                    Heading1 = "Start 5"
                Case "start6"
                    Heading1 = "Start 6"
                Case "start7"
                    Heading1 = "Start 7"
                Case "start8"
                    Heading1 = "Start 8"
                Case "start9"
                    Heading1 = "Start 9"
                Case "start10"
                    Heading1 = "Start 10"
                Case "startslack"
                    Heading1 = "Start"
                    Heading2 = "Slack"
                Case "startvariance"
                    Heading1 = "Start"
                    Heading2 = "Variance"
                Case "status"
                    Heading1 = "Status"
                Case "statusindicator"
                    Heading1 = "Status"
                    Heading2 = "Indicator"
                Case "stop"
                    Heading1 = "Stop"
                Case "successors"
                    Heading1 = "Successors"
                Case "summary"
                    Heading1 = "summary"
                Case "sv"
                    Heading1 = "SV"
                    ColumnFormatting = 3
                Case "sv %", "sv%"
                    Heading1 = "SV %"
                    ColumnFormatting = 5
                Case "taskcalendar"
                    Heading1 = "Task"
                    Heading2 = "Calendar"
                Case "tcpi"
                    Heading1 = "TCPI"
                    ColumnFormatting = 6
                Case "teamstatuspending"
                    Heading1 = "Team Status"
                    Heading2 = "Pending"
                Case "text1"
                    Heading1 = "Text 1"
                Case "text2"
                    Heading1 = "Text 2"
                Case "text3"
                    Heading1 = "Text 3"
                Case "text4"
                    Heading1 = "Text 4"
                Case "text5"
                    Heading1 = "Text 5"
                Case "text6"
                    Heading1 = "Text 6"
                Case "text7"
                    Heading1 = "Text 7"
                Case "text8"
                    Heading1 = "Text 8"
                Case "text9"
                    Heading1 = "Text 9"
                Case "text10"
                    Heading1 = "Text 10"
                Case "text11"
                    Heading1 = "Text 11"
                Case "text12"
                    Heading1 = "Text 12"
                Case "text13"
                    Heading1 = "Text 13"
                Case "text14"
                    Heading1 = "Text 14"
                Case "text15"
                    Heading1 = "Text 15"
                Case "text16"
                    Heading1 = "Text 16"
                Case "text17"
                    Heading1 = "Text 17"
                Case "text18"
                    Heading1 = "Text 18"
                Case "text19"
                    Heading1 = "Text 19"
                Case "text20"
                    Heading1 = "Text 20"
                Case "text21"
                    Heading1 = "Text 21"
                Case "text22"
                    Heading1 = "Text 22"
                Case "text23"
                    Heading1 = "Text 23"
                Case "text24"
                    Heading1 = "Text 24"
                Case "text25"
                    Heading1 = "Text 25"
                Case "text26"
                    Heading1 = "Text 26"
                Case "text27"
                    Heading1 = "Text 27"
                Case "text28"
                    Heading1 = "Text 28"
                Case "text29"
                    Heading1 = "Text 29"
                Case "text30"
                    Heading1 = "Text 30"
                Case "totalslack"
                    Heading1 = "Total"
                    Heading2 = "Slack"
                Case "type"
                    Heading1 = "Type"
                Case "uniqueid"
                    Heading1 = "Unique"
                    Heading2 = "ID"
                Case "uniqueidpredecessors"
                    Heading1 = "Unique Id"
                    Heading2 = "Predecessors"
                Case "uniqueidsuccessors"
                    Heading1 = "Unique Id"
                    Heading2 = "Successors"
                Case "vac"
                    Heading1 = "VAC"
                    ColumnFormatting = 3
                Case "wbs"
                    Heading1 = "WBS"
                Case "wbspredecessors"
                    Heading1 = "WBS"
                    Heading2 = "Predecessors"
                Case "wbssuccessors"
                    Heading1 = "WBS"
                    Heading2 = "Successors"
                Case "work"
                    Heading1 = "Work"
                Case "workvariance"
                    Heading1 = "Work "
                    Heading2 = "Variance"

                Case "none"
                    Heading1 = "none"
                ' Unknown names are compared, ignoring case, with the enterprise field list, and
                ' the enterprise name as stored becomes Heading1. This test uses the lowercased
                ' whichvalue rather than the FixedUpText form matched by the cases above.
                Case Else
                    If enterprisefieldcount > 0 Then
                        For ingtemp22 As Integer = 0 To enterprisefieldcount
                            If LCase(whichvalue) = LCase(enterprisefields(ingtemp22)) Then
                                Heading1 = enterprisefields(ingtemp22)
                            End If
                        Next
                    Else

                    End If
            End Select

        Catch ex As Exception
            Logerrormessage("E1", "SetColumnProperties")
        End Try

    End Sub
    ''' <summary>
    ''' Scales chart fonts, column widths, data graph heights and symbol sizes to the page size and
    ''' row height. It does nothing in the custom template main mode, for the templates named in the
    ''' test below, for custom construct templates, or when Bsetfontandsymbolsize is False. All
    ''' those exits jump to the label that only resets errortext.
    ''' </summary>
    Public Sub Setfontandsymbolsizes()
        Dim scheduleheight As Double
        Dim temp12 As String

        If WhichMain = "customtemplate" Then
            GoTo endofsub
        End If

        fnname = "Setfontandsymbolsizes"

        ' scheduleheight is still 0 here, so this note always records 0.
        errortext = " scheduleheight: " & scheduleheight

        ' The two coded templates are skipped only when IusingCustomCodedTemplate is 1; the other
        ' three names are skipped whenever they match.
        If ptemplatename = "basicgantt4" Or ptemplatename = "basicgantt3" Or ptemplatename = "wallsizedgantt" Or (ptemplatename = "codedsymbolsandbars" And IusingCustomCodedTemplate = 1) Or (ptemplatename = "codedoutlined" And IusingCustomCodedTemplate = 1) Then
            GoTo endofsub
        End If


        If BUsingCustomConstructTemplate = True Then
            GoTo endofsub
        End If

        If Bsetfontandsymbolsize = False Then
            GoTo endofsub
        End If
        Try

            Dim symbolsize As Double, globalsymbolsize As Double, lastlevelsize As Double
            Dim columnfontstyle As Integer
            Dim ingitemp As Integer, ingitemp3 As Integer, vdouble As Double
            Dim icolumnwidth As Integer
            Dim idatagraphvisible As Integer
            Dim datagraphheight As Double
            Dim fontsize5 As Integer
            Dim fontsize4J As Integer, fontsize4F As Integer
            Dim admonitiondefaultsize As Integer
            Dim legenddefaultsize As Integer
            Dim columndefaultsize As Integer
            Dim headingdefaultsize As Integer
            Dim datestringdefaultsize As Integer
            Dim columntitledefaultsize As Integer
            Dim legendsymbolsize As Double
            Dim datagraphlayoutsize As Double
            Dim pagesizeinyin As Double
            Dim currentpagesizey As Double, currentpagesizex As Double
            Dim profileheight As Double
            Dim tempvariable As String

            Dim OBJMilestones As Object

            ' Defaults apply when the page height is 9 or less; taller pages overwrite them in the
            ' tier blocks below.
            columnfontstyle = 8
            legendsymbolsize = 1
            fontsize4J = 20
            fontsize4F = 18

            columndefaultsize = 16
            datestringdefaultsize = 12
            fontsize5 = 10
            columntitledefaultsize = 8
            legenddefaultsize = 8
            headingdefaultsize = 8
            datagraphlayoutsize = 1
            admonitiondefaultsize = 10
            ' Works through a local alias of the shared chart object; every call on it is late
            ' bound and resolved at run time.
            OBJMilestones = OBJMilestonesTemp

            ' The page size is copied before the sanity check, so the scaling below uses the
            ' original values even when the shared pagesizex and pagesizey are reset.
            currentpagesizey = pagesizey
            currentpagesizex = pagesizex

            ' The width scale factor is page width divided by 22, with a floor of 1. A width of 44
            ' gives 2 and doubles column widths and graph heights, while a width of 11 gives 0.5,
            ' which is raised to 1 and leaves them as they are.
            pagesizeinyin = currentpagesizex / 11 / 2


            ' A page dimension below 3 resets the shared page size to 11 by 8.5 for later code,
            ' while this run keeps its local copies.
            If pagesizex < 3 Or pagesizey < 3 Then
                pagesizex = 11
                pagesizey = 8.5
            End If

            If pagesizeinyin < 1 Then pagesizeinyin = 1
            ' Tiers are tested from small to large and each later block overwrites the earlier
            ' one, so the highest threshold passed wins: a height of 17 passes 10 and 15 but not
            ' 20, giving fontsize4J 28 and fontsize4F 24. A height above 9 but at most 10 passes
            ' no inner test and keeps the defaults.
            If currentpagesizey > 9 Then
                If currentpagesizey > 10 Then
                    legendsymbolsize = 1
                    fontsize4J = 20
                    fontsize4F = 18
                    columndefaultsize = 16
                    datestringdefaultsize = 12

                    fontsize5 = 10
                    columntitledefaultsize = 8
                    legenddefaultsize = 8
                    headingdefaultsize = 8
                    datagraphlayoutsize = 1
                    admonitiondefaultsize = 9
                End If

                If currentpagesizey > 15 Then
                    legendsymbolsize = 1.5
                    fontsize4J = 28
                    fontsize4F = 24
                    columndefaultsize = 22
                    datestringdefaultsize = 20

                    fontsize5 = 14
                    columntitledefaultsize = 12
                    legenddefaultsize = 12
                    headingdefaultsize = 14
                    datagraphlayoutsize = 1
                    admonitiondefaultsize = 14
                End If
                If currentpagesizey > 20 Then
                    legendsymbolsize = 2
                    fontsize4J = 36
                    fontsize4F = 28
                    columndefaultsize = 28
                    datestringdefaultsize = 26

                    fontsize5 = 16
                    columntitledefaultsize = 14
                    legenddefaultsize = 14
                    headingdefaultsize = 16
                    datagraphlayoutsize = 1
                    admonitiondefaultsize = 18
                End If
                If currentpagesizey > 30 Then
                    legendsymbolsize = 2
                    fontsize4J = 48
                    fontsize4F = 36
                    columndefaultsize = 36
                    datestringdefaultsize = 30

                    fontsize5 = 24
                    columntitledefaultsize = 22
                    legenddefaultsize = 22
                    headingdefaultsize = 24
                    datagraphlayoutsize = 1
                    admonitiondefaultsize = 24
                End If
            End If

            ' Each font slot number is an index understood by the chart object, and each receives
            ' one of the tier values chosen above.
            OBJMilestones.setfontsize(3, fontsize4J)

            OBJMilestones.setfontsize(4, fontsize4F)


            OBJMilestones.setfontsize(5, columndefaultsize)

            OBJMilestones.setfontsize(6, datestringdefaultsize)

            OBJMilestones.setfontsize(7, fontsize5)

            OBJMilestones.setfontsize(8, columntitledefaultsize)

            OBJMilestones.setfontsize(9, legenddefaultsize)


            OBJMilestones.setfontsize(22, headingdefaultsize)


            ' Only visible columns among 1 to 20 are widened. The current width is multiplied, so
            ' each run of this routine scales it again by the same factor.
            For ingitemp = 1 To 20
                icolumnwidth = OBJMilestones.getcolumnproperty(ingitemp, "hidden")
                If icolumnwidth = 0 Then
                    vdouble = Smartstringtodouble(OBJMilestones.getcolumnproperty(ingitemp, "width"))
                    vdouble = vdouble * pagesizeinyin
                    OBJMilestones.setcolumnwidth(ingitemp, vdouble)
                End If
            Next

            ' Font slots 12 to 21 and 24 to 33 all take the admonition size.
            For ingitemp = 12 To 21

                OBJMilestones.setfontsize(ingitemp, admonitiondefaultsize)
            Next
            For ingitemp = 24 To 33
                OBJMilestones.setfontsize(ingitemp, admonitiondefaultsize)
            Next

            ' Each of the three data graphs that reports Visible equal to 1 has its height
            ' multiplied by the same factor as the columns.
            For ingitemp3 = 1 To 3
                idatagraphvisible = OBJMilestones.getdatagraphproperty(ingitemp3, "Visible")
                If idatagraphvisible = 1 Then
                    datagraphheight = Smartstringtodouble(OBJMilestones.getdatagraphproperty(ingitemp3, "Height"))
                    datagraphheight = datagraphheight * pagesizeinyin
                    OBJMilestones.setdatagraphproperty(ingitemp3, "height", datagraphheight)
                End If
            Next

            ' Read after the graph heights have been scaled; the returned value goes through
            ' Smartstringtodouble before the division.
            scheduleheight = Smartstringtodouble(OBJMilestones.getscheduleheight)

            ' Fewer than three lines per page resets the shared LinesPerPage to 12, which also
            ' keeps the divisor below at 3 or more.
            If LinesPerPage < 3 Then LinesPerPage = 12
            errortext = "pagesizex: " & pagesizex & " linesperpage: " & LinesPerPage
            ' Row height is the schedule height divided by lines per page: 9 over 12 gives 0.75,
            ' which passes 0.28 and 0.7 but not 0.99, so symbols get 0.7 and 1.3, the last level
            ' 12 and the column font 8.
            profileheight = scheduleheight / LinesPerPage

            ' Smallest settings, used for rows of 0.28 or less; as with the fonts, the largest
            ' threshold passed wins.
            symbolsize = 0.6
            globalsymbolsize = 1.2

            lastlevelsize = 9
            columnfontstyle = 7
            ' Symbol tiers apply only when the original page height exceeds 9; smaller pages keep
            ' these defaults whatever the row height.
            If currentpagesizey > 9 Then
                If profileheight > 0.28 Then


                    symbolsize = 0.6
                    globalsymbolsize = 1.2

                    lastlevelsize = 10
                    columnfontstyle = 8

                End If

                If profileheight > 0.7 Then

                    symbolsize = 0.7
                    globalsymbolsize = 1.3

                    lastlevelsize = 12
                    columnfontstyle = 8

                End If

                If profileheight > 0.99 Then

                    symbolsize = 0.75
                    globalsymbolsize = 1.4

                    lastlevelsize = 14
                    columnfontstyle = 8

                End If

                If profileheight > 2 Then

                    symbolsize = 1
                    globalsymbolsize = 1.5

                    lastlevelsize = 16
                    columnfontstyle = 10

                End If
            End If


            ' Calculation-style columns, and columns whose SmartColumn text starts with "ev" or
            ' "du", get the global symbol size; every column's font size is then set to -1.
            For ingitemp = 1 To 20
                temp12 = OBJMilestones.getcolumnproperty(ingitemp, "SmartColumn")
                tempvariable = FixedUpText(temp12)
                If tempvariable = "values" Or tempvariable = "calculation" Or tempvariable = "percentcomplete" Or tempvariable = "stoplight" Or tempvariable = "valueset" Then
                    OBJMilestones.SetCalculationColumnProperties(ingitemp, "SymbolSize", globalsymbolsize)

                End If

                ' Only the first two characters are kept for this second test.
                tempvariable = Left(tempvariable, 2)
                If tempvariable = "ev" Or tempvariable = "du" Then

                    OBJMilestones.SetCalculationColumnProperties(ingitemp, "SymbolSize", globalsymbolsize)
                End If

                OBJMilestones.setcolumnproperty(ingitemp, "fontsize", -1)
            Next


            OBJMilestones.setfontsize(1, lastlevelsize)
            OBJMilestones.setfontsize(2, columnfontstyle)

            OBJMilestones.setlegendproperty("symbolsize", 1)

            OBJMilestones.setglobalsymbolsize(symbolsize)


            ' The legend takes the tier's legendsymbolsize only when iShowLegend is 1; any other
            ' value collapses it to 0.
            If iShowLegend = 1 Then
                OBJMilestones.SetLegendHeight(legendsymbolsize)
            Else
                OBJMilestones.SetLegendHeight(0.0)
            End If


            ' Drops only this local reference; the shared OBJMilestonesTemp still refers to the
            ' chart.
            OBJMilestones = Nothing

        Catch ex As Exception
            Logerrormessage("E1", "Setfontandsymbolsizes")
        End Try


' Every early exit lands here, so errortext reads "finish" whichever path was taken.
endofsub:
        errortext = "finish"
    End Sub

    ''' <summary>
    ''' Returns True when GetAttr can read the path's attributes and False when it throws. An
    ''' existing directory therefore also counts as existing, and an empty or malformed path returns
    ''' False.
    ''' </summary>
    Public Function FileExistsCheck(ByVal sFileName As String) As Boolean
        Try


            ' Test for a file name.
            Dim attributes As Integer = GetAttr(sFileName)
            Return True
        Catch
            ' An error occurred. The file probably does not exist.
            Return False
        End Try
    End Function
End Module
