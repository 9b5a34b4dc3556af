' Places one chart symbol for each Microsoft Project task, grouping tasks into chart rows by the
' text of a configurable code field. The names of the fields that supply the code, level offset,
' symbol type, colour, line thickness, arrow, justification, text and note are read from registry
' settings, and module-level variables hold them for the rest of the run. A first pass over the
' tasks collects the distinct row names and writes each one to column 1 of the chart. A second
' pass looks up each task's code with Getrowindex and adds a symbol at the task's finish date on
' that row. When enabled, each row holding two or more symbols is then sorted and given a
' horizontal connector.
Partial Module MPCCodedSummary

    ''' <summary>
    ''' ObjMilestones is late bound, so each chart call is resolved at run time. The tasks are taken
    ''' from the tasks collection, not from ObjProject.
    ''' </summary>
    Public Sub PutOutTasksCodedSymbols(ObjProject As Microsoft.Office.Interop.MSProject.Project, ObjMilestones As Object)
        FNname = "PutOutTasksCodedSymbols"
        ' prep and call generic routine to put codes summary symbols
        Dim objTasks As Microsoft.Office.Interop.MSProject.Tasks
        Dim ObjTask As Microsoft.Office.Interop.MSProject.Task
        Dim TaskName As String
        Dim Precedessors As String
        Dim NewUniqueID As String
        Dim LineThickesspercent As Double
        Dim ii As Integer
        Dim VBB As Integer
        Dim LineNumber As Integer
        Dim RowName As String
        Dim RowIndex As Integer
        Dim rows() As String
        Dim Maxrows As Integer
        Dim Offset As Integer
        Dim OffsetText As String
        Dim NumberOfBarsInLine As Integer
        Dim OffsetIntegerForLevelText As Integer
        Dim ThisCode As String
        Dim FinishSymbolText As String
        Dim CodeAsString As String
        Dim TheStartSymbolTextLine1 As String
        Dim TaskFieldValue As String
        Dim SymbolTagString As String
        Dim BaselineTagString As String
        Dim SymbolColor As Integer
        Dim SymbolArrow As Integer
        Dim SymbolHorzJustificationNumber As Integer
        Dim VertConnectorToTaskType As Integer
        Dim NumberOfLinesWithSymbols As Integer
        Dim NumberOfSymbolsOnRow As Integer

        ' A field name of "none" in any of these settings turns off the matching per-task read
        ' further down.
        FinishSymbolNoteField = Getregistrysetting("FinishSymbolNote", "name")
        CodeFieldforDynamicRollup = Getregistrysetting("CodeFieldforDynamicRollup", "text1")

        codedsymbolsDropDown2 = Getregistrysetting("codedsymbolsDropDown2", "none")
        codedsymbolsDropDown3 = Getregistrysetting("codedsymbolsDropDown3", "none")
        codedsymbolsDropDown4 = Getregistrysetting("codedsymbolsDropDown4", "none")
        codedsymbolsDropDown5 = Getregistrysetting("codedsymbolsDropDown5", "none")
        codedsymbolsDropDown6 = Getregistrysetting("codedsymbolsDropDown6", "none")
        codedsymbolsDropDown7 = Getregistrysetting("codedsymbolsDropDown7", "none")
        codedsymbolscolumnheading = Getregistrysetting("codedsymbolscolumnheading", "none")
        codedsymbolsShowBar = Getregistrysettinginteger("codedsymbolsShowBar", 0)
        StartSymbolTextLine1 = Getregistrysetting("StartSymbolTextLine1", "none")

        With ObjMilestones
            Try
                ' Layout defaults are applied only when WhichMain is not "customtemplate", so a
                ' custom template keeps its own gridlines, text positions and levels. A failure
                ' here is logged as "1" and processing continues.
                If WhichMain <> "customtemplate" Then
                    .setschedulegridlinesandshades(0, 18, 0, -1, 0, 0, 0)
                    .setschedulegridlinesandshades(1, 18, 0, -1, 0, 0, 0)
                    .setschedulegridlinesandshades(2, 18, 0, -1, 0, 0, 0)

                    For ii = 1 To 16
                        .settoolboxsymbolproperty(ii, "DatePosition", 13)
                    Next ii
                    .settoolboxsymbolproperty(1, "TextPosition", 2)
                    .settoolboxsymbolproperty(2, "TextPosition", 4)
                    .settoolboxsymbolproperty(3, "TextPosition", 5)
                    .settoolboxsymbolproperty(4, "TextPosition", 6)
                    .settoolboxsymbolproperty(5, "TextPosition", 7)
                    .settoolboxsymbolproperty(6, "TextPosition", 9)
                    .settoolboxsymbolproperty(1, "VerticalLevel", 0)
                    .settoolboxsymbolproperty(2, "VerticalLevel", 1)
                    .settoolboxsymbolproperty(3, "VerticalLevel", 2)
                    .setfontsize(2, 8)
                End If
            Catch ex As Exception
                Logerrormessage("1", "PutOutTasksCodedSymbols")
            End Try

            ' The field used for symbol text is taken from FinishSymbolTextLine1 after
            ' FixedUpText, replacing the value read into StartSymbolTextLine1 from the registry
            ' above.
            StartSymbolTextLine1 = FixedUpText(FinishSymbolTextLine1)

            ' Define objtasks object
            objTasks = tasks
            currenttask = 0

            ' rows is used from index 1: slot 0 is never filled, so names live in rows(1) to
            ' rows(Maxrows) and Maxrows doubles as the row count.
            ReDim Preserve rows(1)
            Maxrows = 0

            For Each ObjTask In objTasks
                ' Loop through tasks
                If ObjTask Is Nothing Then
                Else

                    If Checkforescapekey(ObjProject, ObjMilestones) Then Exit Sub
                    RowName = GetTaskValue(ObjTask, CodeFieldforDynamicRollup, ObjProject, ObjMilestones)
                    ' The comparison with three spaces rejects empty names and names of one to
                    ' three spaces. "NA" and "na" mark tasks that belong to no row.
                    If RowName > "   " And RowName <> "NA" And RowName <> "na" Then
                        Try
                            ' Linear search for an existing row; on a match the GoTo leaves the
                            ' Try and skips adding a row. For example, codes A, B, A give
                            ' rows(1)="A", rows(2)="B" and Maxrows=2, and the third task finds
                            ' index 1.
                            If Maxrows > 0 Then
                                For VBB = 0 To Maxrows
                                    If RowName = rows(VBB) Then
                                        RowIndex = VBB
                                        GoTo RowFound
                                    End If
                                Next VBB
                            End If
                            ' A new name gets the next row number and is written to column 1 of
                            ' that chart row, so chart rows follow the order in which codes first
                            ' appear in the task list.
                            Maxrows = Maxrows + 1
                            RowIndex = Maxrows
                            ReDim Preserve rows(Maxrows + 1)
                            .putcell(Maxrows, 1, RowName)
                            rows(Maxrows) = RowName
                        Catch ex As Exception
                            Logerrormessage("2", "PutOutTasksCodedSymbols")
                        End Try
                    End If
                End If
