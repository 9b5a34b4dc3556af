' Builds milestone-chart rows from the tasks of a Microsoft Project plan by driving a late-bound
' chart object, with one public routine per chart layout. The layouts are finish dates, start and
' finish against baseline, actual and deadline dates, finish with status, zero-duration
' milestones, baseline against current finish, and a condensed finish layout. Most routines walk
' the shared tasks collection, filter tasks by outline level, selection and active state, advance
' the shared currentrow counter, fill the row's columns and tags, then add symbols timed by hour
' and minute from the task dates. AddNoteToLastSymbolOnRow attaches a note to the newest symbol on
' a row, so each note call must follow the AddSymbol it belongs to. Stage errors are logged with
' short codes such as E1, the escape key ends a routine at once, and bcanceltasks, where tested,
' leaves the loop through its closing label.
Option Explicit On
Imports Microsoft.Office.Interop

Module MPCMilestoneGraphs
    ''' <summary>
    ''' Module-wide task variable that Finishdates and CondensedFinishDates use as their loop
    ''' variable, so after either routine it still refers to the last task visited; DateComparison
    ''' and Finishplusstatus declare their own local loop variable of the same name instead.
    ''' </summary>
    Public tsk As MSProject.Task 'declare the task
    ''' <summary>
    ''' Tag strings built by GetSymbolTagString and passed as the last AddSymbol argument; they are
    ''' rebuilt for each task, and being public their last values stay readable after a routine
    ''' ends.
    ''' </summary>
    Public tagstring, tagstringfinish, tagstringstart, SymbolTagString As String
    ''' <summary>
    ''' Hour and minute handed to AddSymbol; the routines reset them to 0 before reading a task's
    ''' start or finish, so a date that Hour or Minute cannot read gives hour 0 and minute 0 rather
    ''' than a previous task's time.
    ''' </summary>
    Private starthour, startminute, finishhour, finishminute As Integer
    ''' <summary>
    ''' Draws one finish symbol per ordinary task, and for a summary task, when
    ''' iAddProjectSummaryBars is 1, a start and finish pair. It applies the Gantt view, hides
    ''' summary bars, counts tasks and sets lines per page before the loop. Each task then passes
    ''' four guarded stages (filter, columns and tags, outline level, symbols), and any stage
    ''' failure logs its code and jumps to the finishdates label just before Next.
    ''' </summary>
    Public Sub Finishdates(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)

        FNname = "FinishDates"
        Dim Projecttitle, temp As String
        Dim i As Integer
        Dim LineString As String
        Dim rowindex, taskoutlinelevel As Short

        'Milestones Dates subroutine.

        If WhichMain = "wizard" Or WhichMain = "customtemplate" Then
            ' Status-based fill for symbols and connectors is switched on only for wizard and
            ' custom-template runs that are date sensitive.
            If isDateSensitive = 1 Then
                ObjMilestones.setsymbolfilltostatus("on")
                ObjMilestones.setconnectorfilltostatus("on") 'for connector lines, set color
            End If
        End If

        ApplyAGanttView(ObjProject, ObjMilestones)

        FinishSymbolNoteString = ""

        ' Summary bars are hidden except for custom templates, which keep their own setting.
        If Not WhichMain = "customtemplate" Then ObjMilestones.setsummarybardisplay(0)

        ' i holds the count returned by Getcountoftasks and is used here only in the "Task: n of:
        ' i" progress text.
        i = Getcountoftasks(tasks, ObjProject, ObjMilestones)
        bnotesok = True 'display notes is turned on

        ' Lines per page reaches the chart only when strictly between 3 and 300, so 25 is applied
        ' while 3 or 300 leave the chart's setting alone; custom templates never have it set here.
        If LinesPerPage > 3 And LinesPerPage < 300 Then
            If Not WhichMain = "customtemplate" Then
                ObjMilestones.setlinesperpage(LinesPerPage)
            End If
        End If

        ' currentrow is never reset in this routine, so row numbers continue from its value on
        ' entry; filter skips taken before the increment below consume no row.
        For Each tsk In tasks

            If tsk Is Nothing Then GoTo finishdates

            ' Check for  escape
            If checkforescapekey(ObjProject, ObjMilestones) Then
                Exit Sub
            End If

            Try
                ' An outline limit below 1 is read as no limit and replaced by 20, the same
                ' ceiling tested just below.
                If useroutlinelevel < 1 Then
                    useroutlinelevel = 20
                End If
                If tsk.OutlineLevel > useroutlinelevel Then
                    GoTo finishdates
                End If
                If tsk.OutlineLevel > 20 Then
                    GoTo finishdates
                End If

                ' The selection test only runs when SelectionFlag is longer than 3 characters; a
                ' shorter value lets every task through.
                If Len(SelectionFlag) > 3 Then
                    If TaskSelectFlag(tsk) = False Then GoTo finishdates
                End If

                ' Inactive tasks are dropped before the row counter moves, so they leave no blank
                ' row.
                If tsk.Active = False Then GoTo finishdates
                currentrow = currentrow + 1
                currenttask = currentrow

                If checkforescapekey(ObjProject, ObjMilestones) Then
                    Exit Sub
                End If

                ' Projecttitle is the task's value for the field named by projectrefreshvariable
                ' and begins each tag string made for this task.
                Projecttitle = GetTaskValue(tsk, projectrefreshvariable, ObjProject, ObjMilestones)
                If tsk Is Nothing Then GoTo finishdates

            Catch ex As Exception
                ' E1 through E4 identify the failing stage in the log; each sends the loop on to
                ' the next task.
                LineString = "E1"
                Logerrormessage(LineString, "finishdates")
                GoTo finishdates
            End Try

            Try
                'this assign column values depending on the field in the column properties.
                Call PutOutColumnValues(tsk, currentrow, ObjProject, ObjMilestones)
                ' A hyperlink is set only when the address is longer than 3 characters, so an
                ' empty field adds none; the same test guards the symbol hyperlink later.
                hyperlinkstring = tsk.HyperlinkAddress
                If Len(hyperlinkstring) > 3 Then
                    ObjMilestones.SetTasklineHyperlink(currentrow, hyperlinkstring)
                End If
                Call Putouttaskcelltags(currentrow, tsk, ObjProject, ObjMilestones)
                'check the early and late dates on the project
                CheckEarlyLateDates(tsk.Start)
                CheckEarlyLateDates(tsk.Finish)

            Catch ex As Exception
                LineString = "E2"
                Logerrormessage(LineString, "finishdates")
                GoTo finishdates
            End Try

            Try
                ' CShort narrows the row number for SetFixOutlineLevel; a row above 32767 would
                ' raise and be logged as E3.
                rowindex = CShort(currentrow)
                taskoutlinelevel = tsk.OutlineLevel
                SetFixOutlineLevel(rowindex, taskoutlinelevel, ObjProject, ObjMilestones)
            Catch ex As Exception
                LineString = "E3"
                Logerrormessage(LineString, "finishdates")
                GoTo finishdates
            End Try

            ' iAddProjectSummaryBars is forced to 1 for custom templates and for the finishdates
            ' template, and nothing in this module sets it back, so later tasks and later calls
            ' keep the summary-bar behaviour.
            If WhichMain = "customtemplate" Then iAddProjectSummaryBars = 1
            If ptemplatename = "finishdates" Then iAddProjectSummaryBars = 1

            ' Symbology 2 is chosen only for a summary task while iAddProjectSummaryBars is 1; a
            ' summary task without that flag stays at 1 and gets a single finish symbol like an
            ' ordinary task.
            Dim typeofsymbology As Integer = 1
            If tsk.Summary = True Then
                If iAddProjectSummaryBars = 1 Then
                    typeofsymbology = 2
                End If
            Else
                typeofsymbology = 1
            End If
            If tsk.Summary = False Then 'if task then 1
                typeofsymbology = 1
            End If

            ' Determine if each task is a start or finish task
            '------------------------------------------------
            TempStartSymText1 = GetSymbolNoteorText(StartSymbolTextLine1, tsk, ObjProject, ObjMilestones)
            TempStartSymtext2 = GetSymbolNoteorText(StartSymbolTextLine2, tsk, ObjProject, ObjMilestones)
            TempStartSymtext3 = GetSymbolNoteorText(StartSymbolTextLine3, tsk, ObjProject, ObjMilestones)

            ' All three finish text lines are prepared for every task because both symbology cases
            ' pass them to AddSymbol.
            TempFinishSymtext1 = GetSymbolNoteorText(FinishSymbolTextLine1, tsk, ObjProject, ObjMilestones)
            TempFinishSymtext2 = GetSymbolNoteorText(FinishSymbolTextLine2, tsk, ObjProject, ObjMilestones)
            TempFinishSymtext3 = GetSymbolNoteorText(FinishSymbolTextLine3, tsk, ObjProject, ObjMilestones)

            ' The note is first read through GetSymbolNoteorText; the ordinary-task case replaces
            ' it with a GetTaskValue reading formatted by FormatSymbolText when the note field is
            ' not "none".
            FinishSymbolNoteString = GetSymbolNoteorText(FinishSymbolNoteField, tsk, ObjProject, ObjMilestones)

            ' Reset so a finish date that Hour or Minute cannot read yields hour 0 and minute 0
            ' instead of the previous task's time.
            finishhour = 0
            finishminute = 0
            Try
                finishhour = Hour(tsk.Finish)
                finishminute = Minute(tsk.Finish)
            Catch ex As Exception

            End Try

            ' Writes the chosen symbology and the summary-bar flag to the log for each task.
            temp = "1 - typeofsymbology: " & CStr(typeofsymbology)
            Logthis(temp, "finishdates", ObjMilestones)
            temp = "2 - iAddProjectSummaryBars:" & CStr(iAddProjectSummaryBars)
            Logthis(temp, "finishdates", ObjMilestones)
            Try
                Select Case typeofsymbology
                    Case 1 'regular task

                        Projecttitle = GetTaskValue(tsk, projectrefreshvariable, ObjProject, ObjMilestones)
                        If (ptemplatename = "projectreport") Then
                            LineString = GetTaskValue(tsk, FinishSymbolTextLine1, ObjProject, ObjMilestones)
                        End If
                        ' Style 4 is used only when the task is critical and icriticaltasksRed is
                        ' 1, otherwise style 3; the five zeros after the style are passed to
                        ' AddSymbol unchanged.
                        If CBool(tsk.Critical) And icriticaltasksRed = 1 Then
                            tagstring = GetSymbolTagString(Projecttitle, "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
                            ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, tsk.Finish), 4, 0, 0, 0, 0, 0, finishhour, finishminute, TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3, tagstring)
                        Else
                            tagstring = GetSymbolTagString(Projecttitle, "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
                            ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, tsk.Finish), 3, 0, 0, 0, 0, 0, finishhour, finishminute, TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3, tagstring)
                        End If
                        hyperlinkstring = tsk.HyperlinkAddress
                        If Len(hyperlinkstring) > 3 Then
                            ' The hyperlink goes to symbol index 1 of the row, the same index used
                            ' by setsymbolproperty and MilesSetPercentCompleteMilestone below.
                            ObjMilestones.SetSymbolHyperlink(currentrow, 1, hyperlinkstring)
                        End If
                        If Not FinishSymbolNoteField = "none" Then
                            FinishSymbolNoteString = GetTaskValue(tsk, FinishSymbolNoteField, ObjProject, ObjMilestones)
                            FinishSymbolNoteString = FormatSymbolText(FinishSymbolNoteString, FinishSymbolNoteField)
                        End If

                        ' RollUpToSummaryBar is switched on for symbol 1 of this row.
                        ObjMilestones.setsymbolproperty(currentrow, 1, "RollUpToSummaryBar", "On")

                        ' Must follow AddSymbol, because AddNoteToLastSymbolOnRow attaches the
                        ' note to the newest symbol on the row.
                        Call AddNoteToLastSymbolOnRow(ObjMilestones, currentrow, FinishSymbolNoteString)
                        ' TS and currenttask record this task and row for the helpers; percent
                        ' complete is then applied to symbol 1 of the row.
                        TS = tsk
                        currenttask = currentrow

                        'what is the percent completion of this task
                        MilesSetPercentCompleteMilestone(tsk, currentrow, 1, ObjProject, ObjMilestones)

                    Case 2
                        'This portion is for Summary Tasks.
                        '-----------------------------------------

                        If Not FinishSymbolTextLine1 = "none" Then
                            ' When the first finish text line is "none", the start tag is built
                            ' with note field "none" too, so it names no note field.
                            tagstringstart = GetSymbolTagString(Projecttitle, "Start", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
                        Else
                            tagstringstart = GetSymbolTagString(Projecttitle, "Start", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, "none")
                        End If

                        starthour = 0
                        startminute = 0
                        Try
                            starthour = Hour(tsk.Start)
                            startminute = Minute(tsk.Start)
                        Catch ex As Exception

                        End Try
                        ' The pair is a style 1 start symbol carrying the finish text lines and
                        ' the note, then a style 2 finish symbol with empty text and a tag whose
                        ' text fields are all "none".
                        If iAddProjectSummaryBars = 1 Then
                            ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, tsk.Start), 1, 1, 2, 0, 0, 0, starthour, startminute, TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3, tagstringstart)

                            ' The note lands on the start symbol because it is the last one on the
                            ' row at this moment; the finish symbol added next carries only its
                            ' tag.
                            Call AddNoteToLastSymbolOnRow(ObjMilestones, currentrow, FinishSymbolNoteString)
                            SymbolTagString = GetSymbolTagString(Projecttitle, "Finish", "none", "none", "none", "none")

                            ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, tsk.Finish), 2, 0, 0, 0, 0, 0, finishhour, finishminute, "", "", "", SymbolTagString)
                        End If
                End Select

            Catch ex As Exception
                LineString = "E4"
                Logerrormessage(LineString, "finishdates")
                GoTo finishdates
            End Try

            ' Progress text, for example "Task:7 of: 40" when currentrow is 7 and Getcountoftasks
            ' returned 40.
            LineString = "Task:" & CStr(currentrow) & " of: " & CStr(i)
            Call Refreshstatusform(LineString, ObjMilestones)

            'end of loop
            Call Checkfornewpage(ObjMilestones)
            ' After Checkfornewpage, TS and currenttask hold this task and row for the next pass.
            TS = tsk
            currenttask = currentrow

