Partial Module MPCTasks

    ''' <summary>
    ''' Adds the Gantt symbols of one task to chart line currenttask: start and finish joined by a
    ''' bar (summary tasks use toolbox symbols 1 and 2 with bar 1, other tasks 3 and 4 with bar 2),
    ''' a milestone as the single symbol 7, and with iShowBaseline the baseline pair 5 and 6 joined
    ''' by bar 3 when the task has a baseline. Symbol texts and notes come from the chosen fields,
    ''' the line gets the task's percent complete, and with icriticaltasksRed a critical task's
    ''' symbols are red. Summary tasks are left out when iAddProjectSummaryBars is 0.
    ''' The custom symbology style puts out the task's custom constructs instead. The second custom
    ''' style adds the optional symbols 1 to 8 (toolbox symbols 19 to 26) at the dates of the fields
    ''' chosen for them, optional bar k (toolbox bar 9 + k) joining symbols 2k-1 and 2k when shown;
    ''' with "this symbology only" (iOptionalSymbology 2) they replace the normal and baseline
    ''' symbols, and a status field chosen for them sets the line's percent complete.
    ''' </summary>
    Public Sub PutOutSingleRowOfSymbology(ByRef tsk As Microsoft.Office.Interop.MSProject.Task, ByRef taskno As Integer, ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        FNname = "PutOutSingleRowOfSymbology"
        Dim TaskValue As String
        Dim symbolnotestring As String
        Dim startsymbol, finishsymbol, bartype As Integer
        Dim scount As Integer
        Dim k As Integer
        Dim percentcompletenumber As Double
        Dim optionalsymbology As Boolean
        Dim optionaldates(8) As Date
        Dim optionalvalid(9) As Boolean
        Logthis("1", "PutOutSingleRowOfSymbology", ObjMilestones)
        Try
            StartSymbolNoteString = ""
            FinishSymbolNoteString = ""
            ' errortext names the stage reached, and every path, including the early jumps and the
            ' error handler, ends at the finish label, which sets it to "finish".
            errortext = "start, taskno: " & taskno
            ' Skipped summary tasks jump past the NTotalTasksImported count at the end, so they
            ' are not counted.
            If tsk.Summary = True And iAddProjectSummaryBars = 0 Then GoTo finish
            If ptemplatename = "ganttbars-customsymbology" Then
                Getcustomconstructsettings()
                ' Symbols go on line currenttask, a shared value the caller must set first; taskno
                ' is used only in errortext.
                PutOutSingleRowOfCustomSymbology(tsk, currenttask, ObjProject, ObjMilestones)
                NTotalTasksImported += 1
                GoTo finish
            End If
            optionalsymbology = (ptemplatename = "ganttbars-customsymbology2" Or ptemplatename = "ganttbars-custom")

            ' TaskValue is the task value carried into the tag of every symbol added below.
            TaskValue = GetTaskValue(tsk, projectrefreshvariable, ObjProject, ObjMilestones)
            ' The early and late checks see the task's start and finish even when "this symbology
            ' only" later skips the normal symbols.
            CheckEarlyLateDates(tsk.Start)
            CheckEarlyLateDates(tsk.Finish)

            TempStartSymText1 = GetSymbolNoteorText(StartSymbolTextLine1, tsk, ObjProject, ObjMilestones)
            TempStartSymtext2 = GetSymbolNoteorText(StartSymbolTextLine2, tsk, ObjProject, ObjMilestones)
            TempStartSymtext3 = GetSymbolNoteorText(StartSymbolTextLine3, tsk, ObjProject, ObjMilestones)
            TempFinishSymtext1 = GetSymbolNoteorText(FinishSymbolTextLine1, tsk, ObjProject, ObjMilestones)
            TempFinishSymtext2 = GetSymbolNoteorText(FinishSymbolTextLine2, tsk, ObjProject, ObjMilestones)
            TempFinishSymtext3 = GetSymbolNoteorText(FinishSymbolTextLine3, tsk, ObjProject, ObjMilestones)

            errortext = "symbols"
            ' This jump skips the milestone, bar and baseline symbols, so plannedfinishsymbolindex
            ' is not set for this line.
            If optionalsymbology And iOptionalSymbology = 2 Then GoTo optionalsymbols
            ' A summary task flagged as a milestone falls to the Else branch and gets a summary
            ' bar instead.
            If tsk.Milestone = True And tsk.Summary = False Then
                milesdatestring = FormatTheDateStringShort(ObjMilestones, tsk.Finish)
                symbolnotestring = GetSymbolTagString(TaskValue, "finish", StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, FinishSymbolNoteField)
                ObjMilestones.AddSymbol(currenttask, milesdatestring, 7, 0, 0, 0, 0, 1, Hour(tsk.Finish), Minute(tsk.Finish), TempStartSymText1, TempStartSymtext2, TempStartSymtext3, symbolnotestring)
                ' plannedfinishsymbolindex records where the planned finish sits on the line: 1
                ' for the lone milestone symbol, 2 for the finish of a bar, assuming the line was
                ' empty before this call.
                plannedfinishsymbolindex(currenttask) = 1
            Else
                If tsk.Summary = True Then
                    startsymbol = 1 : finishsymbol = 2 : bartype = 1
                Else
                    startsymbol = 3 : finishsymbol = 4 : bartype = 2
                End If
                milesdatestring = FormatTheDateStringShort(ObjMilestones, tsk.Start)
                symbolnotestring = GetSymbolTagString(TaskValue, "start", StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, StartSymbolNoteField)
                ' The 2 after the bar type is the index of the symbol the bar ends at, which is
                ' the finish symbol added next as the line's second symbol.
                ObjMilestones.AddSymbol(currenttask, milesdatestring, startsymbol, bartype, 2, 0, 0, 1, Hour(tsk.Start), Minute(tsk.Start), TempStartSymText1, TempStartSymtext2, TempStartSymtext3, symbolnotestring)
                milesdatestring = FormatTheDateStringShort(ObjMilestones, tsk.Finish)
                symbolnotestring = GetSymbolTagString(TaskValue, "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
                ObjMilestones.AddSymbol(currenttask, milesdatestring, finishsymbol, 0, 0, 0, 0, 1, Hour(tsk.Finish), Minute(tsk.Finish), TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3, symbolnotestring)
                plannedfinishsymbolindex(currenttask) = 2
            End If

            ' A baseline that was never set comes back as the string "NA".
            If iShowBaseline = 1 And LCase(tsk.BaselineStart.GetType().Name) <> "string" Then
                ' scount counts the symbols already on the line, so the baseline start becomes
                ' scount + 1 and bar 3 ends at scount + 2, the baseline finish. For example, after
                ' a bar scount is 2, so the baseline symbols are 3 and 4.
                scount = SmartStringToInt(ObjMilestones.GetNumberOfSymbolsInLine(currenttask), 0)
                milesdatestring = FormatTheDateStringShort(ObjMilestones, tsk.BaselineStart)
                symbolnotestring = GetSymbolTagString(TaskValue, "baselinestart", "none", "none", "none", "none")
                ObjMilestones.AddSymbol(currenttask, milesdatestring, 5, 3, scount + 2, 0, 0, 1, Hour(tsk.BaselineStart), Minute(tsk.BaselineStart), "", "", "", symbolnotestring)
                milesdatestring = FormatTheDateStringShort(ObjMilestones, tsk.BaselineFinish)
                symbolnotestring = GetSymbolTagString(TaskValue, "baselinefinish", "none", "none", "none", "none")
                ObjMilestones.AddSymbol(currenttask, milesdatestring, 6, 0, 0, 0, 0, 1, Hour(tsk.BaselineFinish), Minute(tsk.BaselineFinish), "", "", "", symbolnotestring)
            End If

optionalsymbols:
            If optionalsymbology Then
                errortext = "optional symbols"
                ' Only fields that are set and not "none" are read. BGetTaskValueDateValid is
                ' shared state read right after each GetTaskValueDate call, so the two must stay
                ' together. Unread slots keep False and are skipped.
                For k = 1 To 8
                    If Len(ganttoptionalsymbolsField(k)) > 0 And FixedUpText(ganttoptionalsymbolsField(k)) <> "none" Then
                        optionaldates(k) = GetTaskValueDate(tsk, ganttoptionalsymbolsField(k), ObjProject, ObjMilestones)
                        optionalvalid(k) = BGetTaskValueDateValid
                    End If
                Next k
                For k = 1 To 8
                    If optionalvalid(k) Then
                        scount = SmartStringToInt(ObjMilestones.GetNumberOfSymbolsInLine(currenttask), 0)
                        bartype = 0
                        ' Only odd k starts a bar, and only when its even partner is also valid
                        ' and that pair's bar is shown. For example, k = 3 with symbol 4 valid and
                        ' GanttShowOptionalBar(2) = 1 gives bar type 9 + 2 = 11, ending at scount
                        ' + 2, where symbol 4 lands because it is added next.
                        If k Mod 2 = 1 AndAlso optionalvalid(k + 1) AndAlso GanttShowOptionalBar((k + 1) \ 2) = 1 Then bartype = 9 + (k + 1) \ 2
                        milesdatestring = FormatTheDateStringShort(ObjMilestones, optionaldates(k))
                        symbolnotestring = GetSymbolTagString(TaskValue, ganttoptionalsymbolsField(k), ganttoptionalSymbolText(k), "none", "none", "none")
                        ' A bar type of 0 also passes 0 as the end index, so a symbol without a
                        ' valid partner stands alone.
                        ObjMilestones.AddSymbol(currenttask, milesdatestring, 18 + k, bartype, If(bartype > 0, scount + 2, 0), 0, 0, 1, Hour(optionaldates(k)), Minute(optionaldates(k)), GetSymbolNoteorText(ganttoptionalSymbolText(k), tsk, ObjProject, ObjMilestones), "", "", symbolnotestring)
                    End If
                Next k
            End If

            errortext = "notes"
            ' The note strings were cleared at the start, so a task without a note field never
            ' carries over the previous task's note.
            If StartSymbolNoteField <> "none" Then
                StartSymbolNoteString = GetTaskValue(tsk, StartSymbolNoteField, ObjProject, ObjMilestones)
                StartSymbolNoteString = FormatSymbolText(StartSymbolNoteString, StartSymbolNoteField)
            End If
            If FinishSymbolNoteField <> "none" Then
                FinishSymbolNoteString = GetTaskValue(tsk, FinishSymbolNoteField, ObjProject, ObjMilestones)
                FinishSymbolNoteString = FormatSymbolText(FinishSymbolNoteString, FinishSymbolNoteField)
            End If
            ' Both note calls run even when a note string is empty.
            PutOutNotesOnSchedule(currenttask, "start", StartSymbolNoteString, -3, 3, ObjProject, ObjMilestones)
            PutOutNotesOnSchedule(currenttask, "finish", FinishSymbolNoteString, 3, -3, ObjProject, ObjMilestones)

            ' A value outside 0 to 100 leaves the line's percent complete untouched.
            percentcompletenumber = Smartstringtodouble(tsk.PercentComplete)
            If percentcompletenumber >= 0 And percentcompletenumber <= 100 Then
                ObjMilestones.setpercentcomplete(currenttask, percentcompletenumber)
            End If
            If optionalsymbology Then
                ' A date field for status: the line is complete up to that date.
                If Len(ganttoptionalsymbolsdatestatusfield) > 0 And FixedUpText(ganttoptionalsymbolsdatestatusfield) <> "none" Then
                    optionaldates(0) = GetTaskValueDate(tsk, ganttoptionalsymbolsdatestatusfield, ObjProject, ObjMilestones)
                    ' The Finish > Start test keeps the divisor nonzero, so milestones and
                    ' zero-length tasks skip this.
                    If BGetTaskValueDateValid And tsk.Finish > tsk.Start Then
                        ' For example, a task from 8:00 to 16:00 spans 480 minutes, and a status
                        ' date of 12:00 gives 100 * 240 / 480 = 50. Dates outside the span are
                        ' clamped to 0 or 100.
                        percentcompletenumber = 100 * DateDiff("n", tsk.Start, optionaldates(0)) / DateDiff("n", tsk.Start, tsk.Finish)
                        If percentcompletenumber < 0 Then percentcompletenumber = 0
                        If percentcompletenumber > 100 Then percentcompletenumber = 100
                        ObjMilestones.setpercentcomplete(currenttask, percentcompletenumber)
                    End If
                End If
                ' This runs on every optional-symbology task, after the status-date percentage has
                ' been set.
                MilesSetPercentCompleteCustom(tsk, ObjProject, ObjMilestones)
            End If

            If icriticaltasksRed = 1 And tsk.Critical = True Then
                scount = SmartStringToInt(ObjMilestones.GetNumberOfSymbolsInLine(currenttask), 0)
                For k = 1 To scount
                    ' Symbols whose tag contains ",baseline" keep their colour. Optional symbols
                    ' are coloured along with the normal ones.
                    If InStr(ObjMilestones.getsymbolproperty(currenttask, k, "symboltag"), ",baseline") = 0 Then colorthissymbolred(ObjMilestones, currenttask, k)
                Next k
            End If

            ' An exception anywhere above skips this count, so only fully drawn tasks are counted.
            NTotalTasksImported += 1
        Catch ex As Exception
            Logerrormessage("E1", "PutOutSingleRowOfSymbology")
        End Try
finish:
        errortext = "finish"
    End Sub

End Module
