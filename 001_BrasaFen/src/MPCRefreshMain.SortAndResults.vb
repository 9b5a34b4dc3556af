' Updates each milestone row's percent complete from its project task, flags the rows whose value
' changed, then re-sorts the symbols on only those rows. It also picks a free symbol type and
' reads and writes a per-symbol integer flag. Refreshpercentcomplete runs once per row and sets
' bThisTaskChanged. Sortalltaskrows reads those flags, so it must run after the refresh pass.
' Report lines go through WriteOutRefreshRecord and Logthis2, and Displayrefreshresults saves the
' accumulated report text. The methods share module-level state, including symboltypes,
' currenttask and refreshoutputstring.
Imports MSProject = Microsoft.Office.Interop.MSProject
Partial Module MPCRefreshMain

    Public Sub Sortalltaskrows(ObjProject As MSProject.Project, ObjMilestones As Object)
        Dim lastrow As Integer
        Dim i As Integer

        Try

            lastrow = SmartStringToInt(ObjMilestones.getnumberoflines, 1)
            For i = 1 To lastrow
                ' Only rows that Refreshpercentcomplete marked as changed get sorted, so rows 9999
                ' and above are never sorted by this loop.
                If bThisTaskChanged(i) Then
                    ObjMilestones.sortsymbols(i)
                    MilesSetStatusMessage("Sorting task " & i & " of " & lastrow, "", "", ObjMilestones)
                End If
            Next
            ObjMilestones.refresh()

        Catch ex As Exception
            Logerrormessage("E1", "Sortalltaskrows")
        End Try
        ' Refresh runs again outside the Try, so the view is still refreshed after an error
        ' partway through; on success it refreshes twice.
        ObjMilestones.refresh()
    End Sub

    ''' <summary>
    ''' Returns a symbol type from 1 to 29 that no symbol on any row uses, taking the highest free
    ''' type below 29 first. It returns 29 only when 29 is the sole free type, and 30 when all 29
    ''' are in use.
    ''' </summary>
    Public Function Unusedsymbol(ObjMilestones As Object) As Integer
        Dim numrows As Integer
        Dim nsyms As Integer
        Dim r As Integer
        Dim stype As Integer
        Dim s As Integer
        Dim i As Integer

        'Workout unused symbol
        'If lowest unused symbol is less than specified lowest then use this one
        Unusedsymbol = 30
        Try
            numrows = SmartStringToInt(ObjMilestones.getnumberoflines, 1)
            For r = 1 To numrows
                nsyms = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(r), 1)
                For s = 1 To nsyms
                    stype = SmartStringToInt(ObjMilestones.getsymbolproperty(r, s, "symboltype"), 1)
                    ' symboltypes is module-level and is not reset here, so types marked in
                    ' earlier calls still count as used.
                    symboltypes(stype) = True
                Next
            Next
        Catch ex As Exception
            Logerrormessage("E1", "Unusedsymbol")
        End Try

        ' Scans from 29 down to 1. For example, if 29 and 27 are free and 28 is used, the first
        ' pass stores 29 and keeps going, 28 is skipped, and 27 is returned at once.
        For i = 1 To 29
            stype = 29 - i + 1
            If Not symboltypes(stype) Then
                Unusedsymbol = stype
                If Not Unusedsymbol = 29 Then
                    Exit Function
                End If
            End If
        Next i
        Unusedsymbol = Unusedsymbol
    End Function
    ''' <summary>
    ''' Recomputes one milestone row's percent complete from its task and writes it back to the row,
    ''' or to symbol 1 when the row has a single normal symbol. It clears all symbol overrides
    ''' first, reports any change, and flags changed rows for sorting.
    ''' </summary>
    Public Sub Refreshpercentcomplete(tsk As MSProject.Task, milestaskno As Integer, ObjProject As MSProject.Project, ObjMilestones As Object)
        ' First row in specified milestones range is 2
        ' Sat 19-10-202  correct string converion error (German translated version)
        Dim i As Integer
        Dim returntaskflagval As Double
        Dim symflag As Integer = 0

        ' When individual percent complete is set to 1, this method leaves every row untouched.
        If SetIndividualPercentComplete = 1 Then
            Exit Sub
        End If

        Dim thispctcomp As Integer
        Dim newpctcomp As Integer
        Dim taskuid As String
        Dim newstring As String
        Dim pctcomp As Double
        Dim tempnumber As Double
        Dim nsymbols As Integer
        Dim diff As Integer
        Dim cntinsertofnewpctcompsymbol As Integer
        Dim entries As Integer
        Dim firstentry As Integer
        Dim symnumber As Integer
        Dim UniqueIDs As Boolean = False
        Dim celltag1 As String
        Dim celltag2 As String
        Dim k As Integer
        Dim kk As Integer
        'Sat 8-2-20 test impact of uniqueid
        Dim UniqueID As Integer


        celltag1 = ObjMilestones.getcelltag(milestaskno, 1)
        ' Compares the non-empty cell tags in columns 1 to 20 with column 1. Any difference only
        ' adds a warning line to the report later.
        For i = 1 To 20
            celltag2 = ObjMilestones.getcelltag(milestaskno, i)
            If Len(celltag2) > 0 Then
                If Not celltag1 = celltag2 Then
                    UniqueIDs = True
                End If
            End If
        Next

        Try
            'Sat 8-2-20 test impact of uniqueid
            UniqueID = milestaskno
            pctcomp = Smartstringtodouble(ObjMilestones.getpercentcomplete(UniqueID))
            thispctcomp = SmarterC1INT(pctcomp)
            PercentCompleteField = LCase(Replace(PercentCompleteField, " ", "")) 'Can contain startpercentage #### endperentage:###
            ' currenttask is set before Getpercentcompletevalue is called, and the later blocks
            ' use it as the row index.
            currenttask = milestaskno
            returntaskflagval = Getpercentcompletevalue(PercentCompleteField, tsk, ObjProject, ObjMilestones)
        Catch ex As Exception
            Logerrormessage("E1", "Refreshpercentcomplete")
            Exit Sub
        End Try

        Try
            'This is the percent complete value from column P with U in front 0-100
            entries = 0
            firstentry = 0
            If CInt(tsk.PercentComplete) >= 0 And CInt(tsk.PercentComplete) <= 100 Then
                firstentry = SmartStringToInt(ObjMilestones.getpercentcomplete(currenttask), 0)
                cntinsertofnewpctcompsymbol = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(currenttask), 1)
                For kk = 1 To cntinsertofnewpctcompsymbol
                    ' An override greater than -1 marks the symbol as carrying its own percentage.
                    ' symflag then forces a rewrite even when the computed value equals the stored
                    ' one.
                    symnumber = SmartStringToInt(ObjMilestones.getsymbolproperty(currenttask, kk, "Percent1Override"), 1)
                    If symnumber > -1 Then
                        symflag = 1
                    End If
                    symnumber = SmartStringToInt(ObjMilestones.getsymbolproperty(currenttask, kk, "symboltype"), 1)
                    ' Counting stops at the first symbol whose type is outside 1 to 64, so normal
                    ' symbols after it are not counted.
                    If symnumber < 1 Or symnumber > 64 Then
                        Exit For
                    End If
                    newstring = ObjMilestones.gettoolboxsymbolproperty(symnumber, "usage")
                    If LCase(newstring) = "normal" Then
                        entries = entries + 1
                    End If
                Next kk
            End If
        Catch ex As Exception
            Logerrormessage("E2", "Refreshpercentcomplete")
            Exit Sub
        End Try

        ' Rows with no symbol whose toolbox usage is "normal" keep their current values and
        ' overrides.
        If entries = 0 Then
            Exit Sub
        End If

        Try
            newpctcomp = SmarterC1INT(returntaskflagval)
        Catch ex As Exception
            Logerrormessage("E3", "Refreshpercentcomplete")
            Exit Sub
        End Try
        Try
            taskuid = tsk.UniqueID
            'Get number of symbols in milestone line
            nsymbols = ObjMilestones.getnumberofsymbolsinline(UniqueID)
            ' Every override on the row is reset to -1 before the new value is written, so a stale
            ' override never survives a refresh.
            For k = 1 To nsymbols
                ObjMilestones.setsymbolproperty(UniqueID, k, "percent1override", -1)
            Next k

            ' Example: stored 40, computed 42, three normal symbols. The row is set to 42 and
            ' "Old: 40% New: 42%" is reported. With 40 and 40 plus a leftover override, the row is
            ' rewritten to 40 but nothing is reported.
            If Not newpctcomp = thispctcomp Or symflag = 1 Then
                ' With more than one normal symbol the value goes to the row. With exactly one, it
                ' becomes the override on symbol 1.
                If entries > 1 Then
                    If newpctcomp >= 0 And newpctcomp <= 100 Then
                        ' Check whether diff is greater 0 such that when first use they all get updated
                        tempnumber = newpctcomp
                        ObjMilestones.setpercentcomplete(UniqueID, tempnumber)
                        diff = Math.Abs(newpctcomp - thispctcomp)
                        ' Any change of 1 point or more is reported and queued for sorting,
                        ' so 40 to 41 is reported as well as 40 to 42.
                        If diff > 0 Then
                            refreshoutputstring = "Task row:  " & milestaskno & " UID: " & taskuid & " Old: " & thispctcomp & "% New: " & newpctcomp & "%"
                            WriteOutRefreshRecord(refreshoutputstring, ObjMilestones)
                            Logthis2(refreshoutputstring, ObjMilestones)
                            ' bThisTaskChanged is only written for rows below 9999.
                            If milestaskno < 9999 Then
                                bThisTaskChanged(milestaskno) = True
                            End If
                        End If
                    End If
                Else
                    ObjMilestones.setsymbolproperty(UniqueID, 1, "Percent1override", newpctcomp)
                    'If updated then add in the refresh report line
                    If pctcomp >= 0 Then
                        If Not thispctcomp = newpctcomp Then
                            refreshoutputstring = "Task row: " & milestaskno & " UID: " & taskuid & " Old: " & thispctcomp & "% New: " & newpctcomp & "%"
                            WriteOutRefreshRecord(refreshoutputstring, ObjMilestones)
                            Logthis2(refreshoutputstring, ObjMilestones)
                            If milestaskno < 9999 Then
                                bThisTaskChanged(milestaskno) = True
                            End If
                        End If
                    End If
                End If
                ' The multiple-UniqueID warning is only emitted on the path where the value
                ' changed or an override existed.
                If UniqueIDs Then
                    WriteOutRefreshRecord("This row (" & milestaskno & ") is tagged with more than one UniqueID in column cel tags", ObjMilestones)
                    Logthis2("This row (" & milestaskno & ") is tagged with more than one UniqueID in column cel tags", ObjMilestones)
                End If
            End If
        Catch ex As Exception
            Logerrormessage("E4", "Refreshpercentcomplete")
        End Try
    End Sub

    Public Sub Displayrefreshresults(objmilestones As Object)
        Dim objfrmrefreshreport As FormRefreshReport
        Dim numchars As Integer

        objfrmrefreshreport = New FormRefreshReport()
        numchars = Len(refreshstringxxx)

        ' Persists the report text accumulated in refreshstringxxx under the "refreshreportstring"
        ' setting.
        Saveregistrysetting("refreshreportstring", refreshstringxxx)
    End Sub


    Public Sub Setsymbolflag(taskno As Integer, symno As Integer, flagval As Integer, ObjMilestones As Object)
        ' Stores the integer in the symbol's "AutomationInt" property, which Getsymbolflag reads
        ' back.
        ObjMilestones.setsymbolproperty(taskno, symno, "AutomationInt", flagval)
    End Sub


    ''' <summary>
    ''' Returns 0 when the "AutomationInt" property is empty or Nothing (Len of Nothing is 0), or
    ''' when converting it throws.
    ''' </summary>
    Public Function Getsymbolflag(ByVal taskno As Integer, ByVal symno As Integer, ByVal ObjMilestones As Object) As Integer
        Dim strval As String
        Dim x As Object = ObjMilestones.getsymbolproperty(taskno, symno, "AutomationInt")
        strval = x
        If Len(strval) < 1 Then
            Getsymbolflag = 0
        Else

            Try
                Getsymbolflag = SmartStringToInt(strval, 0)
            Catch ex As Exception
                Logerrormessage("E1", "Getsymbolflag")
                Getsymbolflag = 0
            End Try
        End If
    End Function


End Module
