' Draws the dependency connectors from each task to up to five successor tasks on a milestone
' chart object passed in by the caller. DoSuccessors first switches link display on or off from
' the dependency option, then walks every task in order. For each task it reads the symbol types
' on the task's own line, then runs one guarded block for each successor slot. Each block resolves
' the target task and scans that task's symbols before calling AddVerticalConnector with the slot
' number and that slot's link type. Any exception logs an error code and ends the whole pass, so
' tasks later in the order get no connectors.
Partial Module MPCTasks

    ''' <summary>
    ''' The chart object is late bound, so every call on it is resolved at run time. Task numbers
    ''' and symbol indexes are 1-based throughout.
    ''' </summary>
    Public Sub DoSuccessors(ByVal ObjMilestones)
        'Do successors for each task: 
        MPCWizMain.FNname = "DoSuccessors"
        Logthis("1", "DoSuccessors", ObjMilestones)

        Dim successortask As Int32 'task that cross connects to (the successor)
        Dim newstartsymbolindex As Int32 'start symbol of the successor task
        Dim newfinishsymbolindex As Int32 'finish symbol of the successor task
        Dim irowtype As Int32 'row type For a symbol in a task For connector purposes
        Dim startsymbolindex As Int32 'start symbol of the current task
        Dim finishsymbolindex As Int32 'finish symbol of the current task
        Dim symbolindex As Int32 'index of a symbol in a task
        Dim ntargettasksymbols As Int32 'number of symbols in the successor task
        Dim nsourcesymbols As Int32 'number of symbols in the current task
        Dim i As Int32, j As Int32
        Dim irowlast As Int32, irowlast2 As Int32
        Dim symboltype As String
        Dim nsteptaskcode As Int32
        Dim refreshstatustext As String

        ' When links are turned off, the method jumps straight to the shared exit, and no
        ' connectors are drawn for any task.
        If MPCWizMain.DontDoLinks = 1 Then GoTo finis
        Try
            MPCWizMain.FNname = "DoSuccessors"
            If Len(MPCWizMain.SelectionFlag) > 3 Then
                If FixedUpText(MPCWizMain.SelectionFlag) <> "alltasks" Then

                End If
            End If
            'only add successors Pair 1 dependencies to the chart depending on option selection
            If MPCWizMain.ganttshowdependencies = 0 Then
                ' The switch depends only on ganttshowdependencies being 0; any other value turns
                ' links on.
                ObjMilestones.SetShowLinks("off")
            Else
                ObjMilestones.SetShowLinks("on")
            End If
        Catch ex As Exception
            ' A failure here skips the task loop entirely. Each later block logs its own code, E2
            ' to E8 (E4 is not used), so the log shows which stage failed.
            Logerrormessage("E1", "DoSuccessors")
            GoTo finis
        End Try

        ' Tasks run in order from 1 to MPCMain.totaltasks. A failure in any block leaves the
        ' remaining tasks unprocessed.
        For itask = 1 To MPCMain.totaltasks
            Try
                MPCMain.errortext = "Start"
                ' For example, task 3 of 20 shows "Pass 2. Task: 3 Of: 20".
                refreshstatustext = "Pass 2. Task: " & itask & " Of: " & MPCMain.totaltasks
                Refreshstatusform(refreshstatustext, ObjMilestones)
                ' The second argument is 1 here, 0 for the first successor's count, and 1 for the
                ' other successors' counts.
                nsourcesymbols = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(itask), 1)
                ' Starts from the stored planned finish symbol and raises it to at least 1. The
                ' scan below replaces it when a finish-type symbol is found.
                finishsymbolindex = plannedfinishsymbolindex(itask)

                irowtype = 1
                If finishsymbolindex < 1 Then
                    finishsymbolindex = 1
                End If
                If nsourcesymbols > 0 Then
                    ' Later symbols overwrite earlier ones, so the last matching symbol wins. For
                    ' example, with codes 1, 2 and 11 on symbols 1 to 3, both finishsymbolindex
                    ' and irowtype end at 3. With codes 1 and 4, irowtype is 1 and
                    ' finishsymbolindex is 2.
                    For symbolindex = 1 To nsourcesymbols
                        symboltype = ObjMilestones.getsymbolproperty(itask, symbolindex, "Date")
                        nsteptaskcode = SmartStringToInt(ObjMilestones.getsymbolproperty(itask, symbolindex, "SymbolType"), 1)

                        If nsteptaskcode = 2 Or nsteptaskcode = 4 Then
                            finishsymbolindex = symbolindex
                        End If
                        If nsteptaskcode = 1 Or nsteptaskcode = 3 Then
                            irowtype = symbolindex
                        End If
                        ' Code 11 marks a single symbol that serves as both the row reference and
                        ' the finish point.
                        If nsteptaskcode = 11 Then
                            finishsymbolindex = symbolindex
                            irowtype = symbolindex
                        End If
                    Next
                End If
            Catch ex As Exception
                Logerrormessage("E2", "DoSuccessors")
                GoTo finis
            End Try
            Try
                ' If the successor count array was never allocated, every block skips the task,
                ' and in effect the whole loop draws nothing.
                If nsuccessors Is Nothing Then Continue For
                ' Slot j is used only when nsuccessors(itask) is at least j. The same test, with a
                ' rising threshold, guards slots 2 to 5 below.
                If nsuccessors(itask) > 0 Then
                    'This task has successor 1
                    j = 1
                    successortask = TargetTask(itask, j, ObjMilestones)
                    ' A negative target skips only this slot; control goes on to the next slot's
                    ' block.
                    If successortask < 0 Then GoTo doendprecedessors

                    irowlast2 = 2
                    irowlast = 1

                    ' Each slot's scan records the last symbol with code 1 or 3 in irowlast and
                    ' the last with code 2 or 4 in irowlast2. The defaults are 1 and 2 when no
                    ' such symbol exists.
                    ntargettasksymbols = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(successortask), 0)

                    If ntargettasksymbols > 0 Then
                        'find out row, have to be careful not to use the new task's would be connector startsymbol eg: 1-1
                        newstartsymbolindex = GetStartSymbolIndex(successortask, ntargettasksymbols, ObjMilestones)
                        newfinishsymbolindex = GetFinishSymbolIndex(successortask, ntargettasksymbols, ObjMilestones)

                        For symbolindex = 1 To ntargettasksymbols
                            symboltype = ObjMilestones.getsymbolproperty(successortask, symbolindex, "Date")
                            nsteptaskcode = SmartStringToInt(ObjMilestones.getsymbolproperty(successortask, symbolindex, "SymbolType"), 1)
                            If nsteptaskcode = 3 Or nsteptaskcode = 1 Then
                                irowlast = symbolindex
                            End If
                            If nsteptaskcode = 4 Or nsteptaskcode = 2 Then
                                irowlast2 = symbolindex
                            End If
                        Next
                    End If
                    j = 1
                    ' The slot number j tells the callee which successor entry of itask it is
                    ' drawing. The link type comes from successor1type, and each later slot reads
                    ' its own array.
                    AddVerticalConnector(itask, j, successor1type(itask), successortask, ObjMilestones)


                End If

            Catch ex As Exception
                Logerrormessage("E3", "DoSuccessors")
                GoTo finis
            End Try
