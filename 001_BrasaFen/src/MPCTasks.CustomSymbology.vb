Imports MSProject = Microsoft.Office.Interop.MSProject
Partial Module MPCTasks

    Public Sub Buildlegendforcustomsymbology(ObjMilestones)

        'builds legend settings for custom symbology

        Dim I, Symcntr, Iposn As Integer
        ' The legend is rebuilt only in wizard mode with the custom-symbology template; in every
        ' other case the existing legend is left untouched.
        If WhichMain = "wizard" Then

            Symcntr = 0
            If ptemplatename = "ganttbars-customsymbology" Then
                'BuildLegend
                'clear out existing symbols in legend and set up custom list
                ObjMilestones.SetLegendProperty("Clearlegend", 0, 0)
                'choose symbol settings and text settings based on level:
                For I = 1 To 7 'maximum of symbols
                    ' Each slot whose date field is "none" (in any letter case) is left out of the
                    ' legend.
                    Dim strSymText As String = CCDateField(I)
                    If LCase(strSymText) <> "none" Then
                        Dim iSymbolIndex As Integer = CCSymShape(I) ' symbol shape for this level
                        Symcntr = Symcntr + 1
                        ' Symcntr counts only the slots in use, so legend entries have no gaps: if
                        ' slots 1, 3 and 4 are active they become legend entries 1, 2 and 3.
                        ObjMilestones.setlegendtext(Symcntr, strSymText)
                        ObjMilestones.SetLegendSymbology(Symcntr, iSymbolIndex, 0, 0)
                        Iposn = CCBarType(I) ' 1 is for bar type symbols
                    End If
                Next

            End If
        End If

    End Sub


    ''' <summary>
    ''' Adds the custom symbols of a single task to its row in the output Milestones file.
    ''' Up to seven custom symbols are placed, each with its date, texts, note and level.
    ''' </summary>
    ''' <param name="tsk">The task object from which to extract data.</param>
    ''' <param name="taskno">The task number assigned in the output file.</param>
    ''' <param name="ObjProject">The input project file object.</param>
    ''' <param name="ObjMilestones">The output project file object.</param>
    Public Sub PutOutSingleRowOfCustomSymbology(ByRef tsk As MSProject.Task, ByRef taskno As Integer, ObjProject As MSProject.Project, ObjMilestones As Object)
        ' Skip summary tasks unless project summary bars are to be added.
        If iAddProjectSummaryBars = 0 And tsk.Summary = True Then Return

        ' Declare variables:
        Dim iCustomLevel As Integer
        Dim iCustomPercentComplete As Integer
        Dim iShowNoteWithSymbol As Integer
        Dim TempSymText1 As String
        Dim TempSymText2 As String
        Dim TempSymText3 As String
        Dim strSymbolNoteText As String
        Dim iCustomSymbolIndex As Integer
        Dim iBarType As Integer
        Dim nCustomTheDate As Date
        Dim nCustomrefreshTaskValue As Double
        Dim strCustomDateFieldId As String

        ' Cache the percent complete value based on the input data
        nCustomrefreshTaskValue = GetPercentCompleteValue(PercentCompleteField, tsk, ObjProject, ObjMilestones)

        ' Cache custom value fields - Caching settings for custom values 
        'Check if the settings are already cached
        If CCDateField(1) Is Nothing Then
            ' Settings are loaded once, while slot 1 has no date field yet; later calls reuse the
            ' cached CC arrays.
            Getcustomconstructsettings()
        End If

        ' Declare variables
        Dim iCustomLabelLevel As Integer
        Dim strCustomDateTitle As String
        Dim strtextfromfield As String
        Try
            ' number of symbols in row before adding the next symbol
            Dim objnumberofsymbolsbeforeappend = ObjMilestones
            ' get symbol number before current addition

            Dim iNumberOfSymbolsBeforeAppend = objnumberofsymbolsbeforeappend.getnumberofsymbolsinline(taskno) ' get number of symbols in row before append(current symbols)from output file

            ' set current allotted symbol tasknumber (again, current symbol count plus one for the new symbol)
            Dim iCurrentsymbolno As Integer = iNumberOfSymbolsBeforeAppend + 1

            ' Process up to 7 custom symbols (used for imported milestones, key dates, etc.)
            For iCustomConstructCounter As Integer = 1 To 7

                strCustomDateFieldId = CCDateField(iCustomConstructCounter)

                ' don't process "none" value for date
                If FixedUpText(strCustomDateFieldId) = "none" Then
                    Continue For
                Else
                    ' Retrieve various custom construct properties
                    iCustomPercentComplete = CCPercentComplete(iCustomConstructCounter)
                    iShowNoteWithSymbol = CCSymShowNote(iCustomConstructCounter)
                    TempSymText1 = CCSymText1(iCustomConstructCounter)
                    TempSymText2 = CCSymText2(iCustomConstructCounter)
                    TempSymText3 = CCSymText3(iCustomConstructCounter)
                    strSymbolNoteText = CCSymbolNote(iCustomConstructCounter)
                    iCustomSymbolIndex = CCSymShape(iCustomConstructCounter)
                    iBarType = CCBarType(iCustomConstructCounter)
                    iCustomLevel = CCLevel(iCustomConstructCounter)

                    ' label level depends on the bar type
                    If iBarType = 0 Then
                        ' Bar type 0 gets label level 0; any other bar type takes the symbol
                        ' number plus one. For example, if the row already holds 2 symbols, the
                        ' first new symbol is number 3 and gets label level 4.
                        iCustomLabelLevel = 0
                    Else
                        iCustomLabelLevel = iCurrentsymbolno + 1 ' same level as so symbolnumber so the notes will group on the rows
                    End If

                    ' set global variable to hold custom construct setting for show symbol notes:
                    iShowNotesOnSchedule = iShowNoteWithSymbol

                    ' Extract or derive symbol notes and text
                    TempStartSymText1 = GetSymbolNoteorText(TempSymText1, tsk, ObjProject, ObjMilestones) ' text from socalled "note" field
                    TempStartSymtext2 = GetSymbolNoteorText(TempSymText2, tsk, ObjProject, ObjMilestones) ' text from custom note or socalled note1,2, or 3 fields
                    TempStartSymtext3 = GetSymbolNoteorText(TempSymText3, tsk, ObjProject, ObjMilestones) ' text from custom note or socalled note1,2, or 3 fields
                    FinishSymbolNoteString = GetSymbolNoteorText(strSymbolNoteText, tsk, ObjProject, ObjMilestones)

                    ' Process the task's symbol and attempt to add it to the output file
                    nCustomTheDate = GetTaskValueDate(tsk, strCustomDateFieldId, ObjProject, ObjMilestones) ' extract/derive task's bar date translated to Milestones date format
                    milesdatestring = FormatTheDateStringShort(ObjMilestones, nCustomTheDate) ' apply Milestones date format

                    strCustomDateTitle = GetTaskValue(tsk, projectrefreshvariable, ObjProject, ObjMilestones) ' get the field title value: so we can purge out any blank tasks during project plan import
                    ' BGetTaskValueDateValid is a module flag read after the lookups above, so
                    ' keep this check directly after the date lookup.
                    If Not BGetTaskValueDateValid Then
                        Logthis("Project Task" & strCustomDateTitle & " no date for field: " & strCustomDateFieldId, "PutOutRowOfCustomSymbology", ObjMilestones)
                        ' A skipped slot does not advance iCurrentsymbolno, so the next placed
                        ' symbol takes the same number.
                        Continue For ' skip putting out the symbol since we can't place it with a date 
                    Else
                        ' proceed to place the symbol on the output map rows
                        milesdatestring = FormatTheDateStringShort(ObjMilestones, nCustomTheDate)
                        strCustomDateTitle = GetTaskValue(tsk, projectrefreshvariable, ObjProject, ObjMilestones)
                        strtextfromfield = GetSymbolTagString(strCustomDateTitle, strCustomDateFieldId, TempSymText1, TempSymText2, TempSymText3, strSymbolNoteText)
                        ' The time of day is passed to AddSymbol separately from the date string.
                        nhour = Hour(nCustomTheDate)
                        nMinute = Minute(nCustomTheDate)

                        ' Any exception in this block skips the increment at its end and logs E1,
                        ' and the loop then goes on with the next slot.
                        Try ' symbol add AddSymbol
                            ' add to the selected row of output file the important symbol
                            ObjMilestones.AddSymbol(taskno, milesdatestring, iCustomSymbolIndex, iBarType, iCustomLabelLevel, 1, 0, 1, nhour, nMinute, TempStartSymText1, TempStartSymtext2, TempStartSymtext3, strtextfromfield)

                            ' Override the percent complete of this symbol if needed
                            If iCustomPercentComplete = 1 Then
                                ' iCurrentsymbolno must equal the position of the symbol just
                                ' added: the count before the loop plus one for each earlier
                                ' successful add.
                                ObjMilestones.SetSymbolProperty(taskno, iCurrentsymbolno, "Percent1override", nCustomrefreshTaskValue) ' allow particular symbol to be calculated differently from earned value percent complete in task bar
                            End If

                            ' Also set the level of the symbol just added
                            ' This is primarily set in the AddSymbol function, but can be overridden
                            Setleveloflastsymbolonrow(ObjMilestones, taskno, iCustomLevel)

                            ' For 'linktaskrow' or 'linktaskrowdialog', only add symbol notes when tagging is switched on
                            If ProjectInterfaceType = "linktaskrow" Or ProjectInterfaceType = "linktaskrowdialog" Then
                                ' Now, we can isolate to certain conditions to to avoid pushing too much text in the exported map
                                If TagSymbolTextAndNotes = 1 Then
                                    ' Adding symbol notes to each symbol to capture the GoTo field values
                                    AddNoteToLastSymbolOnRow(ObjMilestones, taskno, FinishSymbolNoteString)
                                End If
                            Else
                                ' Add the symbol note to the symbol when it won't mess up the count in the cell
                                AddNoteToLastSymbolOnRow(ObjMilestones, taskno, FinishSymbolNoteString)
                            End If

                            ' Mark the symbol during row refresh or task append
                            If bAppendingTasksDuringRefresh Then
                                ' A flag of 2 in AutomationInt marks a symbol appended during a
                                ' refresh.
                                Setsymbolflag(taskno, iCurrentsymbolno, 2, ObjMilestones) ' this symbol is to be counted in the refresh of transfer map row. 2 means just changed from append
                            End If
                            iCurrentsymbolno = iCurrentsymbolno + 1 ' only increment symbol number if a symbol was successfully placed on the output map row
                        Catch ex As Exception
                            Call Logerrormessage("E1", "PutOutSingleRowOfCustomSymbology")
                        End Try
                    End If
                End If
            Next
            ' Sorting waits until every slot is done, so the symbol numbers used inside the loop
            ' still match insertion order.
            ObjMilestones.sortsymbols(currenttask) ' "done" task row -sort the symbols like months with earliest date farthest to the left side of the row.

            ' Increment the total custom-symbolized tasks in the map total count
            NTotalTasksImported = NTotalTasksImported + 1
            objnumberofsymbolsbeforeappend = Nothing
        Catch ex As Exception
            ' E2 covers failures outside the per-symbol block, such as reading the row's symbol
            ' count. The row is then neither sorted nor counted.
            Call Logerrormessage("E2", "PutOutSingleRowOfCustomSymbology")
            ' don't remember why we have this here? right now I just want not crash when bad date format in a date field/text string
        End Try
    End Sub


    ''' <summary>
    ''' Writes flagval into the symbol's "AutomationInt" property; during a refresh append the
    ''' caller passes 2.
    ''' </summary>
    Public Sub Setsymbolflag(taskno As Integer, symno As Integer, flagval As Integer, ObjMilestones As Object)

        ObjMilestones.SetSymbolProperty(taskno, symno, "AutomationInt", flagval)


    End Sub

End Module
