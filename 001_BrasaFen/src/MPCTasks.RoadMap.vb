' For one Microsoft Project task, adds roadmap symbols to the late-bound milestones chart object
' for the current chart line. It adds a start and finish symbol pair, and a baseline pair when the
' task has baseline dates. It then links the task's hyperlink onto matching symbols, places start
' and finish notes, and sets percent complete. State is shared through module-level variables such
' as currenttask, errortext, the symbol text and note field settings, and the note strings.
' Symbols must be added before they are counted and scanned, and any exception is logged rather
' than rethrown.
Partial Module MPCTasks

    Public Sub PutOutRoadMap(ByRef tsk As Microsoft.Office.Interop.MSProject.Task, ByRef taskno As Integer, ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)

        ''Puts out a specifed roadmap symbol
        FNname = "PutOutRoadMap"

        Dim k As Integer
        Dim i As Integer
        Dim startdatestring As String
        Dim symboltextline1 As String
        Dim symboltextline2 As String
        Dim summarytaskstring As String
        Dim symbolnotestring As String
        Dim totaldayspan As Integer
        Dim percentcompletenumber As Double
        Dim MyObjMilestones As Object
        Dim TaskValue As String
        Dim lct As String
        ' Called before the Try, so a failure while logging is not caught here.
        Logthis("1", "PutOutRoadMap", ObjMilestones)
        Try

            MyObjMilestones = ObjMilestones

            ''''determine the location to put the text
            ''id,date,symbolpositionlogicalnumber,taskrowoffset,taskcoloffset,notedatedifference,noterowdifference
            StartSymbolNoteString = ""
            ' Both note strings are cleared here, so the "none" checks near the end pass unless a
            ' call in between sets them to "none".
            FinishSymbolNoteString = ""
            ' errortext is updated as the method advances ("start", "non-summary", "finish").
            errortext = "start, taskno: " & taskno

            ' TaskValue is the task's value for the field named by projectrefreshvariable, and it
            ' is passed into every symbol tag built below.
            TaskValue = GetTaskValue(tsk, projectrefreshvariable, ObjProject, ObjMilestones)


            CheckEarlyLateDates(tsk.Start)
            CheckEarlyLateDates(tsk.Finish)
            ' A field setting of "none" gives empty text instead of reading and formatting a task
            ' field.
            If StartSymbolTextLine1 <> "none" Then
                symboltextline1 = GetTaskValue(tsk, StartSymbolTextLine1, ObjProject, ObjMilestones)
                symboltextline1 = FormatSymbolText(symboltextline1, StartSymbolTextLine1)
            Else
                symboltextline1 = ""
            End If

            If FinishSymbolTextLine1 <> "none" Then
                symboltextline2 = GetTaskValue(tsk, FinishSymbolTextLine1, ObjProject, ObjMilestones)
                symboltextline2 = FormatSymbolText(symboltextline2, FinishSymbolTextLine1)
            Else
                symboltextline2 = ""
            End If
            plannedfinishsymbolindex(currenttask) = 2

            ''deal with duration, resource and task name
            ''if it is useful for discussion, application dev plan, additional information
            ''but usually not useful for highlights, status updates, lessons learned
            ''get a number of days of duration to determine the number of symbols to add
            errortext = "non-summary"
            ' Whole days between start and finish, defaulting to 0; the midpoint follows, e.g. 1
            ' March to 11 March gives 10 days and a midpoint of 6 March.
            totaldayspan = SmartStringToInt(DateDiff("d", tsk.Start, tsk.Finish), 0)
            startdatestring = DateAdd("d", (totaldayspan / 2), tsk.Start)
            nhour = Hour(tsk.Start)
            nMinute = Minute(tsk.Start)
            milesdatestring = Hour(startdatestring)

            summarytaskstring = tsk.Name
            ' Summary tasks and ordinary tasks both get a start symbol carrying the task name and
            ' an untitled finish symbol, but with different AddSymbol argument sets.
            If tsk.Summary = True Then

                ''Task summary - use duration milestones
                milesdatestring = FormatTheDateStringShort(ObjMilestones, tsk.Start)
                symbolnotestring = GetSymbolTagString(TaskValue, "start", "name", "", "", StartSymbolNoteField)

                MyObjMilestones.AddSymbol(currenttask, milesdatestring, 1, 1, 2, 0, 0, 1, 12, 0, summarytaskstring, "", "", symbolnotestring)
                milesdatestring = FormatTheDateStringShort(ObjMilestones, tsk.Finish)
                symbolnotestring = GetSymbolTagString(TaskValue, "finish", "", "", "", FinishSymbolNoteField)
                MyObjMilestones.AddSymbol(currenttask, milesdatestring, 2, 0, 0, 0, 0, 1, 12, 0, "", "", "", symbolnotestring)

                milesdatestring = FormatTheDateStringShort(ObjMilestones, tsk.Start)
                symbolnotestring = TaskValue & ",start"
            Else

                '' regular duration tasktolerance milestones
                milesdatestring = FormatTheDateStringShort(ObjMilestones, tsk.Start)
                symbolnotestring = GetSymbolTagString(TaskValue, "start", "name", "", "", StartSymbolNoteField)
                MyObjMilestones.AddSymbol(currenttask, milesdatestring, 3, 2, 2, 0, 0, 1, 12, 0, summarytaskstring, "", "", symbolnotestring)
                symbolnotestring = GetSymbolTagString(TaskValue, "finish", "", "", "", FinishSymbolNoteField)
                milesdatestring = FormatTheDateStringShort(ObjMilestones, tsk.Finish)
                MyObjMilestones.AddSymbol(currenttask, milesdatestring, 4, 0, 0, 0, 0, 1, 12, 0, "", "", "", symbolnotestring)
            End If



            ''Deal with baseline symbols
            lct = LCase(tsk.BaselineStart.GetType().Name)
            If lct <> "string" Then
                Dim scount As Integer
                ' Counts the symbols already on this line, normally the start and finish pair just
                ' added, so 2 gives a fifth argument of 4; a count of 0 skips the baseline pair.
                scount = SmartStringToInt(MyObjMilestones.GetNumberOfSymbolsInLine(currenttask), 0)
                If scount > 0 Then
                    milesdatestring = FormatTheDateStringShort(ObjMilestones, tsk.BaselineStart)
                    symbolnotestring = GetSymbolTagString(TaskValue, "baselinestart", "none", "none", "none", "none")
                    MyObjMilestones.AddSymbol(currenttask, milesdatestring, 5, 3, scount + 2, 0, 0, 1, 12, 0, "", "", "", symbolnotestring)
                    milesdatestring = FormatTheDateStringShort(ObjMilestones, tsk.BaselineFinish)
                    symbolnotestring = GetSymbolTagString(TaskValue, "baselineFinish", "none", "none", "none", "none")
                    MyObjMilestones.AddSymbol(currenttask, milesdatestring, 6, 0, 0, 0, 0, 1, 12, 0, "", "", "", symbolnotestring)
                End If
            End If

            milesdatestring = FormatTheDateStringShort(ObjMilestones, tsk.Start)
            Dim scount1 As Integer
            ' Unlike the baseline count, this defaults to 1 when the count cannot be read, so the
            ' loop still visits the first symbol.
            scount1 = SmartStringToInt(MyObjMilestones.GetNumberOfSymbolsInLine(currenttask), 1)
            For k = 1 To scount1
                Dim dt As String
                dt = MyObjMilestones.getsymbolproperty(currenttask, k, "symboltag")
                ' Only symbols whose tag contains ",fin" get the hyperlink, and only when the
                ' address is longer than 3 characters.
                i = InStr(dt, ",fin")
                If i > 0 Then
                    hyperlinkstring = tsk.HyperlinkAddress
                    If Len(hyperlinkstring) > 3 Then
                        MyObjMilestones.setsymbolhyperlink(currenttask, k, hyperlinkstring)
                    End If
                End If

            Next

            ''Get the Note string finally  
            If StartSymbolNoteString <> "none" Then
                ' The note text is read from the configured note field and formatted the same way
                ' as the symbol text lines.
                StartSymbolNoteString = GetTaskValue(tsk, StartSymbolNoteField, ObjProject, ObjMilestones)
                StartSymbolNoteString = FormatSymbolText(StartSymbolNoteString, StartSymbolNoteField)
            End If
            If FinishSymbolNoteString <> "none" Then
                FinishSymbolNoteString = GetTaskValue(tsk, FinishSymbolNoteField, ObjProject, ObjMilestones)
                FinishSymbolNoteString = FormatSymbolText(FinishSymbolNoteString, FinishSymbolNoteField)
            End If
            ' Start and finish notes are placed with mirrored offsets, -3/3 and 3/-3.
            PutOutNotesOnSchedule(currenttask, "start", StartSymbolNoteString, -3, 3, ObjProject, ObjMilestones)
            PutOutNotesOnSchedule(currenttask, "finish", FinishSymbolNoteString, 3, -3, ObjProject, ObjMilestones)


            ''Deal with percent complete. 
            percentcompletenumber = Smartstringtodouble(tsk.PercentComplete)
            ' Only values from 0 up to below 100 are sent, so a finished task at 100 gets no
            ' percent complete setting.
            If percentcompletenumber >= 0 And percentcompletenumber < 100 Then
                MyObjMilestones.setpercentcomplete(currenttask, percentcompletenumber)
            End If

            MyObjMilestones.settoolboxsymbolproperty(1, "TextPosition", 10)
            ' The import counter goes up only when every earlier step succeeds, because an
            ' exception jumps straight to the Catch.
            NTotalTasksImported += 1
            MyObjMilestones.settoolboxsymbolproperty(2, "TextPosition", 13)
            MyObjMilestones = Nothing
        Catch ex As Exception
            ' Any failure is logged and swallowed, and the code after End Try still sets errortext
            ' to "finish".
            Logerrormessage("E1", "putoutroadmap")
        End Try
        errortext = "finish"

    End Sub
End Module