' This label and the ones below are jump targets, so a missing target in one slot falls through to
' the next slot rather than ending the task.
doendprecedessors:
            Try
                If nsuccessors Is Nothing Then Continue For
                ' The second slot follows the same steps as the first but without the start and
                ' finish lookups.
                If (nsuccessors(itask)) > 1 Then
                    j = 2
                    successortask = TargetTask(itask, j, ObjMilestones)
                    If successortask < 0 Then
                        GoTo donppredessors
                    End If
                    irowlast = 1
                    irowlast2 = 2
                    ' irowlast and irowlast2 are reset before the scan in slots 2 and 3 only.
                    ntargettasksymbols = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(successortask), 1)
                    If ntargettasksymbols > 0 Then

                        For symbolindex = 1 To ntargettasksymbols
                            symboltype = ObjMilestones.getsymbolproperty(successortask, symbolindex, "Date")
                            nsteptaskcode = SmartStringToInt(ObjMilestones.getsymbolproperty(successortask, symbolindex, "SymbolType"), 1)
                            If nsteptaskcode = 3 Or nsteptaskcode = 1 Then
                                irowlast = symbolindex
                            End If
                            If nsteptaskcode = 4 Or nsteptaskcode = 2 Then
                                irowlast2 = symbolindex
                            End If
                        Next
                    End If
                    j = 2
                    AddVerticalConnector(itask, j, successor2type(itask), successortask, ObjMilestones)
                End If
            Catch ex As Exception
                Logerrormessage("E5", "DoSuccessors")
                GoTo finis
            End Try

