' Draws Microsoft Project tasks onto a late-bound chart object, `ObjMilestones`, by calling its
' legend, cell, symbol and page methods. Putoutmultiplebaselines first builds the legend: the
' current plan, then one entry per enabled baseline through Setlegendentry. It then writes each
' task's columns, its start and finish symbols, and one symbol pair for each enabled baseline that
' has a date. The legend and the rows share the baseline line numbers and the counter
' nLegendEntry. Putoutpercentagebars first counts the tasks that will be drawn and marks the last
' row. It then draws percent-complete bars, changing pages as rows fill up. Resetcolumns restores
' the ColumnLeft and ColumnRight arrays to one name column.
Imports MSProject = Microsoft.Office.Interop.MSProject

Module MPCPerformancegraphs
    ''' <summary>
    ''' Legend slot counter shared by Putoutmultiplebaselines and Setlegendentry: 1 is the current
    ''' plan, each Setlegendentry call takes the next number, and it is set back to 0 once the
    ''' legend is built.
    ''' </summary>
    Public nLegendEntry As Int32
    ''' <summary>
    ''' Number of tasks Putoutpercentagebars will draw, counted before drawing so the "last task"
    ''' cell can be placed; reset to 0 at the start of each count.
    ''' </summary>
    Dim taskcount As Integer
    ''' <summary>
    ''' Builds the legend first and then the task rows, because the baseline symbol numbers used on
    ''' each row come from the line numbers handed out while the legend is built.
    ''' </summary>
    Sub Putoutmultiplebaselines(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)


        currentrow = 0 'subtract one for column header
        Dim objThisTask As MSProject.Task
        Dim TaskName As String
        Dim SymbolFormatstring As String
        Dim ishadedtaskbar As Integer
        Dim isubverticallines As Integer


        Dim ibaseline As Integer
        Dim ibaseline1 As Integer
        Dim ibaseline2 As Integer
        Dim ibaseline3 As Integer
        Dim ibaseline4 As Integer
        Dim ibaseline5 As Integer
        Dim ibaseline6 As Integer
        Dim ibaseline7 As Integer
        Dim ibaseline8 As Integer
        Dim ibaseline9 As Integer
        Dim ilinecount As Integer
        Dim iOutlineLevel As Integer


        ibaseline = 0
        ibaseline1 = 0
        ibaseline2 = 0
        ibaseline3 = 0
        ibaseline4 = 0
        ibaseline5 = 0
        ibaseline6 = 0
        ibaseline7 = 0
        ibaseline8 = 0
        ibaseline9 = 0

        ilinecount = 2
        nLegendEntry = 1

        'start with current plan
        'set the current plan symbols

        With ObjMilestones
            ' The 3, 2 and 4 here are the same values the start and finish symbols of each task
            ' use below (3, 2 for start, 4 for finish), so the legend entry shows the symbols
            ' drawn on the rows.
            .setlegendproperty(nLegendEntry, 3, 2, 4)
            .setlegendtext(nLegendEntry, "Current Plan")
        End With




        ' Each enabled baseline takes the next line number, and disabled ones keep 0. With only
        ' Baseline and Baseline 2 enabled: ibaseline = 3, ibaseline2 = 4, and their legend entries
        ' are 2 and 3.
        If MPCWizMain.iMultipleBaseline = 1 Then
            ilinecount = ilinecount + 1
            ibaseline = ilinecount
            Setlegendentry(0, ibaseline, ObjProject, ObjMilestones)
        End If

        If MPCWizMain.iMultipleBaseline1 = 1 Then
            ilinecount = ilinecount + 1
            ibaseline1 = ilinecount
            Setlegendentry(1, ibaseline1, ObjProject, ObjMilestones)
        End If

        If MPCWizMain.iMultipleBaseline2 = 1 Then
            ilinecount = ilinecount + 1
            ibaseline2 = ilinecount
            Setlegendentry(2, ibaseline2, ObjProject, ObjMilestones)
        End If

        If MPCWizMain.iMultipleBaseline3 = 1 Then
            ilinecount = ilinecount + 1
            ibaseline3 = ilinecount
            Setlegendentry(3, ibaseline3, ObjProject, ObjMilestones)
        End If

        If MPCWizMain.iMultipleBaseline4 = 1 Then
            ilinecount = ilinecount + 1
            ibaseline4 = ilinecount
            Setlegendentry(4, ibaseline4, ObjProject, ObjMilestones)
        End If

        If MPCWizMain.iMultipleBaseline5 = 1 Then
            ilinecount = ilinecount + 1
            ibaseline5 = ilinecount
            Setlegendentry(5, ibaseline5, ObjProject, ObjMilestones)
        End If

        If MPCWizMain.iMultipleBaseline6 = 1 Then
            ilinecount = ilinecount + 1
            ibaseline6 = ilinecount
            Setlegendentry(6, ibaseline6, ObjProject, ObjMilestones)
        End If

        If MPCWizMain.iMultipleBaseline7 = 1 Then
            ilinecount = ilinecount + 1
            ibaseline7 = ilinecount
            Setlegendentry(7, ibaseline7, ObjProject, ObjMilestones)
        End If

        If MPCWizMain.iMultipleBaseline8 = 1 Then
            ilinecount = ilinecount + 1
            ibaseline8 = ilinecount
            Setlegendentry(8, ibaseline8, ObjProject, ObjMilestones)
        End If

        If MPCWizMain.iMultipleBaseline9 = 1 Then
            ilinecount = ilinecount + 1
            ibaseline9 = ilinecount
            Setlegendentry(9, ibaseline9, ObjProject, ObjMilestones)
        End If
        ' Cleared once the legend is done, so nothing after this in the module goes on counting
        ' from the last baseline entry.
        nLegendEntry = 0

        'Assume at this point that each task will only have three text data for each task
        'This will change when the custom fields are created

        With ObjMilestones
            ' Each task that is not Nothing takes exactly one chart row, and all of its symbols,
            ' notes and baseline pairs go on that row.
            For Each objThisTask In tasks
                ' A Nothing task (a blank row) is skipped, and the tasks after it are still drawn.
                If objThisTask Is Nothing Then Continue For

                ' The outline level is converted with 1 as the second argument. `useroutlinelevel`
                ' is only ever raised here, so it ends as the deepest level met across the whole
                ' loop.
                iOutlineLevel = SmartStringToInt(objThisTask.OutlineLevel, 1)
                If iOutlineLevel > useroutlinelevel Then useroutlinelevel = iOutlineLevel
                ishadedtaskbar = 0


                ' `TaskName` is reused as the first part of every symbol tag built for this task
                ' below.
                TaskName = GetTaskValue(objThisTask, projectrefreshvariable, ObjProject, ObjMilestones)

                NTotalTasksImported = NTotalTasksImported + 1
                ' `currentrow` started at 0 in this sub, so the first task drawn lands on row 1.
                currentrow = currentrow + 1

                PutOutColumnValues(objThisTask, currentrow, ObjProject, ObjMilestones)
                SetFixOutlineLevel(currentrow, objThisTask.OutlineLevel, ObjProject, ObjMilestones)
                lastoutlinelevel = SmartStringToInt(objThisTask.OutlineLevel, 1)
                TempStartSymText1 = GetSymbolNoteorText(StartSymbolTextLine1, objThisTask, ObjProject, ObjMilestones)
                TempStartSymtext2 = GetSymbolNoteorText(StartSymbolTextLine2, objThisTask, ObjProject, ObjMilestones)
                TempStartSymtext3 = GetSymbolNoteorText(StartSymbolTextLine3, objThisTask, ObjProject, ObjMilestones)

                TempFinishSymtext1 = GetSymbolNoteorText(FinishSymbolTextLine1, objThisTask, ObjProject, ObjMilestones)
                TempFinishSymtext2 = GetSymbolNoteorText(FinishSymbolTextLine2, objThisTask, ObjProject, ObjMilestones)
                TempFinishSymtext3 = GetSymbolNoteorText(FinishSymbolTextLine3, objThisTask, ObjProject, ObjMilestones)


                StartSymbolNoteString = GetSymbolNoteorText(StartSymbolNoteField, objThisTask, ObjProject, ObjMilestones)
                FinishSymbolNoteString = GetSymbolNoteorText(FinishSymbolNoteField, objThisTask, ObjProject, ObjMilestones)

                SymbolFormatstring = GetSymbolTagString(TaskName, "start", StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, StartSymbolNoteField)
                'this provides a tag in the cell so that i can find out where it belongs
                .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Start), 3, 2, 2, 0, 0, 0, 0, 0, TempStartSymText1, TempStartSymtext2, TempStartSymtext3, SymbolFormatstring)
                ' The finish tag uses the same layout as the start tag but with "finish" and the
                ' finish field choices, so the two symbols on a row can be told apart.
                SymbolFormatstring = GetSymbolTagString(TaskName, "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)

                ' Finish symbol 4 is passed with zeros in the next two places, where the start
                ' symbol gets 2 and 2.
                .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Finish), 4, 0, 0, 0, 0, 0, 0, 0, TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3, SymbolFormatstring)

                ' Notes are written only when their text is non-empty; the finish note is placed
                ' before the start note, both with the same 3 and -3 arguments.
                If Len(FinishSymbolNoteString) > 0 Then PutOutNotesOnSchedule(currentrow, "finish", FinishSymbolNoteString, 3, -3, ObjProject, ObjMilestones)
                If Len(StartSymbolNoteString) > 0 Then PutOutNotesOnSchedule(currentrow, "start", StartSymbolNoteString, 3, -3, ObjProject, ObjMilestones)
                ' The symbol count on the row is read again before each baseline block, so the
                ' value passed in that block includes every symbol added earlier on the row,
                ' earlier baseline pairs among them.
                isubverticallines = .getnumberofsymbolsinline(currentrow)


                ' A baseline pair is drawn only when its start is a date and the baseline flag is
                ' on. A task with no saved baseline therefore gets no extra symbols, and the count
                ' used by the next block stays the same.
                If SmarterIsDate(objThisTask.BaselineStart, ObjMilestones) And iMultipleBaseline = 1 Then
                    Dim TempversionStartSymbol As String
                    Dim TempversionFinishSymbol As String
                    Dim linestartpos As Integer
                    Dim linefinishpos As Integer
                    'also set these symbols from tags in schedule
                    TempversionStartSymbol = GetSymbolTagString(TaskName, "baselinestart", "none", "none", "none", "none")
                    TempversionFinishSymbol = GetSymbolTagString(TaskName, "baselinefinish", "none", "none", "none", "none")

                    ' Same mapping as in Setlegendentry, line n to symbols 2n-1 and 2n. With
                    ' ibaseline = 3 this gives 5 and 6, the pair its legend entry shows.
                    linestartpos = ibaseline * 2 - 1
                    linefinishpos = ibaseline * 2

                    ' The baseline start passes its line number and the running symbol count plus
                    ' 2. The baseline finish passes zeros, like the current-plan finish symbol.
                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.BaselineStart), linestartpos, ibaseline, isubverticallines + 2, 0, 0, 0, 0, 0, "", "", "", TempversionStartSymbol)
                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.BaselineFinish), linefinishpos, 0, 0, 0, 0, 0, 0, 0, "", "", "", TempversionFinishSymbol)

                End If
                ' Read again here because the block above may have added two symbols to this row.
                isubverticallines = .getnumberofsymbolsinline(currentrow)

                ' Baseline 1 to Baseline 9 repeat the block above, changing only the task's
                ' BaselineN fields, the flag, the line number and the tag names such as
                ' "baseline1start".
                If SmarterIsDate(objThisTask.Baseline1Start, ObjMilestones) And iMultipleBaseline1 = 1 Then
                    Dim TempversionStartSymbol As String
                    Dim TempversionFinishSymbol As String
                    Dim linestartpos As Integer
                    Dim linefinishpos As Integer
                    'also set these symbols from tags in schedule
                    linestartpos = ibaseline1 * 2 - 1
                    linefinishpos = ibaseline1 * 2
                    TempversionStartSymbol = GetSymbolTagString(TaskName, "baseline1start", "none", "none", "none", "none")
                    TempversionFinishSymbol = GetSymbolTagString(TaskName, "baseline1finish", "none", "none", "none", "none")
                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline1Start), linestartpos, ibaseline1, isubverticallines + 2, 0, 0, 0, 0, 0, "", "", "", TempversionStartSymbol)
                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline1Finish), linefinishpos, 0, 0, 0, 0, 0, 0, 0, "", "", "", TempversionFinishSymbol)

                End If

                isubverticallines = .getnumberofsymbolsinline(currentrow)

                If SmarterIsDate(objThisTask.Baseline2Start, ObjMilestones) And iMultipleBaseline2 = 1 Then
                    Dim TempversionStartSymbol As String
                    Dim TempversionFinishSymbol As String
                    Dim linestartpos As Integer
                    Dim linefinishpos As Integer
                    'also set these symbols from tags in schedule
                    linestartpos = ibaseline2 * 2 - 1
                    linefinishpos = ibaseline2 * 2
                    TempversionStartSymbol = GetSymbolTagString(TaskName, "baseline2start", "none", "none", "none", "none")
                    TempversionFinishSymbol = GetSymbolTagString(TaskName, "baseline2finish", "none", "none", "none", "none")

                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline2Start), linestartpos, ibaseline2, isubverticallines + 2, 0, 0, 0, 0, 0, "", "", "", TempversionStartSymbol)
                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline2Finish), linefinishpos, 0, 0, 0, 0, 0, 0, 0, "", "", "", TempversionFinishSymbol)

                End If
                isubverticallines = .getnumberofsymbolsinline(currentrow)

                If SmarterIsDate(objThisTask.Baseline3Start, ObjMilestones) And iMultipleBaseline3 = 1 Then
                    Dim TempversionStartSymbol As String
                    Dim TempversionFinishSymbol As String
                    Dim linestartpos As Integer
                    Dim linefinishpos As Integer
                    'also set these symbols from tags in schedule
                    linestartpos = ibaseline3 * 2 - 1
                    linefinishpos = ibaseline3 * 2
                    TempversionStartSymbol = GetSymbolTagString(TaskName, "baseline3start", "none", "none", "none", "none")
                    TempversionFinishSymbol = GetSymbolTagString(TaskName, "baseline3finish", "none", "none", "none", "none")

                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline3Start), linestartpos, ibaseline3, isubverticallines + 2, 0, 0, 0, 0, 0, "", "", "", TempversionStartSymbol)
                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline3Finish), linefinishpos, 0, 0, 0, 0, 0, 0, 0, "", "", "", TempversionFinishSymbol)

                End If
                isubverticallines = .getnumberofsymbolsinline(currentrow)

                If SmarterIsDate(objThisTask.Baseline4Start, ObjMilestones) And iMultipleBaseline4 = 1 Then
                    Dim TempversionStartSymbol As String
                    Dim TempversionFinishSymbol As String
                    Dim linestartpos As Integer
                    Dim linefinishpos As Integer
                    'also set these symbols from tags in schedule
                    linestartpos = ibaseline4 * 2 - 1
                    linefinishpos = ibaseline4 * 2
                    TempversionStartSymbol = GetSymbolTagString(TaskName, "baseline4start", "none", "none", "none", "none")
                    TempversionFinishSymbol = GetSymbolTagString(TaskName, "baseline4finish", "none", "none", "none", "none")

                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline4Start), linestartpos, ibaseline4, isubverticallines + 2, 0, 0, 0, 0, 0, "", "", "", TempversionStartSymbol)
                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline4Finish), linefinishpos, 0, 0, 0, 0, 0, 0, 0, "", "", "", TempversionFinishSymbol)

                End If
                isubverticallines = .getnumberofsymbolsinline(currentrow)

                If SmarterIsDate(objThisTask.Baseline5Start, ObjMilestones) And iMultipleBaseline5 = 1 Then
                    Dim TempversionStartSymbol As String
                    Dim TempversionFinishSymbol As String
                    Dim linestartpos As Integer
                    Dim linefinishpos As Integer
                    'also set these symbols from tags in schedule
                    linestartpos = ibaseline5 * 2 - 1
                    linefinishpos = ibaseline5 * 2
                    TempversionStartSymbol = GetSymbolTagString(TaskName, "baseline5start", "none", "none", "none", "none")
                    TempversionFinishSymbol = GetSymbolTagString(TaskName, "baseline5finish", "none", "none", "none", "none")

                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline5Start), linestartpos, ibaseline5, isubverticallines + 2, 0, 0, 0, 0, 0, "", "", "", TempversionStartSymbol)
                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline5Finish), linefinishpos, 0, 0, 0, 0, 0, 0, 0, "", "", "", TempversionFinishSymbol)

                End If
                isubverticallines = .getnumberofsymbolsinline(currentrow)

                If SmarterIsDate(objThisTask.Baseline6Start, ObjMilestones) And iMultipleBaseline6 = 1 Then
                    Dim TempversionStartSymbol As String
                    Dim TempversionFinishSymbol As String
                    Dim linestartpos As Integer
                    Dim linefinishpos As Integer
                    'also set these symbols from tags in schedule
                    linestartpos = ibaseline6 * 2 - 1
                    linefinishpos = ibaseline6 * 2
                    TempversionStartSymbol = GetSymbolTagString(TaskName, "baseline6start", "none", "none", "none", "none")
                    TempversionFinishSymbol = GetSymbolTagString(TaskName, "baseline6finish", "none", "none", "none", "none")

                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline6Start), linestartpos, ibaseline6, isubverticallines + 2, 0, 0, 0, 0, 0, "", "", "", TempversionStartSymbol)
                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline6Finish), linefinishpos, 0, 0, 0, 0, 0, 0, 0, "", "", "", TempversionFinishSymbol)

                End If

                isubverticallines = .getnumberofsymbolsinline(currentrow)

                If SmarterIsDate(objThisTask.Baseline7Start, ObjMilestones) And iMultipleBaseline7 = 1 Then
                    Dim TempversionStartSymbol As String
                    Dim TempversionFinishSymbol As String
                    Dim linestartpos As Integer
                    Dim linefinishpos As Integer
                    'also set these symbols from tags in schedule
                    linestartpos = ibaseline7 * 2 - 1
                    linefinishpos = ibaseline7 * 2
                    TempversionStartSymbol = GetSymbolTagString(TaskName, "baseline7start", "none", "none", "none", "none")
                    TempversionFinishSymbol = GetSymbolTagString(TaskName, "baseline7finish", "none", "none", "none", "none")

                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline7Start), linestartpos, ibaseline7, isubverticallines + 2, 0, 0, 0, 0, 0, "", "", "", TempversionStartSymbol)
                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline7Finish), linefinishpos, 0, 0, 0, 0, 0, 0, 0, "", "", "", TempversionFinishSymbol)

                End If
                isubverticallines = .getnumberofsymbolsinline(currentrow)

                If SmarterIsDate(objThisTask.Baseline8Start, ObjMilestones) And iMultipleBaseline8 = 1 Then
                    Dim TempversionStartSymbol As String
                    Dim TempversionFinishSymbol As String
                    Dim linestartpos As Integer
                    Dim linefinishpos As Integer
                    'also set these symbols from tags in schedule
                    linestartpos = ibaseline8 * 2 - 1
                    linefinishpos = ibaseline8 * 2
                    TempversionStartSymbol = GetSymbolTagString(TaskName, "baseline8start", "none", "none", "none", "none")
                    TempversionFinishSymbol = GetSymbolTagString(TaskName, "baseline8finish", "none", "none", "none", "none")

                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline8Start), linestartpos, ibaseline8, isubverticallines + 2, 0, 0, 0, 0, 0, "", "", "", TempversionStartSymbol)
                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline8Finish), linefinishpos, 0, 0, 0, 0, 0, 0, 0, "", "", "", TempversionFinishSymbol)

                End If

                isubverticallines = .getnumberofsymbolsinline(currentrow)

                ' Last of the ten blocks; nothing is done with the row after this, and the loop
                ' goes on to the next task.
                If SmarterIsDate(objThisTask.Baseline9Start, ObjMilestones) And iMultipleBaseline9 = 1 Then
                    Dim TempversionStartSymbol As String
                    Dim TempversionFinishSymbol As String
                    Dim linestartpos As Integer
                    Dim linefinishpos As Integer
                    'also set these symbols from tags in schedule
                    linestartpos = ibaseline9 * 2 - 1
                    linefinishpos = ibaseline9 * 2
                    TempversionStartSymbol = GetSymbolTagString(TaskName, "baseline9start", "none", "none", "none", "none")
                    TempversionFinishSymbol = GetSymbolTagString(TaskName, "baseline9finish", "none", "none", "none", "none")

                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline9Start), linestartpos, ibaseline9, isubverticallines + 2, 0, 0, 0, 0, 0, "", "", "", TempversionStartSymbol)
                    .AddSymbol(currentrow, FormatTheDateStringShort(ObjMilestones, objThisTask.Baseline9Finish), linefinishpos, 0, 0, 0, 0, 0, 0, 0, "", "", "", TempversionFinishSymbol)

                End If


            Next

        End With
    End Sub

    ''' <summary>
    ''' Adds one legend entry for the baseline with number `imultbaseX` (0 meaning the unnumbered
    ''' baseline), drawn on legend line `rowMultbaseX`. It uses and advances the shared
    ''' nLegendEntry.
    ''' </summary>
    Sub Setlegendentry(ByVal imultbaseX As Integer, ByVal rowMultbaseX As Integer, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        Dim linestartpos As Integer
        Dim linefinishpos As Integer
        Dim strlegendtext As String
        ' Baseline 0 is labelled plain "Baseline". Others get their number appended, so 4 gives
        ' "Baseline 4".
        If imultbaseX = 0 Then
            strlegendtext = "Baseline"
        Else
            strlegendtext = "Baseline " & imultbaseX
        End If

        ' Incremented before use, so the first baseline goes into entry 2 and does not overwrite
        ' the current-plan entry set in slot 1.
        nLegendEntry = nLegendEntry + 1
        'set the baseline milestone symbols

        With ObjMilestones
            linestartpos = rowMultbaseX * 2 - 1
            linefinishpos = rowMultbaseX * 2
            .setlegendsymbology(nLegendEntry, linestartpos, rowMultbaseX, linefinishpos)
            .setlegendtext(nLegendEntry, strlegendtext)

        End With

    End Sub

    ''' <summary>
    ''' Restores both ten-slot column lists so that only the task name is shown, in the first left
    ''' column, and every other slot is "none".
    ''' </summary>
    Sub Resetcolumns()
        ' FNname and errortext are set as progress markers around the column reset, "start" before
        ' and "finish" after.
        FNname = "resetcolumns"
        errortext = "start"
        'top left show paging and task name
        ColumnLeft(1) = "name"
        ColumnLeft(2) = "none"
        ColumnLeft(3) = "none"
        ColumnLeft(4) = "none"
        ColumnLeft(5) = "none"
        ColumnLeft(6) = "none"
        ColumnLeft(7) = "none"
        ColumnLeft(8) = "none"
        ColumnLeft(9) = "none"
        ColumnLeft(10) = "none"


        'WBS hidden
        ColumnRight(1) = "none"
        ColumnRight(2) = "none"
        ColumnRight(3) = "none"
        ColumnRight(4) = "none"
        ColumnRight(5) = "none"
        ColumnRight(6) = "none"
        ColumnRight(7) = "none"
        ColumnRight(8) = "none"
        ColumnRight(9) = "none"
        ColumnRight(10) = "none"

        errortext = "finish"

    End Sub

    ''' <summary>
    ''' Draws a percent-complete chart. A first pass counts the tasks that will be drawn. Set-up
    ''' then fixes the chart's date range and headings. A second pass puts each task's name, percent
    ''' and bar on its own row and moves to a new page when rows run past LinesPerPage.
    ''' </summary>
    Sub Putoutpercentagebars(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        Dim objThisTask As MSProject.Task
        Dim percentint As Integer
        Dim DateHeadingStart As String
        Dim Dateheadingfinish As String
        Dim TaskStartDate As String
        Dim mydateformat As Integer
        Dim AMCoordArray(128) As Integer
        Dim newpage As Integer


        ' The date format is read here and read again inside the set-up block below; the task pass
        ' uses the value held in mydateformat.
        mydateformat = GetDateFormat(ObjMilestones)

        errortext = "start"

        With ObjMilestones
            ' The count goes up for every task and back down for any task left out by the
            ' selection test or because it is inactive. This gives the row count the drawing pass
            ' expects.
            taskcount = 0
            For Each objThisTask In ObjProject.Tasks
                ' Pressing escape during counting leaves the sub before anything has been drawn.
                If Checkforescapekey(ObjProject, ObjMilestones) Then Exit Sub
                taskcount = taskcount + 1
                If objThisTask Is Nothing Then GoTo nexttask
                'checks for selected tasks
                If Len(SelectionFlag) > 3 And Not TaskSelectFlag(objThisTask) Then
                    taskcount = taskcount - 1
                    GoTo nexttask
                End If
                If objThisTask.Active = False Then
                    taskcount = taskcount - 1
                    GoTo nexttask
                End If
nexttask:
            Next


            ' Any failure in this set-up block is caught and ignored, so drawing goes on with
            ' whatever parts of the set-up succeeded.
            Try
                ' Column 1 is hidden; it holds only the "last task" marker written below.
                .setcolumnproperty(1, "hidden", "yes")

                DateHeadingStart = "1/1/2001"
                Dateheadingfinish = "4/10/2001"

                mydateformat = GetDateFormat(ObjMilestones)

                ' The same fixed range is written in the order GetDateFormat reports: 0 month
                ' first, 1 day first, 2 year first. Any other value keeps the month-first strings
                ' set just above.
                Select Case mydateformat
                    Case 0
                        DateHeadingStart = "1/1/2001"
                        Dateheadingfinish = "4/10/2001"
                    Case 1
                        DateHeadingStart = "1/1/2001"
                        Dateheadingfinish = "10/4/2001"
                    Case 2
                        DateHeadingStart = "2001/1/1"
                        Dateheadingfinish = "2001/4/10"
                End Select
                .setstartandenddates(DateHeadingStart, Dateheadingfinish)
                .SetDateHeading(1, "custom", 1)
                .SetDateHeading(2, "daily", 3)

                newpage = 1
                MPCMain.currentpage = 1

                .use20columns()
                ' With the legend turned off, its height is set to 0 instead of drawing an empty
                ' legend.
                If iShowLegend = 0 Then .SetLegendHeight(0.0)


            Catch ex As Exception
            End Try

            Try
                ' The lines per page come from the chart, with 10 given as the second argument.
                ' The value is the divisor in the page calculation below.
                LinesPerPage = SmartStringToInt(.getlinesperpage, 10)

                .ResetEscapeKey()
                ' The cancel flag is cleared before drawing so a cancel from an earlier run does
                ' not stop this one at once.
                MPCMain.bcanceltasks = False

            Catch ex As Exception
                Call Logerrormessage("E2", "putoutpercentagebars")
            End Try


            ' Status messages use the project's full task count, so the "of" total can be larger
            ' than the number of rows drawn.
            MPCMain.numberofrows = ObjProject.Tasks.Count
            If taskcount > 0 Then

                ' Marks the row the last drawn task is expected to use. It is skipped when no task
                ' qualifies, so an empty project writes no marker.
                .putcell(taskcount, 1, "last task")

            End If
            ' Same filters as the counting pass, so rows line up with taskcount. `currentrow` is
            ' advanced first and taken back for each task that is not selected or not active.
            For Each objThisTask In ObjProject.Tasks
                Try
                    currentrow = currentrow + 1
                    currenttask = currentrow


                    ' A cancel jumps to the shared exit label, which still sets errortext to
                    ' "finish".
                    If MPCMain.bcanceltasks Then GoTo finished
                    'checks for selected tasks
                    If objThisTask Is Nothing Then GoTo nexttask2
                    If Len(SelectionFlag) > 3 And Not TaskSelectFlag(objThisTask) Then
                        currentrow = currentrow - 1

                        GoTo nexttask2
                    End If
                    If objThisTask.Active = False Then
                        currentrow = currentrow - 1
                        GoTo nexttask2
                    End If

                    ' Unlike a cancel, escape leaves the sub at once, so errortext is not set to
                    ' "finish" on this path.
                    If Checkforescapekey(ObjProject, ObjMilestones) Then Exit Sub

                    'first put out hyperlink
                    Call Putouttaskcelltags(currentrow, objThisTask, ObjProject, ObjMilestones)
                    ' The task name goes in column 3, after the percent in column 2 and the hidden
                    ' marker in column 1.
                    .putcell(currentrow, 3, objThisTask.Name)

                    'end of block

                    SetFixOutlineLevel(currentrow, objThisTask.OutlineLevel, ObjProject, ObjMilestones)
                    hyperlinkstring = objThisTask.HyperlinkAddress


                Catch ex As Exception
                    ' A failure while writing the task's cells is logged as E1, and the task's bar
                    ' and paging are skipped.
                    Call Logerrormessage("E1", "putoutpercentagebars")
                    GoTo nexttask2
                End Try

                Try

                    ' Status text shows the row number against the project's total task count.
                    Refreshstatusform("Task:" & currentrow & " of: " & MPCMain.numberofrows, ObjMilestones)
                    percentint = objThisTask.PercentComplete
                    ' The percent is written as text in column 2 whether or not it is zero.
                    .putcell(currentrow, 2, CStr(percentint))
                    TaskStartDate = "1/1/2001"
                    ' The chart-start string is the only date each bar needs. Month-first and
                    ' day-first orders give the same text for it, so cases 0 and 1 share one
                    ' string.
                    Select Case mydateformat
                        Case 0
                            TaskStartDate = "1/1/2001"
                        Case 1
                            TaskStartDate = "1/1/2001"
                        Case 2
                            TaskStartDate = "2001/1/1"
                    End Select
                    ' The range set above covers 100 days counted inclusively, so a bar lasting
                    ' `percentint` days covers that percent of it. For example, 40 percent draws a
                    ' 40-day bar from the chart start.
                    If objThisTask.percentcomplete > 0 Then
                        percentint = objThisTask.PercentComplete
                        .addtaskusingduration(currentrow, TaskStartDate, 3, 2, 0, 4, percentint, "Day")
                    Else
                        ' A task at 0 percent gets symbol 5 with the caption "Not Started" at the
                        ' chart start instead of a bar.
                        .AddSymbol(currentrow, TaskStartDate, 5, 0, 0, 0, 0, 0, 0, 0, "Not Started")
                    End If


                Catch ex As Exception
                    Call Logerrormessage("E2", "putoutpercentagebars")
                    GoTo nexttask2
                End Try
                Try
                    errortext = "newpage"
                    ' With 10 lines per page, rows 1 to 10 stay on page 1 and row 11 goes to page
                    ' 2. A LinesPerPage of 0 makes CInt throw, which is logged as E3 and leaves
                    ' the page unchanged.
                    newpage = CInt(Int((currentrow - 1) / LinesPerPage)) + 1
                    ' The page only moves forward, so each page is set once, when its first row is
                    ' reached.
                    If newpage > MPCMain.currentpage Then
                        .setcurrentpage(newpage)
                        MPCMain.currentpage = newpage
                    End If

                Catch ex As Exception
                    Call Logerrormessage("E3", "putoutpercentagebars")
                End Try

nexttask2:
            Next

' Reached only through a cancel or the normal end of the loop, not through the escape-key exits.
finished:
            errortext = "finish"
        End With
    End Sub
End Module
