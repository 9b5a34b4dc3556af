''' <summary>
''' Refreshes the text lines and notes of milestone symbols from Microsoft Project task data,
''' working through a late-bound milestones object that reads and writes symbol properties. Each
''' refresh routine is called per symbol with the task row, the symbol number and the task. It
''' builds new values from task fields, compares them with what the symbol holds, and writes or logs
''' the differences. Module-level fields carry state across calls: the change flag, the running
''' change count, the last chosen field names and the note-refresh switch. ScanScheduleForIssues is
''' a separate pass that flags status symbols whose tag is longer than five characters.
''' </summary>
Module MPCRefreshMain

    ''' <summary>
    ''' Set only by RefreshOneSymbolTextUsingFields, and to the start or finish field names rather
    ''' than the text those fields produce.
    ''' </summary>
    Public currentsymtxt1 As String
    Public currentsymtxt2 As String
    Public currentsymtxt3 As String
    Public currentsymnote As String
    ''' <summary>
    ''' Cleared at the start of each text refresh and set when any computed value differs from the
    ''' symbol's stored value.
    ''' </summary>
    Public bthisSymbolTextChanged As Boolean
    ''' <summary>
    ''' Running total that only grows in this module; callers must reset it themselves between runs.
    ''' </summary>
    Public numberofSymbolTextChanges As Integer

    Public refreshoutputstring As String
    ''' <summary>
    ''' When zero, both note refresh routines return at once without reading or writing anything.
    ''' </summary>
    Public refreshsymbolnotes As Integer

    Private tsk As Microsoft.Office.Interop.MSProject.Task

    Public Sub RefreshOneSymbolText(ByRef mlstask As Integer, ByRef nsym As Integer, ByRef SymbolTextindividualtype As String, ByRef SymbolTextindividualtype2 As String, ByRef SymbolTextindividualtype3 As String, symbolnoteindividualtype As String, tsk As Microsoft.Office.Interop.MSProject.Task, ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)

        Try
            'refresh to see if this task's symbol text needs to be updated

            Dim symtxt3, symtxt2, symtxt1, symnote, theTagName, symtxt4, symtxt5, symtxt6 As String
            symtxt6 = ""
            symtxt4 = ""

            symtxt1 = ObjMilestones.getsymbolproperty(mlstask, nsym, "SymbolText", 1)
            symtxt2 = ObjMilestones.getsymbolproperty(mlstask, nsym, "SymbolText", 2)
            symtxt3 = ObjMilestones.getsymbolproperty(mlstask, nsym, "SymbolText", 3)
            ' Stored note, compared below against the note built from symbolnoteindividualtype.
            symtxt5 = ObjMilestones.getsymbolproperty(mlstask, nsym, "SymbolNotes")
            bthisSymbolTextChanged = False

            symnote = GetTaskValue(tsk, "notes", ObjProject, ObjMilestones)

            Dim retvalue As String
            retvalue = ""
            ' A type of "none" or "" means the line is not driven by a task field. In that case
            ' retvalue stays "" and adds nothing to the change test.
            If SymbolTextindividualtype <> "none" And SymbolTextindividualtype <> "" Then
                retvalue = FormatSymbolText(GetTaskValue(tsk, SymbolTextindividualtype, ObjProject, ObjMilestones), SymbolTextindividualtype)
                If retvalue <> symtxt1 Then
                    bthisSymbolTextChanged = True
                End If
            End If

            If SymbolTextindividualtype2 <> "none" And SymbolTextindividualtype2 <> "" Then
                symtxt4 = FormatSymbolText(GetTaskValue(tsk, SymbolTextindividualtype2, ObjProject, ObjMilestones), SymbolTextindividualtype2)
                If symtxt4 <> symtxt2 Then
                    bthisSymbolTextChanged = True
                End If
            End If
            If SymbolTextindividualtype3 <> "none" And SymbolTextindividualtype3 <> "" Then
                symtxt6 = FormatSymbolText(GetTaskValue(tsk, SymbolTextindividualtype3, ObjProject, ObjMilestones), SymbolTextindividualtype3)
                If symtxt6 <> symtxt3 Then
                    bthisSymbolTextChanged = True
                End If
            End If

            ' The note only takes part in the change test. The note value is not among the
            ' arguments to UpdateOneSymbolText below.
            If symbolnoteindividualtype <> "none" And symbolnoteindividualtype <> "" Then
                symnote = FormatSymbolText(GetTaskValue(tsk, symbolnoteindividualtype, ObjProject, ObjMilestones), symbolnoteindividualtype)
                If symnote <> symtxt5 Then
                    bthisSymbolTextChanged = True
                End If
            End If

            If bthisSymbolTextChanged Then
                refreshoutputstring = " changing symbol text for symbol #: " & CStr(nsym) & " on row: " & CStr(mlstask)
                ' bThisTaskChanged is indexed only for rows below 9999. Higher row numbers are
                ' still logged and updated, but not marked.
                If mlstask < 9999 Then
                    bThisTaskChanged(CInt(mlstask)) = True
                End If
                WriteOutRefreshRecord((refreshoutputstring), ObjMilestones)
                Logthis2(refreshoutputstring, ObjMilestones)
                UpdateOneSymbolText(mlstask, nsym, retvalue, symtxt4, symtxt6, ObjMilestones)
                numberofSymbolTextChanges = numberofSymbolTextChanges + 1
            End If
        Catch ex As Exception
            ' Any exception skips the remaining steps, so the counter is not incremented for that
            ' symbol.
            Logerrormessage("1", "RefreshoneSymbolText")
        End Try
    End Sub
    Public Sub RefreshOneSymbolNoteUsingFields(ByRef datematchtype As String, ByRef mlstask As Integer, ByRef nsym As Integer, tsk As Microsoft.Office.Interop.MSProject.Task, ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)

        'refresh the contents of a symbol note based on the setting of the wizard fields
        'according to whether the symbol is attached to a specific start event or end event
        'mlstask = task number in MSP
        'nsym = symbol number in MS
        If refreshsymbolnotes = 0 Then
            Exit Sub
        End If

        Dim nValue As Single

        Dim symnote, symnoteoriginal, symnotetoberefreshed As String 'strings used in building the lines
        Dim refreshsymbolnoteflag As Boolean 'set if we refresh this symbol note, used to trigger a line replacement
        symnote = ""
        refreshsymbolnoteflag = False

        ' datematchtype chooses which configured note field to read. Any value other than "start"
        ' or "finish" leaves the note untouched.
        Select Case datematchtype
            Case "start"
                symnote = FixedUpText(StartSymbolNoteField)
            Case "finish"
                symnote = FixedUpText(FinishSymbolNoteField)
            Case Else
                Exit Sub
        End Select

        symnoteoriginal = ObjMilestones.getsymbolproperty(mlstask, nsym, "SymbolNotes")
        currentsymnote = symnote
        symnotetoberefreshed = GetTaskValue(tsk, symnote, ObjProject, ObjMilestones)

        ' The task value is normalised the same way as stored notes, so the comparison below is
        ' like for like.
        symnotetoberefreshed = Fixupsymbolnote(symnotetoberefreshed)

        ' The symbol is written only when the note really differs, which avoids needless updates
        ' to the milestones object.
        If symnoteoriginal <> symnotetoberefreshed Then
            ObjMilestones.setsymbolproperty(mlstask, nsym, "SymbolNotes", symnotetoberefreshed)

            refreshsymbolnoteflag = True 'don't know that we need to do this?

        End If
        If refreshsymbolnoteflag = True Then 'we've refreshed the symbol note, so it has to be replaced

        End If

    End Sub
    Public Sub RefreshOneSymbolNote(ByRef mlstask As Integer, ByRef nsym As Integer, symbolnoteindividualtype As String, tsk As Microsoft.Office.Interop.MSProject.Task, ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)

        'refresh the contents of a symbol note based on a specific tagged value
        If refreshsymbolnotes = 0 Then
            Exit Sub
        End If

        Dim symnote, symnoteoriginal As String 'strings used in building the lines
        Dim nValue As Single
        symnoteoriginal = ObjMilestones.getsymbolproperty(mlstask, nsym, "SymbolNotes")
        ' Unlike RefreshOneSymbolText, there is no "none" check here, so symbolnoteindividualtype
        ' is always evaluated.
        symnote = Taggedvalue(symbolnoteindividualtype, tsk, ObjProject, ObjMilestones)
        symnote = Fixupsymbolnote(symnote)

        If symnoteoriginal <> symnote Then
            ObjMilestones.setsymbolproperty(mlstask, nsym, "SymbolNotes", symnote)
        End If
    End Sub

    Public Sub RefreshOneSymbolTextUsingFields(ByRef datematchtype As String, ByRef SymbolTextmatch As String, ByRef mlstask As Integer, ByRef nsym As Integer, tsk As Microsoft.Office.Interop.MSProject.Task, ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        'decide whether to refresh symbol text because its based on a starting symbol or ending symbol

        'symbolmatchtype is either "start" or "finish"
        'symboltextmatch is either "match" or "nomatch"
        'mlstask = task number in MSP
        'nsym = symbol number in MS

        Dim symtxt3start, symtxt2start, symtxt1start As String
        Dim symtxt3finish, symtxt2finish, symtxt1finish As String

        ' Cleared here. The counter at the end grows only if this flag is set again by the time
        ' UpdateOneSymbolText returns.
        bthisSymbolTextChanged = False

        symtxt1start = Taggedvalue(StartSymbolTextLine1, tsk, ObjProject, ObjMilestones)
        symtxt2start = Taggedvalue(StartSymbolTextLine2, tsk, ObjProject, ObjMilestones)
        symtxt3start = Taggedvalue(StartSymbolTextLine3, tsk, ObjProject, ObjMilestones)

        symtxt1finish = Taggedvalue(FinishSymbolTextLine1, tsk, ObjProject, ObjMilestones)
        symtxt2finish = Taggedvalue(FinishSymbolTextLine2, tsk, ObjProject, ObjMilestones)
        symtxt3finish = Taggedvalue(FinishSymbolTextLine3, tsk, ObjProject, ObjMilestones)

        ' All six line values and both note strings are evaluated before the "nomatch" exit.
        ' StartSymbolNoteString and FinishSymbolNoteString are therefore refreshed even when no
        ' text is written.
        StartSymbolNoteString = Taggedvalue(StartSymbolNoteField, tsk, ObjProject, ObjMilestones)
        FinishSymbolNoteString = Taggedvalue(FinishSymbolNoteField, tsk, ObjProject, ObjMilestones)
        If SymbolTextmatch = "nomatch" Then
            Exit Sub
        End If
        Select Case datematchtype

            Case "start"
                currentsymtxt1 = StartSymbolTextLine1
                currentsymtxt2 = StartSymbolTextLine2
                currentsymtxt3 = StartSymbolTextLine3

                ' No comparison is made here; the start values are always pushed. currentsymtxt1-3
                ' record which fields supplied them.
                UpdateOneSymbolText(mlstask, nsym, symtxt1start, symtxt2start, symtxt3start, ObjMilestones)
            Case "finish"
                currentsymtxt1 = FinishSymbolTextLine1
                currentsymtxt2 = FinishSymbolTextLine2
                currentsymtxt3 = FinishSymbolTextLine3
                UpdateOneSymbolText(mlstask, nsym, symtxt1finish, symtxt2finish, symtxt3finish, ObjMilestones)

        End Select

        If bthisSymbolTextChanged Then
            numberofSymbolTextChanges = numberofSymbolTextChanges + 1
        End If

    End Sub

    Public Function ScanScheduleForIssues(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal Objmilestones As Object) As Integer
        Dim nlines, nsyms As Integer
        Dim nn, ns, numberofsymbolsinline, ntlbxsym, itype As Integer
        Dim usagevalue, stempvalue As String
        ScanScheduleForIssues = 0
        Dim MilestonesObj As Object
        MilestonesObj = Objmilestones

        Try
            ' The line count comes back from the milestones object and is converted before the
            ' loop uses it.
            nlines = SmartStringToInt(MilestonesObj.getnumberoflines, 1)

            For nn = 1 To nlines
                numberofsymbolsinline = MilestonesObj.GetNumberOfSymbolsInLine(nn)
                If numberofsymbolsinline > 0 Then
                    For ns = 1 To numberofsymbolsinline
                        itype = MilestonesObj.getsymbolproperty(nn, ns, "symboltype")
                        usagevalue = MilestonesObj.gettoolboxsymbolproperty(itype, "usage")
                        ' Only symbols whose toolbox type has usage "status" (case-insensitive)
                        ' are checked.
                        If LCase(usagevalue) = "status" Then 'the symbol has to be a status symbol
                            stempvalue = MilestonesObj.getsymbolproperty(nn, ns, "SymbolTag") 'see if there's any info in the tag field
                            ' Short tags such as "R1" (length 2) pass, while a six-character tag
                            ' like "Red-12" is flagged.
                            If Len(stempvalue) > 5 Then 'hmm, a status value that has more than 5 characters (eg: R R1 etc.) Why would that be?
                                Logthis2("symbol " & ns & " on task: " & nn & " is a status symbol", Objmilestones)
                                ' The scan keeps going after the first hit, so every offending
                                ' symbol gets logged.
                                ScanScheduleForIssues = 1
                            End If

                        End If
                    Next
                End If

            Next
        Catch ex As Exception

        End Try

        MilestonesObj = Nothing
        ' Returns 1 if any symbol was flagged, otherwise 0. An exception ends the scan quietly and
        ' returns whatever had been found up to that point.
        Return ScanScheduleForIssues

    End Function

End Module