donppredessors:
            Try
                If nsuccessors Is Nothing Then Continue For
                ' The third slot applies when the task has at least three successors.
                If (nsuccessors(itask)) > 2 Then
                    j = 3
                    successortask = TargetTask(itask, j, ObjMilestones)
                    If successortask < 0 Then
                        GoTo dofourpredessors
                    End If
                    irowlast = 1
                    irowlast2 = 2
                    ntargettasksymbols = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(successortask), 1)
                    If ntargettasksymbols > 0 Then
                        For symbolindex = 1 To ntargettasksymbols
                            symboltype = ObjMilestones.getsymbolproperty(successortask, symbolindex, "Date")
                            nsteptaskcode = SmartStringToInt(ObjMilestones.getsymbolproperty(successortask, symbolindex, "SymbolType"), 1)
                            If nsteptaskcode = 3 Or nsteptaskcode = 1 Then
                                irowlast = symbolindex
                            End If
                            If nsteptaskcode = 4 Or nsteptaskcode = 2 Then
                                irowlast2 = symbolindex
                            End If
                        Next
                    End If
                    j = 3
                    AddVerticalConnector(itask, j, successor3type(itask), successortask, ObjMilestones)
                End If
            Catch ex As Exception
                Logerrormessage("E6", "DoSuccessors")
                GoTo finis
            End Try

dofourpredessors:
            Try
                If nsuccessors Is Nothing Then Continue For
                If (nsuccessors(itask)) > 3 Then
                    j = 4
                    successortask = TargetTask(itask, j, ObjMilestones)
                    If successortask < 0 Then
                        GoTo doendpredessors
                    End If
                    ' Slots 4 and 5 do not reset irowlast and irowlast2. When the target has no
                    ' matching symbols, they keep the values left by the previous slot.
                    ntargettasksymbols = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(successortask), 1)
                    If ntargettasksymbols > 0 Then
                        For symbolindex = 1 To ntargettasksymbols
                            symboltype = ObjMilestones.getsymbolproperty(successortask, symbolindex, "Date")
                            nsteptaskcode = SmartStringToInt(ObjMilestones.getsymbolproperty(successortask, symbolindex, "SymbolType"), 1)
                            If nsteptaskcode = 3 Or nsteptaskcode = 1 Then
                                irowlast = symbolindex
                            End If
                            If nsteptaskcode = 4 Or nsteptaskcode = 2 Then
                                irowlast2 = symbolindex
                            End If
                        Next
                    End If
                    j = 4
                    AddVerticalConnector(itask, j, successor4type(itask), successortask, ObjMilestones)
                End If
            Catch ex As Exception
                Logerrormessage("E7", "DoSuccessors")
                GoTo finis
            End Try

doendpredessors:

            Try
                If nsuccessors Is Nothing Then Continue For
                ' The fifth slot is the highest one handled; any successors beyond five are not
                ' drawn.
                If (nsuccessors(itask)) > 4 Then
                    j = 5
                    successortask = TargetTask(itask, j, ObjMilestones)
                    If successortask < 0 Then
                        ' Here a missing target ends the task's processing, since no slot follows.
                        Continue For
                    End If
                    ntargettasksymbols = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(successortask), 1)
                    If ntargettasksymbols > 0 Then
                        For symbolindex = 1 To ntargettasksymbols
                            symboltype = ObjMilestones.getsymbolproperty(successortask, symbolindex, "Date")
                            nsteptaskcode = SmartStringToInt(ObjMilestones.getsymbolproperty(successortask, symbolindex, "SymbolType"), 1)
                            If nsteptaskcode = 3 Or nsteptaskcode = 1 Then
                                irowlast = symbolindex
                            End If
                            If nsteptaskcode = 4 Or nsteptaskcode = 2 Then
                                irowlast2 = symbolindex
                            End If
                        Next
                    End If

                    j = 5
                    AddVerticalConnector(itask, j, successor5type(itask), successortask, ObjMilestones)
                End If
            Catch ex As Exception
                Logerrormessage("E8", "DoSuccessors")
                GoTo finis
            End Try

        Next itask
' Both the normal end and every error path meet here and mark the error text as finished.
finis:
        MPCMain.errortext = "finish"
        ' Because the parameter is passed ByVal, this clears only the local reference; the
        ' caller's chart object is left untouched.
        ObjMilestones = Nothing
    End Sub


End Module