RowFound:
            Next ObjTask

            ' Quick exit if no bars exist!
            CodeAsString = "The Microsoft Project File does not include any row names.  Please review the Coded Symbols details within the Working with Other Applications section of the Milestones Help file. "
            ' No usable code on any task means there is nowhere to place symbols, so the user is
            ' told and CleanupAndEnd is called.
            If Maxrows < 1 Then
                .displaymessagebox(CodeAsString)
                CleanupAndEnd(ObjProject, ObjMilestones)
            End If

            ' Second pass: each per-task value is read and clamped, with out-of-range values
            ' replaced by a fixed default. For example, a colour of 25 becomes 18, a symbol type
            ' of 0 becomes 1, and a level offset of 7 becomes 0.
            For Each ObjTask In objTasks
                ' Loop through tasks
                If ObjTask Is Nothing Then
                Else

                    If Checkforescapekey(ObjProject, ObjMilestones) Then Exit Sub
                    Try
                        ThisCode = GetTaskValue(ObjTask, CodeFieldforDynamicRollup, ObjProject, ObjMilestones)
                        OffsetIntegerForLevelText = GetTaskValue(ObjTask, codedsymbolsDropDown2, ObjProject, ObjMilestones)
                        If OffsetIntegerForLevelText < -5 Or OffsetIntegerForLevelText > 5 Then OffsetIntegerForLevelText = 0
                        Symboltype = GetTaskValue(ObjTask, codedsymbolsDropDown3, ObjProject, ObjMilestones)
                        If Symboltype < 1 Or Symboltype > 64 Then Symboltype = 1
                        SymbolColor = GetTaskValue(ObjTask, codedsymbolsDropDown4, ObjProject, ObjMilestones)
                        If SymbolColor < 0 Or SymbolColor > 18 Then SymbolColor = 18
                        ' When a field is "none" its variable is not reset, so it keeps the
                        ' previous task's value, or zero for the first task.
                        If codedsymbolsDropDown5 <> "none" Then
                            LineThickesspercent = GetTaskValue(ObjTask, codedsymbolsDropDown5, ObjProject, ObjMilestones)
                            If LineThickesspercent < 0.25 Or LineThickesspercent > 5 Then LineThickesspercent = 1
                        End If
                        If codedsymbolsDropDown6 <> "none" Then
                            SymbolArrow = GetTaskValue(ObjTask, codedsymbolsDropDown6, ObjProject, ObjMilestones)
                            If SymbolArrow < 1 Or SymbolArrow > 13 Then SymbolArrow = -1
                        End If
                        If codedsymbolsDropDown7 <> "none" Then
                            SymbolHorzJustificationNumber = GetTaskValue(ObjTask, codedsymbolsDropDown7, ObjProject, ObjMilestones)
                            If SymbolHorzJustificationNumber < 1 Or SymbolHorzJustificationNumber > 13 Then SymbolHorzJustificationNumber = -1
                        End If
                        FinishSymbolText = ""
                        If StartSymbolTextLine1 <> "none" Then
                            ' FinishSymbolText and TheStartSymbolTextLine1 are read from the same
                            ' field.
                            FinishSymbolText = GetTaskValue(ObjTask, StartSymbolTextLine1, ObjProject, ObjMilestones)
                            TheStartSymbolTextLine1 = GetTaskValue(ObjTask, StartSymbolTextLine1, ObjProject, ObjMilestones)
                        End If
                        FinishSymbolNoteString = ""
                        If FinishSymbolNoteField <> "none" Then
                            FinishSymbolNoteString = GetTaskValue(ObjTask, FinishSymbolNoteField, ObjProject, ObjMilestones)
                        End If

                        ' get row index for this code
                        RowIndex = Getrowindex(ThisCode, rows, Maxrows)
                        If RowIndex < 1 Then GoTo NextTask

                        ' bcanceltasks jumps past the loop, so no more tasks get symbols, but the
                        ' connector step below still runs.
                        If bcanceltasks Then GoTo CanceltasksSelected
                        ' VertConnectorToTaskType is read from the same field as the level offset.
                        If codedsymbolsDropDown2 <> "none" Then
                            VertConnectorToTaskType = GetTaskValue(ObjTask, codedsymbolsDropDown2, ObjProject, ObjMilestones)
                        End If
                        Offset = 12
                        nMinute = 0
                        ' Get details
                        NewUniqueID = ObjTask.UniqueID
                        ' projectrefreshvariable names the task field whose value feeds both tag
                        ' strings. One tag is for the finish symbol with its text and note fields;
                        ' the other is for baseline finish with none of them.
                        OffsetText = FixedUpText(projectrefreshvariable)
                        TaskFieldValue = GetTaskValue(ObjTask, OffsetText, ObjProject, ObjMilestones)
                        SymbolTagString = GetSymbolTagString(TaskFieldValue, "finish", StartSymbolTextLine1, "", "", FinishSymbolNoteField)
                        BaselineTagString = GetSymbolTagString(TaskFieldValue, "baselinefinish", "none", "none", "none", "none")
                        TaskName = ObjTask.UniqueIDSuccessors
                        If TaskName <> "" Then
                            Precedessors = "test," & TaskName
                        Else
                            Precedessors = NewUniqueID
                        End If
                        ' A row that already holds more than 498 symbols takes no more. A count
                        ' the chart returns that cannot be read as a number falls back to 0.
                        NumberOfSymbolsOnRow = SmartStringToInt(.GetNumberOfSymbolsInLine(RowIndex), 0)
                        If NumberOfSymbolsOnRow > 498 Then GoTo NextTask
                        If RowIndex > 0 Then
                            If OffsetIntegerForLevelText < -5 Or OffsetIntegerForLevelText > 5 Then
                                OffsetIntegerForLevelText = 0
                            End If

                            ' The symbol is placed at the task's finish date. Setsymprops then
                            ' applies justification, arrow, thickness, level offset, type and RGB
                            ' colour to the row, and the note goes to whichever symbol is last on
                            ' that row.
                            .AddSymbol(RowIndex, FormatTheDateStringShort(ObjMilestones, CDate(ObjTask.Finish)), Symboltype, 0, 0, 0, 0, 0, Offset, nMinute, FinishSymbolText, "", "", SymbolTagString)
                            Setsymprops(RowIndex, SymbolHorzJustificationNumber, SymbolArrow, LineThickesspercent, OffsetIntegerForLevelText, Symboltype, Getrgbcolor(SymbolColor, ObjProject, ObjMilestones), ObjProject, ObjMilestones)
                            AddNoteToLastSymbolOnRow(ObjMilestones, RowIndex, FinishSymbolNoteString)
                        End If
                    Catch ex As Exception
                        Logerrormessage("3", "PutOutTasksCodedSymbols")
                    End Try
                End If