finishdates:
        Next tsk
        ' Custom templates get PutOutValueSetsCustom once after all rows, whereas Finishplusstatus
        ' calls it for each task.
        If WhichMain = "customtemplate" Then
            Call PutOutValueSetsCustom(ObjProject, ObjMilestones)
        End If

    End Sub
    ''' <summary>
    ''' For each kept task draws start and finish symbols, then baseline start and finish, actual
    ''' start and finish, and deadline symbols, each only when MDateChk accepts the date. Summary
    ''' tasks get a start and finish pair with notes and jump to the datecomparison label, skipping
    ''' the other dates. An error in the first stage skips the task, while failures in the baseline,
    ''' actual or deadline stage are logged and the row carries on.
    ''' </summary>
    Public Sub DateComparison(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)

        FNname = "DateComparison"
        ' errortext becomes "finish" at the enddates label, reached when the loop ends or is
        ' cancelled; an escape-key exit leaves it at "start".
        errortext = "start"
        Dim Tempbstring, StartSymText1, FinishSymtext1, Projecttitle As String
        Dim StartSymNoteString As String
        Dim LineString As String

        Projecttitle = ""
        StartSymText1 = ""
        FinishSymtext1 = ""

        ' Same lines-per-page rule as Finishdates: applied only for values from 4 to 299 and never
        ' for custom templates.
        If LinesPerPage > 3 And LinesPerPage < 300 Then
            If Not WhichMain = "customtemplate" Then
                ObjMilestones.setlinesperpage(LinesPerPage)
            End If
        End If

        Dim i As Integer
        i = Getcountoftasks(tasks, ObjProject, ObjMilestones)

        For Each tsk As MSProject.Task In tasks

            Try

                ' Times are reset and read before the Nothing and filter checks; any failed read
                ' leaves 0.
                finishhour = 0
                finishminute = 0
                starthour = 0
                startminute = 0
                Try
                    finishhour = Hour(tsk.Finish)
                    finishminute = Minute(tsk.Finish)
                Catch ex As Exception

                End Try
                Try
                    starthour = Hour(tsk.Start)
                    startminute = Minute(tsk.Start)
                Catch ex As Exception

                End Try

                If tsk Is Nothing Then GoTo nextcomparison
                ' Unlike Finishdates, useroutlinelevel is used as it stands, with no replacement
                ' of values below 1.
                If tsk.OutlineLevel > useroutlinelevel Then
                    GoTo nextcomparison
                End If

                If Len(SelectionFlag) > 3 And Not TaskSelectFlag(tsk) Then GoTo nextcomparison

                If tsk.Active = False Then GoTo nextcomparison

                currentrow = currentrow + 1
                currenttask = currentrow

                ' bcanceltasks leaves through enddates so errortext still becomes "finish"; the
                ' escape key below exits at once.
                If bcanceltasks = True Then GoTo enddates
                ' Check for  escape
                If checkforescapekey(ObjProject, ObjMilestones) Then
                    Exit Sub
                End If
                If tsk Is Nothing Then
                    GoTo nextcomparison
                End If
                'this assign column values depending on the field in the column properties.
                Dim ID As Integer = currentrow
                PutOutColumnValues(tsk, ID, ObjProject, ObjMilestones)

                hyperlinkstring = tsk.HyperlinkAddress
                If Len(hyperlinkstring) > 3 Then
                    ObjMilestones.SetTasklineHyperlink(currentrow, hyperlinkstring)
                End If

                Call Putouttaskcelltags(currentrow, tsk, ObjProject, ObjMilestones)

                'check the early and late dates on the project
                CheckEarlyLateDates(tsk.Start)
                CheckEarlyLateDates(tsk.Finish)
                ID = currentrow
                SetFixOutlineLevel(ID, tsk.OutlineLevel, ObjProject, ObjMilestones)

                ' Text lines and both notes are formatted once here; the start and finish tags
                ' each carry their own three text-line field names and note field.
                StartSymText1 = Getformattedsymbolornotetext(tsk, StartSymbolTextLine1, ObjProject, ObjMilestones)

                FinishSymtext1 = Getformattedsymbolornotetext(tsk, FinishSymbolTextLine1, ObjProject, ObjMilestones)
                Projecttitle = GetTaskValue(tsk, projectrefreshvariable, ObjProject, ObjMilestones)

                Tempbstring = Getformattedsymbolornotetext(tsk, FinishSymbolNoteField, ObjProject, ObjMilestones)

                StartSymNoteString = Getformattedsymbolornotetext(tsk, StartSymbolNoteField, ObjProject, ObjMilestones)

                ' Get tag string for start symbol
                '--------------------------------
                tagstringstart = GetSymbolTagString(Projecttitle, "Start", StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, StartSymbolNoteField)

                ' Get tag string for finish symbol
                '---------------------------------
                tagstringfinish = GetSymbolTagString(Projecttitle, "Finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)

            Catch ex As Exception
                ' An error anywhere in this first stage skips the task, after currentrow may
                ' already have moved.
                LineString = "E1"
                Logerrormessage(LineString, "DateComparison")
                GoTo nextcomparison
            End Try

            'summary inorder to handle the summary note correctly.
            If tsk.Summary = True Then
                ' Summary tasks take their first text lines straight from GetTaskValue, replacing
                ' the formatted values computed above.
                StartSymText1 = GetTaskValue(tsk, StartSymbolTextLine1, ObjProject, ObjMilestones)
                FinishSymtext1 = GetTaskValue(tsk, FinishSymbolTextLine1, ObjProject, ObjMilestones)

                ' Start symbol style 1 followed by its note, then finish style 2 followed by its
                ' note; each note call comes right after its own AddSymbol so it lands on that
                ' symbol.
                ObjMilestones.addsymbol(currentrow, FormatTheDateStringShort(ObjMilestones, tsk.Start), 1, 1, 2, 0, 0, 0, starthour, startminute, StartSymText1, "", "", tagstringstart)
                StartSymNoteString = Getformattedsymbolornotetext(tsk, StartSymbolNoteField, ObjProject, ObjMilestones)
                Tempbstring = Getformattedsymbolornotetext(tsk, FinishSymbolNoteField, ObjProject, ObjMilestones)
                Call AddNoteToLastSymbolOnRow(ObjMilestones, currentrow, StartSymNoteString)
                ObjMilestones.addsymbol(currentrow, FormatTheDateStringShort(ObjMilestones, tsk.Finish), 2, 0, 0, 0, 0, 0, finishhour, finishminute, FinishSymtext1, "", "", tagstringfinish)
                Call AddNoteToLastSymbolOnRow(ObjMilestones, currentrow, Tempbstring)

                ' The jump skips the ordinary symbols, hyperlink, notes and the baseline, actual
                ' and deadline stages, going straight to progress and paging.
                GoTo datecomparison

            End If

            ' Ordinary tasks use style 3 for start and style 4 for finish, each drawn only when
            ' MDateChk accepts the date.
            If MDateChk(tsk.Start, ObjMilestones) Then
                ObjMilestones.addsymbol(currentrow, FormatTheDateStringShort(ObjMilestones, tsk.Start), 3, 0, 0, 0, 0, 0, starthour, startminute, StartSymText1, "", "", tagstringstart)
            End If

            StartSymNoteString = Getformattedsymbolornotetext(tsk, StartSymbolNoteField, ObjProject, ObjMilestones)
            Tempbstring = Getformattedsymbolornotetext(tsk, FinishSymbolNoteField, ObjProject, ObjMilestones)
            ' The start note is attached before the finish symbol exists, so it goes to the symbol
            ' that is last on the row at that moment, normally the start symbol just added.
            Call AddNoteToLastSymbolOnRow(ObjMilestones, currentrow, StartSymNoteString)

            If MDateChk(tsk.Finish, ObjMilestones) Then
                ObjMilestones.addsymbol(currentrow, FormatTheDateStringShort(ObjMilestones, tsk.Finish), 4, 0, 0, 0, 0, 0, finishhour, finishminute, FinishSymtext1, "", "", tagstringfinish)
            End If
            Call AddNoteToLastSymbolOnRow(ObjMilestones, currentrow, Tempbstring)
            hyperlinkstring = tsk.HyperlinkAddress
            If Len(hyperlinkstring) > 3 Then
                ObjMilestones.SetSymbolHyperlink(currentrow, 1, hyperlinkstring)
            End If

            ' PutOutNotes is given symbol index 1 of the row.
            Call PutOutNotes(tsk, currentrow, 1, ObjMilestones)

            'baseline start
            Try
                Try
                    ' Baseline times replace the start and finish times only when MDateChk accepts
                    ' the baseline date; otherwise the earlier values stay, and no baseline symbol
                    ' is drawn for that date either.
                    If MDateChk(tsk.BaselineStart, ObjMilestones) Then
                        starthour = Hour(tsk.BaselineStart)
                        startminute = Minute(tsk.BaselineStart)
                    End If
                Catch ex As Exception

                End Try

                Try
                    If MDateChk(tsk.BaselineFinish, ObjMilestones) Then
                        finishhour = Hour(tsk.BaselineFinish)
                        finishminute = Minute(tsk.BaselineFinish)
                    End If
                Catch ex As Exception

                End Try

                ' Get tag string for baseline start
                tagstring = GetSymbolTagString(Projecttitle, "baselinestart", "none", "none", "none", "none")
                ' Each extra date kind has its own style number (baseline start 5, baseline finish
                ' 6, actual start 7, actual finish 8, deadline 9) and a tag naming that kind with
                ' every text field "none".
                If MDateChk(tsk.BaselineStart, ObjMilestones) Then
                    ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, tsk.BaselineStart), 5, 0, 0, 0, 0, 0, starthour, startminute, "", "", "", tagstring)
                End If

                ' Get tag string for baseline finish
                tagstring = GetSymbolTagString(Projecttitle, "baselinefinish", "none", "none", "none", "none")
                ' Put out tag for baselinefinish
                If MDateChk(tsk.BaselineFinish, ObjMilestones) Then
                    ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, tsk.BaselineFinish), 6, 0, 0, 0, 0, 0, finishhour, finishminute, "", "", "", tagstring)
                End If

            Catch ex As Exception
                ' Logged without skipping, so a failed baseline stage still lets the actual and
                ' deadline symbols be tried.
                LineString = "E2"
                Logerrormessage(LineString, "DateComparison")
            End Try

            Try

                Try
                    ' Same pattern as the baseline stage: actual dates replace the times only when
                    ' MDateChk accepts them.
                    If MDateChk(tsk.ActualStart, ObjMilestones) Then
                        starthour = Hour(tsk.ActualStart)
                        startminute = Minute(tsk.ActualStart)
                    End If
                Catch ex As Exception

                End Try

                Try
                    If MDateChk(tsk.ActualFinish, ObjMilestones) Then
                        finishhour = Hour(tsk.ActualFinish)
                        finishminute = Minute(tsk.ActualFinish)
                    End If
                Catch ex As Exception

                End Try

                tagstring = GetSymbolTagString(Projecttitle, "actualstart", "none", "none", "none", "none")
                ' Put out tag for actualstart
                If MDateChk(tsk.ActualStart, ObjMilestones) Then
                    ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, tsk.ActualStart), 7, 0, 0, 0, 0, 0, starthour, startminute, "", "", "", tagstring)
                End If

                ' Get tag string for actualfinish
                tagstring = GetSymbolTagString(Projecttitle, "actualfinish", "none", "none", "none", "none")
                ' put out tag for actualfinish
                If MDateChk(tsk.ActualFinish, ObjMilestones) Then
                    ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, tsk.ActualFinish), 8, 0, 0, 0, 0, 0, finishhour, finishminute, "", "", "", tagstring)
                End If

            Catch ex As Exception
                LineString = "E3"
                Logerrormessage(LineString, "DateComparison")
            End Try

            Try
                ' The deadline time is stored in the finish hour and minute, which the finish
                ' symbol no longer needs at this point.
                If MDateChk(tsk.Deadline, ObjMilestones) Then
                    finishhour = Hour(tsk.Deadline)
                    finishminute = Minute(tsk.Deadline)
                End If
            Catch ex As Exception

            End Try

            Try
                tagstring = GetSymbolTagString(Projecttitle, "deadline", "none", "none", "none", "none")
                If MDateChk(tsk.Deadline, ObjMilestones) Then
                    ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, tsk.Deadline), 9, 0, 0, 0, 0, 0, finishhour, finishminute, "", "", "", tagstring)
                End If

            Catch ex As Exception
                LineString = "E4"
                Logerrormessage(LineString, "DateComparison")
            End Try

datecomparison:
            ' Reached by every task that passed the first stage, summary tasks included through
            ' the jump.
            Try
                LineString = "Task:" & CStr(currentrow) & " of: " & CStr(i)
                Call Refreshstatusform(LineString, ObjMilestones)

                'end of loop
                Call Checkfornewpage(ObjMilestones)

                TS = tsk
                Tempbstring = Getformattedsymbolornotetext(tsk, FinishSymbolNoteField, ObjProject, ObjMilestones)
                StartSymNoteString = Getformattedsymbolornotetext(tsk, StartSymbolNoteField, ObjProject, ObjMilestones)
            Catch ex As Exception
                LineString = "E5"
                Logerrormessage(LineString, "DateComparison")
            End Try

nextcomparison:
        Next tsk
enddates:
        errortext = "finish"
    End Sub
    ''' <summary>
    ''' Writes a status code into column 2 for each kept task, then one finish symbol for an
    ''' ordinary task or a start and finish pair for a summary task, both using the three finish
    ''' text lines. One Try covers the whole task, so any error logs E1 and moves on to the next
    ''' task.
    ''' </summary>
    Public Sub Finishplusstatus(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)

        FNname = "FinishPlusStatus"
        Dim outlinelevel, i As Integer
        Dim LineString As String
        errortext = "start"
        Dim Temp, SN1, SL1, SL2, Projecttitle As String

        If LinesPerPage > 3 And LinesPerPage < 300 Then
            If Not WhichMain = "customtemplate" Then
                ObjMilestones.setlinesperpage(LinesPerPage)
            End If
        End If
        i = Getcountoftasks(tasks, ObjProject, ObjMilestones)

        For Each tsk As MSProject.Task In tasks
            '----------------------------
            Try

                If tsk Is Nothing Then GoTo finishplusstatus
                If tsk.OutlineLevel > useroutlinelevel Then GoTo finishplusstatus

                If Len(SelectionFlag) > 3 And Not TaskSelectFlag(tsk) Then GoTo finishplusstatus

                If tsk.Active = False Then GoTo finishplusstatus
                currentrow = currentrow + 1
                currenttask = currentrow

                If bcanceltasks = True Then GoTo endfinishplusstatus
                ' Check for  escape
                If checkforescapekey(ObjProject, ObjMilestones) Then
                    Exit Sub
                End If

                Projecttitle = GetTaskValue(tsk, projectrefreshvariable, ObjProject, ObjMilestones)
                tagstringstart = GetSymbolTagString(Projecttitle, "Start", StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, StartSymbolNoteField)
                tagstringfinish = GetSymbolTagString(Projecttitle, "Finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)

                'put out status followed by title
                If tsk Is Nothing Then GoTo finishplusstatus
                Dim ID As Integer = currentrow
                PutOutColumnValues(tsk, ID, ObjProject, ObjMilestones)
                ' Status comes from PercentComplete: 0 gives "2", 100 gives "1", anything else
                ' "3", so 45 gives "3".
                If tsk.PercentComplete = 0 Then

                    Temp = "2" 'not started
                Else
                    If tsk.PercentComplete = 100 Then
                        'condition for completed
                        Temp = "1" 'completed
                    Else
                        Temp = "3" 'in progress
                    End If
                End If

                ObjMilestones.putcell(currentrow, 2, Temp)

                hyperlinkstring = tsk.HyperlinkAddress
                If Len(hyperlinkstring) > 3 Then
                    ObjMilestones.SetTasklineHyperlink(currentrow, hyperlinkstring)
                End If

                Call Putouttaskcelltags(currentrow, tsk, ObjProject, ObjMilestones)

                ' In this routine only summary tasks pass their dates to CheckEarlyLateDates.
                If tsk.Summary = True Then
                    CheckEarlyLateDates(tsk.Start)
                    CheckEarlyLateDates(tsk.Finish)
                End If
                SetFixOutlineLevel(currentrow, tsk.OutlineLevel, ObjProject, ObjMilestones)

                SN1 = Getformattedsymbolornotetext(tsk, FinishSymbolTextLine1, ObjProject, ObjMilestones)
                SL1 = Getformattedsymbolornotetext(tsk, FinishSymbolTextLine2, ObjProject, ObjMilestones)
                SL2 = Getformattedsymbolornotetext(tsk, FinishSymbolTextLine3, ObjProject, ObjMilestones)

                finishhour = 0
                finishminute = 0
                Try
                    finishhour = Hour(tsk.Finish)
                    finishminute = Minute(tsk.Finish)
                Catch ex As Exception

                End Try

                starthour = 0
                startminute = 0
                Try
                    starthour = Hour(tsk.Start)
                    startminute = Minute(tsk.Start)
                Catch ex As Exception

                End Try

                If tsk.Summary = False Then

                    ' Style 4 here depends on Critical alone, without the icriticaltasksRed
                    ' setting.
                    If tsk.Critical = True Then
                        ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, tsk.Finish), 4, 0, 0, 0, 0, 0, finishhour, finishminute, SN1, SL1, SL2, tagstringfinish)
                    Else
                        ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, tsk.Finish), 3, 0, 0, 0, 0, 0, finishhour, finishminute, SN1, SL1, SL2, tagstringfinish)
                    End If

                    hyperlinkstring = tsk.HyperlinkAddress
                    If Len(hyperlinkstring) > 3 Then
                        ObjMilestones.SetSymbolHyperlink(currentrow, 1, hyperlinkstring)
                    End If
                    Call PutOutNotes(tsk, currentrow, 1, ObjMilestones)
                End If 'of summary=false then
                If tsk.Summary = True Then
                    ' Summary tasks carry the text lines on a style 1 start symbol and get a bare
                    ' style 2 finish symbol.
                    ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, tsk.Start), 1, 1, 2, 0, 0, 0, starthour, startminute, SN1, SL1, SL2, tagstringstart)

                    ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, tsk.Finish), 2, 0, 0, 0, 0, 0, finishhour, finishminute, "", "", "", tagstringfinish)

                End If
                'Add a note to the last symbol put on the line.
                If Not FinishSymbolNoteField = "none" Then
                    ' Added after all symbols, so for a summary task the note lands on the finish
                    ' symbol; no note is added when FinishSymbolNoteField is "none".
                    FinishSymbolNoteString = Getformattedsymbolornotetext(tsk, FinishSymbolNoteField, ObjProject, ObjMilestones)
                    Call AddNoteToLastSymbolOnRow(ObjMilestones, currentrow, FinishSymbolNoteString)
                End If

                LineString = "Task:" & CStr(currentrow) & " of: " & CStr(i)
                Call Refreshstatusform(LineString, ObjMilestones)

                Call Checkfornewpage(ObjMilestones)
                TS = tsk

                ' PutOutValueSetsCustom runs once per task in this routine.
                If WhichMain = "customtemplate" Then
                    Call PutOutValueSetsCustom(ObjProject, ObjMilestones)
                End If

                'end of loop
                outlinelevel = TS.OutlineLevel

            Catch ex As Exception
                LineString = "E1"
                Logerrormessage(LineString, "FinishPlusStatus")
                GoTo finishplusstatus
            End Try
finishplusstatus:
        Next tsk

endfinishplusstatus:
    End Sub
    ''' <summary>
    ''' Lists milestone tasks that are not summaries and lie within the outline limit, one style 3
    ''' finish symbol per row. Unlike the other routines it does not test Active or the selection
    ''' flag, and it advances pages by its own arithmetic instead of Checkfornewpage. A message box
    ''' is shown when currentrow is still 0 after the loop.
    ''' </summary>
    Public Sub ZeroDurationTasks(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)

        FNname = "ZeroDurationTasks"
        errortext = "start"
        ' numberofrows is set to the full task count, before any filtering.
        numberofrows = tasks.Count

        Dim TempPage As Integer
        Dim Projecttitle, FinishSymtext1 As String
        Dim LineString As String
        Dim s As MSProject.Task

        If LinesPerPage > 3 And LinesPerPage < 300 Then
            If Not WhichMain = "customtemplate" Then
                ObjMilestones.setlinesperpage(LinesPerPage)
            End If
        End If

        For Each s In tasks

            Try
                CheckEarlyLateDates(s.Start)
                CheckEarlyLateDates(s.Finish)

                If s Is Nothing Then
                    GoTo nextzerotask
                End If

                ' The row counter moves before the filters here, so each rejection below takes it
                ' back by one to keep rows contiguous; a task that passes keeps the new row.
                currentrow = currentrow + 1
                currenttask = currentrow

                If bcanceltasks = True Then GoTo finishjmilestones
                ' Check for  escape
                If checkforescapekey(ObjProject, ObjMilestones) Then
                    Exit Sub
                End If

                Projecttitle = GetTaskValue(s, projectrefreshvariable, ObjProject, ObjMilestones)

                If s Is Nothing Then
                    currentrow = currentrow - 1
                    currenttask = currentrow
                    GoTo nextzerotask
                End If
                If s.OutlineLevel > useroutlinelevel Then
                    currentrow = currentrow - 1
                    currenttask = currentrow
                    GoTo nextzerotask
                End If
                ' Kept only when Milestone is true and Summary is false.
                If (Not CBool(s.Milestone)) Or CBool(s.Summary) Then
                    currentrow = currentrow - 1
                    currenttask = currentrow
                    GoTo nextzerotask

                End If

            Catch ex As Exception
                LineString = "E1"
                Logerrormessage(LineString, "zerodurationtasks")
                GoTo nextzerotask
            End Try

            Try
                finishhour = 0
                finishminute = 0
                Try
                    finishhour = Hour(s.Finish)
                    finishminute = Minute(s.Finish)
                Catch ex As Exception

                End Try
                'this assigns column values depending on the field in the column properties.
                PutOutColumnValues(s, currentrow, ObjProject, ObjMilestones)

                Call Putouttaskcelltags(currentrow, s, ObjProject, ObjMilestones)
                hyperlinkstring = s.HyperlinkAddress
                If Len(hyperlinkstring) > 3 Then
                    ObjMilestones.SetTasklineHyperlink(currentrow, hyperlinkstring)
                End If

                FinishSymtext1 = Getformattedsymbolornotetext(s, FinishSymbolTextLine1, ObjProject, ObjMilestones)

                ' StartSymbolNoteString holds the finish note field's value here and is attached
                ' to the finish symbol just below.
                StartSymbolNoteString = Getformattedsymbolornotetext(s, FinishSymbolNoteField, ObjProject, ObjMilestones)

                'milestone tag string
                tagstringfinish = GetSymbolTagString(Projecttitle, "Finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
                ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, s.Finish), 3, 0, 0, 0, 0, 0, finishhour, finishminute, FinishSymtext1, "", "", tagstringfinish)
                Call AddNoteToLastSymbolOnRow(ObjMilestones, currentrow, StartSymbolNoteString)
                hyperlinkstring = s.HyperlinkAddress
                If Len(hyperlinkstring) > 3 Then
                    ObjMilestones.SetSymbolHyperlink(currentrow, 1, hyperlinkstring)
                End If

                LineString = "Task:" & CStr(currentrow)
                Call Refreshstatusform(LineString, ObjMilestones)
                ' A LinesPerPage below 2 is replaced by 12, so the page division below never
                ' divides by zero.
                If LinesPerPage < 2 Then
                    LinesPerPage = 12 'default value
                End If
                ' Page of this row: row 13 with 12 lines per page gives Int(12 / 12) + 1 = 2; the
                ' chart page only moves forward because it changes only when the result exceeds
                ' currentpage.
                TempPage = CInt(Int((currentrow - 1) / LinesPerPage)) + 1
                If TempPage > currentpage Then
                    ObjMilestones.setcurrentpage(TempPage)
                    currentpage = TempPage
                End If
                TS = s

                If WhichMain = "customtemplate" Then
                    Call PutOutValueSetsCustom(ObjProject, ObjMilestones)
                End If

            Catch ex As Exception
                LineString = "E2"
                Logerrormessage(LineString, "zerodurationtasks")
            End Try

nextzerotask:
        Next s

        ' The message box appears only if currentrow is still 0 once the loop has run.
        If currentrow = 0 Then ObjMilestones.displaymessagebox("No zero duration tasks")

' The cancel path lands here, skipping the message box and setting errortext to "finish".
finishjmilestones:
        errortext = "finish"
        Exit Sub

    End Sub
    ''' <summary>
    ''' For each kept task draws the baseline finish as style 1 and the current finish as style 2 on
    ''' the same row, each only when MDateChk accepts the date. The finish text lines and the note
    ''' go with the current finish. Paging is computed here as in ZeroDurationTasks.
    ''' </summary>
    Public Sub TasksBaselinemilestones(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)

        Dim LineString As String
        Dim TempPage As Integer

        FNname = "TasksBaselinemilestones"
        errortext = "start"
        numberofrows = tasks.Count
        Dim FinishSymText1, Finishsymtext2, Finishsymtext3, ProjectTitle As String
        Dim outlinelevel As Integer

        FinishSymText1 = ""
        Finishsymtext2 = ""
        Finishsymtext3 = ""

        If LinesPerPage > 3 And LinesPerPage < 300 Then
            If Not WhichMain = "customtemplate" Then
                ObjMilestones.setlinesperpage(LinesPerPage)
            End If
        End If

        Dim i As Integer
        i = Getcountoftasks(tasks, ObjProject, ObjMilestones)
        For Each s As MSProject.Task In tasks

            Try
                CheckEarlyLateDates(s.Start)
                CheckEarlyLateDates(s.Finish)

                ' finishjmilestones is the label before Next s, so each skip simply moves to the
                ' next task.
                If s Is Nothing Then
                    GoTo finishjmilestones
                End If
                If s.OutlineLevel > useroutlinelevel Then
                    GoTo finishjmilestones
                End If
                'Second, check the selection flag to see if the task is selected
                If Len(SelectionFlag) > 3 And Not TaskSelectFlag(s) Then GoTo finishjmilestones

                If s.Active = False Then GoTo finishjmilestones

                currentrow = currentrow + 1
                currenttask = currentrow

                ' Check for  escape
                If checkforescapekey(ObjProject, ObjMilestones) Then
                    Exit Sub
                End If
                If s Is Nothing Then
                    GoTo finishjmilestones
                End If

                Call Putouttaskcelltags(currentrow, s, ObjProject, ObjMilestones)

                ProjectTitle = GetTaskValue(s, projectrefreshvariable, ObjProject, ObjMilestones)
                tagstringfinish = GetSymbolTagString(ProjectTitle, "Finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)

                'this assign column values depending on the field in the column properties.
                PutOutColumnValues(s, currentrow, ObjProject, ObjMilestones)

                hyperlinkstring = s.HyperlinkAddress
                If Len(hyperlinkstring) > 3 Then
                    ObjMilestones.SetTasklineHyperlink(currentrow, hyperlinkstring)
                End If
                SetFixOutlineLevel(currentrow, s.OutlineLevel, ObjProject, ObjMilestones)

                FinishSymText1 = Getformattedsymbolornotetext(s, FinishSymbolTextLine1, ObjProject, ObjMilestones)
                Finishsymtext2 = Getformattedsymbolornotetext(s, FinishSymbolTextLine2, ObjProject, ObjMilestones)
                Finishsymtext3 = Getformattedsymbolornotetext(s, FinishSymbolTextLine3, ObjProject, ObjMilestones)

                finishhour = 0
                finishminute = 0

                ' The hour and minute come first from the baseline finish, then are replaced from
                ' the current finish below, so each symbol gets the time of its own date.
                Try
                    If MDateChk(s.BaselineFinish, ObjMilestones) Then
                        finishhour = Hour(s.BaselineFinish)
                        finishminute = Minute(s.BaselineFinish)
                    End If
                Catch ex As Exception

                End Try

                If MDateChk(s.BaselineFinish, ObjMilestones) Then
                    ' The baseline tag is Projecttitle plus ",BaselineFinish" rather than a
                    ' GetSymbolTagString result.
                    ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, s.BaselineFinish), 1, 0, 0, 0, 0, 0, finishhour, finishminute, "", "", "", ProjectTitle & ",BaselineFinish")
                End If
                ' Put our Finish Symbol

                Try
                    If MDateChk(s.Finish, ObjMilestones) Then
                        finishhour = Hour(s.Finish)
                        finishminute = Minute(s.Finish)
                    End If
                Catch ex As Exception

                End Try

                If MDateChk(s.Finish, ObjMilestones) Then
                    ObjMilestones.AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, s.Finish), 2, 0, 0, 0, 0, 0, finishhour, finishminute, FinishSymText1, Finishsymtext2, Finishsymtext3, tagstringfinish)

                End If

                FinishSymbolNoteString = Getformattedsymbolornotetext(s, FinishSymbolNoteField, ObjProject, ObjMilestones)
                ' The note attaches to the last symbol on the row, which is the current finish
                ' symbol when it was drawn.
                Call AddNoteToLastSymbolOnRow(ObjMilestones, currentrow, FinishSymbolNoteString)

                LineString = "Task:" & CStr(currentrow) & " of: " & CStr(i)
                Call Refreshstatusform(LineString, ObjMilestones)

                If LinesPerPage < 2 Then
                    LinesPerPage = 12 'default value
                End If
                TempPage = CInt(Int((currentrow - 1) / LinesPerPage)) + 1
                If TempPage > currentpage Then
                    ObjMilestones.setcurrentpage(TempPage)
                    currentpage = TempPage
                End If

                TS = s
                If WhichMain = "customtemplate" Then
                    Call PutOutValueSetsCustom(ObjProject, ObjMilestones)
                End If
                TS = s
                outlinelevel = TS.OutlineLevel

            Catch ex As Exception
                ' Errors are logged only; a row already counted stays used.
                LineString = "E1"
                Logerrormessage(LineString, "TasksBaselinemilestones")
            End Try
