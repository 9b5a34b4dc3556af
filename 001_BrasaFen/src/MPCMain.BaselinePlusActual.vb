Imports BrasaFen.MPCMilespcaux
Imports BrasaFen.MPCMilesposter
Imports BrasaFen.MPCWizFns
Imports BrasaFen.MPCWizMain
Imports BrasaFen.miscutilities

Imports System.Globalization
Imports System.Threading


Partial Module MPCMain


    
    ''' <summary>
    ''' Adds one task's start, finish, baseline and Finish5 symbols and its notes to the current
    ''' line. Every exit, including skipped and failed tasks, reaches L, so the import count always
    ''' goes up by one.
    ''' </summary>
    Sub PutOutRowBlPlusActualWithStatus(ByRef taskin As Microsoft.Office.Interop.MSProject.Task, ByRef taskno As Integer, ObjProject As Microsoft.Office.Interop.MSProject.Project, ObjMilestones As Object)
        FNname = "PutOutRowBlPlusActualWithStatus"
        Logthis("1", "PutOutRowBlPlusActualWithStatus", ObjMilestones)

        'this part turns on the milestone status symbols and connectors using the method .setsymbolfilltostatus
        'and the method .setsymbolconnectorstatus
        Dim nnumsymbols As Integer
        'This is the number of symbols in the line.

        Dim tempObjMilestones
        Dim templateString As String

        tempObjMilestones = ObjMilestones
        ' These are shared fields, so they are cleared here; a note field set to "none" then gives
        ' an empty note instead of the previous task's text.
        StartSymbolNoteString = ""
        FinishSymbolNoteString = ""

        ' Status fill is switched on before any symbol is added, so the colours set below show
        ' progress.
        ObjMilestones.setsymbolfilltostatus("on")
        ObjMilestones.setconnectorfilltostatus("on")
        FNname = "PutOutRowBlPlusActualWithStatus"

        nnumsymbols = 0

        errortext = "start, taskno: " & taskno    'ok
        Try
            If taskin.Summary = True Then

                ' Summary tasks are drawn only when iAddProjectSummaryBars is nonzero; skipped
                ' ones are still counted at L.
                If iAddProjectSummaryBars = 0 Then GoTo L        'no error

            End If

            ' templateString goes into the tag of every symbol on this line, so if this lookup
            ' fails the whole task is skipped.
            tempstring = GetTaskValue(taskin, projectrefreshvariable, ObjProject, ObjMilestones)
            Select Case LCase(projectrefreshvariable)
                Case "uniqueid"
                    templateString = tempstring
                Case Else
                    templateString = tempstring
            End Select
        Catch ex As Exception
            Dim mesp As String = "E1"
            Logerrormessage(mesp, "putoutrowblPlusActualWithStatus")

            GoTo L
        End Try
        Try
            ' Tasks deeper than useroutlinelevel are skipped but still counted.
            If taskin.OutlineLevel > useroutlinelevel Then
                GoTo L
            End If

            CheckEarlyLateDates(taskin.Start)
            CheckEarlyLateDates(taskin.Finish)
        Catch ex As Exception
            Dim mesp As String = "E2"
            Logerrormessage(mesp, "putoutrowblPlusActualWithStatus")
            GoTo L
        End Try

        ' These lookups are outside any Try, so an exception here leaves the routine without
        ' reaching L and without counting the task.
        TempStartSymText1 = GetSymbolNoteorText(StartSymbolTextLine1, taskin, ObjProject, ObjMilestones)
        TempStartSymtext2 = GetSymbolNoteorText(StartSymbolTextLine2, taskin, ObjProject, ObjMilestones)
        TempStartSymtext3 = GetSymbolNoteorText(StartSymbolTextLine3, taskin, ObjProject, ObjMilestones)

        TempFinishSymtext1 = GetSymbolNoteorText(FinishSymbolTextLine1, taskin, ObjProject, ObjMilestones)
        TempFinishSymtext2 = GetSymbolNoteorText(FinishSymbolTextLine2, taskin, ObjProject, ObjMilestones)
        TempFinishSymtext3 = GetSymbolNoteorText(FinishSymbolTextLine3, taskin, ObjProject, ObjMilestones)


        If taskin.Milestone Then
            errortext = "milestone"
            nhour = Hour(taskin.Start)
            nMinute = Minute(taskin.Start)


        End If

        errortext = "non-summary"
        nhour = Hour(taskin.Start)
        nMinute = Minute(taskin.Start)

        milesdatestring = FormatTheDateStringShort(ObjMilestones, taskin.Start) 'taskin.Start

        'For looking for start symbol notes
        If StartSymbolNoteField <> "none" Then
            StartSymbolNoteString = GetTaskValue(taskin, (StartSymbolNoteField), ObjProject, ObjMilestones)

            StartSymbolNoteString = FormatSymbolText(StartSymbolNoteString, StartSymbolNoteField)
        End If
        'For looking for finish symbol notes
        If FinishSymbolNoteField <> "none" Then
            FinishSymbolNoteString = GetTaskValue(taskin, (FinishSymbolNoteField), ObjProject, ObjMilestones)

            FinishSymbolNoteString = FormatSymbolText(FinishSymbolNoteString, FinishSymbolNoteField)
        End If


        Dim sTagString As String = GetSymbolTagString(templateString, "start", StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, StartSymbolNoteField)
        ObjMilestones.AddSymbol(currenttask, milesdatestring, 3, 2, nnumsymbols + 2, 0, 0, 1, nhour, nMinute, TempStartSymText1, TempStartSymtext2, TempStartSymtext3, sTagString)


        nnumsymbols = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(currenttask), 0)  'Use the last symbol number for the position of the new symbol to account for a lot of text symbols from the Project File


        'if this is smart string add 1
        'value returned as a long (real)  ex.  09/12/08 
        If LCase(taskin.ActualStart.GetType.Name) <> "string" Then  'first check for a start tick mark

            ' Colour 18 is applied only when ActualStart comes back as a non-string value; a
            ' string leaves the start symbol in its default colour.
            tempObjMilestones.setsymbolproperty(currenttask, nnumsymbols, "SymbolColor", Getrgbcolor(18, ObjProject, ObjMilestones))
        End If

        nnumsymbols = nnumsymbols + 1

        nhour = Hour(taskin.Finish)


        nMinute = Minute(taskin.Finish)

        milesdatestring = FormatTheDateStringShort(ObjMilestones, taskin.Finish)
        Dim n5 As Integer

        n5 = 0
        sTagString = GetSymbolTagString(templateString, "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
        ObjMilestones.AddSymbol(currenttask, milesdatestring, 4, 5, n5, 1, 0, 1, nhour, nMinute, TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3, sTagString)


        nnumsymbols = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(currenttask), 0)  'Use the last symbol number for the position of the new symbol to account for a lot of text symbols from the Project File

        ' Only exactly 100 percent colours the finish symbol; 99 leaves it plain.
        If taskin.PercentComplete = 100 Then
            'if this is smart string add 1
            'value returned as a long (real)  ex.  09/12/08 
            tempObjMilestones.setsymbolproperty(currenttask, nnumsymbols, "SymbolColor", Getrgbcolor(18, ObjProject, ObjMilestones))

        End If
        '*******************************************************************************************************************************
        'This places the start and finish notes near the symbols on the schedule,
        'underneath the milestone name vertically instead of horizontally, so all the milestones have the text placed in the same place.
        '

        PutOutNotesOnSchedule(currenttask, "start", StartSymbolNoteString, -3, 3, ObjProject, ObjMilestones)
        PutOutNotesOnSchedule(currenttask, "finish", FinishSymbolNoteString, 3, -3, ObjProject, ObjMilestones)

        '***************************************************************************************************************************


        nnumsymbols = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(currenttask), 0)

        Dim NewDate As String
        NewDate = taskin.BaselineStart
        'baseline can be 'nothing', 'string'  or a smartdate
        If LCase(taskin.BaselineStart.GetType.Name) <> "string" Then
            nhour = Hour(taskin.BaselineStart)
            nMinute = Minute(taskin.BaselineStart)
            sTagString = GetSymbolTagString(templateString, "baselinestart", "none", "none", "none", "none")
            ObjMilestones.AddSymbol(currenttask, FormatTheDateStringShort(ObjMilestones, taskin.BaselineStart), 11, 6, nnumsymbols + 2, 0, 0, 0, nhour, nMinute, "", "", "", sTagString)

            ' The test reads the baseline start hour, not the finish hour. Start 08:00 and finish
            ' 17:30 gives 16:30; a start at hour 0 leaves nhour at 0 whatever the finish hour is.
            If nhour > 0 Then  'so the solidbaseline does not go into the next closest tickmark
                nhour = Hour(taskin.BaselineFinish) - 1
            End If

            nMinute = Minute(taskin.BaselineFinish)
            sTagString = GetSymbolTagString(templateString, "baselinefinish", "none", "none", "none", "none")
            ObjMilestones.AddSymbol(currenttask, FormatTheDateStringShort(ObjMilestones, taskin.BaselineFinish), 12, 0, 0, 0, 0, 0, nhour, nMinute, "", "", "", sTagString)

            '-------------------------------------------------------------
            'now for the finish5 date, used to denote when the calendar text begins to appear

            NewDate = taskin.Finish5
            'finish5 can be 'nothing', 'string'  or a smartdate
            If LCase(taskin.Finish5.GetType.Name) <> "string" Then
                nhour = Hour(taskin.Finish5)
                nMinute = Minute(taskin.Finish5)
                sTagString = GetSymbolTagString(templateString, "finish5", "none", "none", "none", "none")
                ObjMilestones.AddSymbol(currenttask, FormatTheDateStringShort(ObjMilestones, taskin.Finish5), 16, 0, 0, 0, 0, 0, nhour, nMinute, "", "", "", sTagString)

            End If  'LCase(taskin.Finish5.GetType.Name) <> "string" then

            '-------------------------------------------------------------

        End If  'LCase(taskin.BaselineStart.GetType.Name) <> "string" 



        ' Refresh runs once, after all symbols and notes are on the line; skipped tasks are never
        ' refreshed.
        ObjMilestones.refreshtask(currenttask)
L:
        NTotalTasksImported = NTotalTasksImported + 1
        errortext = "finish"
        ' This only clears the second reference to the same chart object that ObjMilestones still
        ' holds.
        tempObjMilestones = Nothing
    End Sub
    ''' <summary>
    ''' A currentrow below 1 with no lines on the chart shows a message and ends through
    ''' CleanupAndEnd. A currentrow of exactly 1 only shows a hint about the flag and outline
    ''' settings. From 2 upward nothing is shown.
    ''' </summary>
    Sub Checkfornotasks(ObjProject As Microsoft.Office.Interop.MSProject.Project, ObjMilestones As Object)

        FNname = "checkfornotasks"
        Logthis("1", "checkfornotasks", ObjMilestones)

        Try
            If currentrow < 1 Then
                Dim NNumLines As Integer
                NNumLines = ObjMilestones.getnumberoflines
                If NNumLines < 1 Then ' then
                    ObjMilestones.DisplayMessageBox("No tasks in current selection.  Current Flag: " & SelectionFlag)
                    Call CleanupAndEnd(ObjProject, ObjMilestones)

                End If
            Else
                If currentrow < 2 Then
                    With ObjMilestones
                        .DisplayMessageBox("Check the Flag and Outline levels on the main Project to Milestones wizard window if you did not get the number of tasks expected.")
                    End With
                End If
            End If
        Catch ex As Exception
            Dim mespo As String = "E1"
            Logerrormessage(mespo, "checkfornotasks")
        End Try

    End Sub

End Module