NextTask:
            Next ObjTask
CanceltasksSelected:

            ' Add the connectors in where these are needed.  On the last occasion only one symbol is left on a line all connectors are to be removed
            If codedsymbolsShowBar = 1 Then
                NumberOfLinesWithSymbols = SmartStringToInt(.getnumberoflines, 1)
                If NumberOfLinesWithSymbols < 1 Then GoTo AllcodedSymbolsEnded
                For LineNumber = 1 To NumberOfLinesWithSymbols
                    Try
                        ' If there are two or more symbols add a connector each time a new symbol is added
                        .sortsymbols(LineNumber)
                        NumberOfBarsInLine = SmartStringToInt(.getnumberofsymbolsinline(LineNumber), 1)
                        If NumberOfBarsInLine < 2 Then
                            GoTo nextlinenumber
                        End If
                        ' HorizontalConnection is set to the line's symbol count; for example, a
                        ' line with 4 symbols gets 4.
                        .setsymbolproperty(LineNumber, 1, "HorizontalConnectorType", 1)
                        If NumberOfBarsInLine > 1 Then
                            .setsymbolproperty(LineNumber, 1, "HorizontalConnection", NumberOfBarsInLine)
                        End If
                    Catch ex As Exception
                        Logerrormessage("4", "PutOutTasksCodedSymbols")
                    End Try
nextlinenumber:
                Next LineNumber
            End If
AllcodedSymbolsEnded:
        End With
    End Sub
    ''' <summary>
    ''' Returns the position of the first entry in rownames(1) to rownames(nrownames) equal to
    ''' RowName, skipping index 0. It returns 0 when nrownames is below 1, when nothing matches, or
    ''' when an error is logged as "E1". The ByRef arguments are only read.
    ''' </summary>
    Public Function Getrowindex(ByRef RowName As String, ByRef rownames() As String, ByRef nrownames As Integer) As Integer

        FNname = "getrowindex"
        Getrowindex = 0
        Try
            If nrownames < 1 Then
                Getrowindex = 0
                Exit Function
            End If
            Dim ii As Integer
            For ii = 1 To nrownames
                If RowName = rownames(ii) Then
                    Getrowindex = ii
                    Exit Function
                End If
            Next ii
        Catch ex As Exception
            Logerrormessage("E1", "getrowindex")
        End Try

    End Function

End Module