finishjmilestones:
        Next s

    End Sub

    ''' <summary>
    ''' Draws the finish symbol of each kept non-summary task like Finishdates, but packs them onto
    ''' as few rows as possible: a task goes on the first row whose last symbol (plus the room that
    ''' Getrowlastdate leaves for its text) lies before the task's finish.
    ''' </summary>
    Public Sub CondensedFinishDates(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        FNname = "CondensedFinishDates"
        Dim milesrow, maxrow, symboltype, i As Integer
        Dim Projecttitle As String

        ApplyAGanttView(ObjProject, ObjMilestones)
        If Not WhichMain = "customtemplate" Then ObjMilestones.setsummarybardisplay(0)
        If useroutlinelevel < 1 Then useroutlinelevel = 20
        ' maxrow counts rows used so far; rows are shared by many tasks, so currentrow here is the
        ' chosen row, not a running counter.
        maxrow = 0
        For Each tsk In tasks
            If tsk Is Nothing Then Continue For
            If checkforescapekey(ObjProject, ObjMilestones) Then Exit Sub
            Try
                If tsk.Summary = True Or tsk.Active = False Then Continue For
                If tsk.OutlineLevel > useroutlinelevel Then Continue For
                If Len(SelectionFlag) > 3 And Not TaskSelectFlag(tsk) Then Continue For

                milesrow = 1
                ' DateDiff in days of zero or less means the finish is on or before the row's last
                ' date, so the search moves down. Example: rows ending on day 10 and day 4, task
                ' finishing on day 7: row 1 gives -3 and is passed, row 2 gives 3 and is taken. If
                ' every row is passed, milesrow becomes maxrow + 1 and a new row opens.
                Do While milesrow <= maxrow AndAlso DateDiff("d", Getrowlastdate(milesrow, ObjMilestones), CDate(tsk.Finish)) <= 0
                    milesrow = milesrow + 1
                Loop
                If milesrow > maxrow Then maxrow = milesrow
                currentrow = milesrow
                currenttask = milesrow
                ' i counts placed tasks and is used only in the progress text.
                i = i + 1

                Projecttitle = GetTaskValue(tsk, projectrefreshvariable, ObjProject, ObjMilestones)
                tagstring = GetSymbolTagString(Projecttitle, "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
                TempFinishSymtext1 = GetSymbolNoteorText(FinishSymbolTextLine1, tsk, ObjProject, ObjMilestones)
                TempFinishSymtext2 = GetSymbolNoteorText(FinishSymbolTextLine2, tsk, ObjProject, ObjMilestones)
                TempFinishSymtext3 = GetSymbolNoteorText(FinishSymbolTextLine3, tsk, ObjProject, ObjMilestones)
                FinishSymbolNoteString = GetSymbolNoteorText(FinishSymbolNoteField, tsk, ObjProject, ObjMilestones)
                ' The critical style (4) is used only when critical tasks are shown red.
                symboltype = 3
                If CBool(tsk.Critical) And icriticaltasksRed = 1 Then symboltype = 4
                ' The page for the target row is set before its symbol is added.
                Setthecurrentpagefortask(milesrow, ObjMilestones)
                ObjMilestones.AddSymbol(milesrow, FormatTheDateStringShort(ObjMilestones, tsk.Finish), symboltype, 0, 0, 0, 0, 0, Hour(tsk.Finish), Minute(tsk.Finish), TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3, tagstring)
                Call AddNoteToLastSymbolOnRow(ObjMilestones, milesrow, FinishSymbolNoteString)
                If setpercentcompleteforindividualbars = 1 Then
                    ' When setpercentcompleteforindividualbars is 1, Percent1Override is set on
                    ' the symbol whose index equals the row's symbol count as converted by
                    ' SmartStringToInt.
                    ObjMilestones.setsymbolproperty(milesrow, SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(milesrow), 1), "Percent1Override", tsk.PercentComplete)
                End If
                CheckEarlyLateDates(tsk.Finish)
                TS = tsk
            Catch ex As Exception
                ' A failed task is logged and left off the chart; the progress text still
                ' refreshes below.
                Logerrormessage("E1", "CondensedFinishDates")
            End Try
            Call Refreshstatusform("Task: " & CStr(i), ObjMilestones)
        Next tsk
        ' Symbols were appended in task order, so each used row is sorted once every task is
        ' placed.
        For milesrow = 1 To maxrow
            ObjMilestones.sortsymbols(milesrow)
        Next milesrow
        Dosymbolsizeslppanddates(0.5, ObjProject, ObjMilestones)
        ' Custom templates get PutOutValueSetsCustom once, after all rows.
        If WhichMain = "customtemplate" Then
            Call PutOutValueSetsCustom(ObjProject, ObjMilestones)
        End If
    End Sub

End Module
