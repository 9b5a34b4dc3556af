''' <summary>
''' Builds three kinds of milestone chart on the ObjMilestones chart object from the Microsoft
''' Project task list: a timeline with finish symbols seven to a row, a scatter with one row per
''' outline level, and a summary view with one row per summary task carrying its children's finish
''' symbols. The timeline and scatter routines add a symbol with AddSymbol and then style the newest
''' symbol on the row. To find that symbol they read the row's symbol count back, so the count
''' doubles as the new symbol's index. Symbols that must be found again later, for colour or date
''' display, are looked up by their tag string instead. The timeline and scatter builds end with a
''' sizing pass that resizes symbols and sets lines per page from the schedule height. Module-level
''' fields such as TSK, nrow, tag, symtext and currentsymbol carry values between routines, so a
''' call to one routine overwrites what another left in them.
''' </summary>
Module MPCSummaryGraphs
    Dim TempFinishMinute, nchild As Integer
    Dim TempFinishHour As Integer
    ''' <summary>
    ''' Shared loop variable of all three layout routines; after a loop ends it still holds the last
    ''' task visited.
    ''' </summary>
    Dim TSK As Microsoft.Office.Interop.MSProject.Task
    Dim tempstartminute As Integer
    Dim tempstarthour As Integer
    Dim tempstart As String
    Dim numberofchildren As Integer
    Dim totalchildren As Integer
    Dim ndays As Integer
    Dim granularity As Integer
    ''' <summary>
    ''' nrow is the row counter the layout routines write. Setsymboldateshow and Setsymbolcolor take
    ''' a ByRef parameter of the same name that hides this field inside them.
    ''' </summary>
    Dim nrow, childrows As Integer
    Dim symboltype As Integer
    Dim tagstring, symtext As String
    ''' <summary>
    ''' Holds the summary task's finish tag from the moment its finish symbol is added until
    ''' Setsymboldateshow looks it up, after all the children are added.
    ''' </summary>
    Dim tag As String
    ''' <summary>
    ''' Set by TasksComboSummary to 1..18 in turn per child; after a build it holds the colour index
    ''' of the last child coloured.
    ''' </summary>
    Public currentcolor As Integer
    Dim texttag As String
    Dim realnumberofchildren As Integer
    Dim symtextposnew As Integer
    Dim uniqueidstring As String
    Dim symtag As String
    ''' <summary>
    ''' Not assigned directly here. PutOutSymbolText and PutOutSymbolText2 fill it through their
    ''' ByRef count parameter with the index of the last symbol on the row, and the scatter routine
    ''' then uses it for the percent override.
    ''' </summary>
    Dim currentsymbol As Integer
    ''' <summary>
    ''' Returns 20 days past the latest symbol date on the row, or ProjectStartDate unpadded if no
    ''' symbol is later. Example: project start 1 March with one symbol on 1 March gives a DateDiff
    ''' of 0, not below zero, so 1 March comes back as is. Any error from the chart object is
    ''' swallowed and the value found so far is returned.
    ''' </summary>
    Public Function Getrowlastdate(ByVal rownumber As Integer, ByVal ObjMilestones As Object) As Date
        Dim tempdate2, lastdate, latestraw As Date
        Dim numsymbols, isymbol As Integer
        ' Both start at the project start, so symbols dated on or before it never become the
        ' latest.
        lastdate = ProjectStartDate
        latestraw = ProjectStartDate
        Try
            numsymbols = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(rownumber), 1)
            If numsymbols > 0 Then
                For isymbol = 1 To numsymbols
                    tempdate2 = ObjMilestones.getsymbolproperty(rownumber, isymbol, "date")
                    ' DateDiff below zero means tempdate2 is after latestraw. Later symbols are
                    ' compared with the unpadded latest date, so symbols on 1 and 10 March give
                    ' 30 March.
                    If DateDiff("d", tempdate2, latestraw) < 0 Then
                        latestraw = tempdate2
                        lastdate = DateAdd("d", 20, tempdate2)
                    End If
                Next

            End If
        Catch ex As Exception
        End Try
        Return lastdate
    End Function
    ''' <summary>
    ''' Converts a one-based level 1..11 to the zero-based verticallevel 0..10, so level 4 is
    ''' written as 3. Any other value, such as 0 or 12, is written unchanged. The symbol is
    ''' addressed by row and position exactly as given, with no bounds check.
    ''' </summary>
    Sub Setsymbollevel(ByVal milesrow As Integer, ByVal symbolcount As Integer, ByVal symbollevel As Integer, ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Select Case symbollevel
            Case 1
                symbollevel = 0
            Case 2
                symbollevel = 1
            Case 3
                symbollevel = 2
            Case 4
                symbollevel = 3
            Case 5
                symbollevel = 4
            Case 6
                symbollevel = 5
            Case 7
                symbollevel = 6
            Case 8
                symbollevel = 7
            Case 9
                symbollevel = 8
            Case 10
                symbollevel = 9
            Case 11
                symbollevel = 10
        End Select
        ObjMilestones.Setsymbolproperty(milesrow, symbolcount, "verticallevel", symbollevel)

    End Sub
    ''' <summary>
    ''' Sizing pass run after the timeline layout. It sets every symbol on every line to size 0.7,
    ''' then derives lines per page from the schedule height. rowheight is ByRef, so a caller
    ''' passing a variable of 0 or less gets it back as 0.5.
    ''' </summary>
    Public Sub Dosymbolsizeslppanddates(ByRef rowheight As Double, ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Dim contentheight As Double
        Dim newlines, maxline As Integer
        Dim nSymbols, thisline, symboloffset As Integer
        FNname = "dosymbolsizeslppanddates"
        ObjMilestones.setcurrentpage(1)
        ObjMilestones.SetShowLinks("On")

        ' A line count of 0 skips the loop; the same guard sits on the symbol count of each line.
        maxline = SmartStringToInt(ObjMilestones.Getnumberoflines(), 1)

        If maxline > 0 Then
            For thisline = 1 To maxline
                nSymbols = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(thisline), 1)

                If nSymbols > 0 Then
                    For symboloffset = 1 To nSymbols
                        ObjMilestones.setsymbolproperty(thisline, symboloffset, "SymbolSize", 0.7)
                    Next
                End If
            Next
        End If
        ' Example: a schedule height of 10 with row height 0.5 gives 10 / 0.5 = 20 lines per page.
        contentheight = Smartstringtodouble(CStr(ObjMilestones.getscheduleheight()))
        ' A zero row height would divide by zero on the next lines, and a negative one would give
        ' a negative count; both fall back to 0.5.
        If rowheight <= 0 Then
            rowheight = 0.5
        End If
        newlines = SmarterC1INT(contentheight / rowheight)
        ' For the custom template the chart's own lines-per-page is left as it is, but the
        ' LinesPerPage global below is still updated.
        If WhichMain <> "customtemplate" Then
            ' This passes the newly computed count. It is stored in LinesPerPage on the next line.
            ObjMilestones.setlinesperpage(newlines)
        End If
        LinesPerPage = newlines
        ObjMilestones.setglobalsymbolsize(0.5)
        maxline = SmartStringToInt(ObjMilestones.Getnumberoflines(), 1)
    End Sub
    ''' <summary>
    ''' Same sizing pass as Dosymbolsizeslppanddates, used for the scatter layout. It differs in two
    ''' ways: links are switched off, and the line count is not read again at the end.
    ''' </summary>
    Public Sub DosymbolsizeslppanddatesScatter(ByRef rowheight As Double, ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Dim contentheight As Double
        Dim newlines, maxline As Integer
        Dim nSymbols, thisline, symboloffset As Integer
        FNname = "dosymbolsizeslppanddatesScatter"
        ObjMilestones.setcurrentpage(1)
        ObjMilestones.SetShowLinks("off")

        maxline = SmartStringToInt(ObjMilestones.Getnumberoflines(), 1)

        If maxline > 0 Then
            For thisline = 1 To maxline
                nSymbols = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(thisline), 1)

                If nSymbols > 0 Then
                    For symboloffset = 1 To nSymbols
                        ObjMilestones.setsymbolproperty(thisline, symboloffset, "SymbolSize", 0.7)
                    Next
                End If
            Next
        End If
        contentheight = Smartstringtodouble(CStr(ObjMilestones.getscheduleheight()))
        If rowheight <= 0 Then
            rowheight = 0.5
        End If
        newlines = SmarterC1INT(contentheight / rowheight)
        If WhichMain <> "customtemplate" Then
            ObjMilestones.setlinesperpage(newlines)
        End If
        LinesPerPage = newlines
        ObjMilestones.setglobalsymbolsize(0.5)

    End Sub

    Public Sub PutOutSymbolText(ByRef milesrow As Integer, ByRef symbolsontaskline As Integer, ByRef symtext As String, ByRef symtextpos As Integer, ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        FNname = "putoutSymbolText"
        errortext = "start"
        symtextposnew = symtextpos
        ' With ShowUniqueIDOnsummary2 = 0 the six positions fold to two: odd positions become 2
        ' and even ones become 1, so the scatter's cycle 1..6 gives 2,1,2,1,2,1. Any other flag
        ' value keeps symtextpos as given.
        If ShowUniqueIDOnsummary2 = 0 Then
            Select Case symtextpos
                Case 1
                    symtextposnew = 2
                Case 2
                    symtextposnew = 1
                Case 3
                    symtextposnew = 2
                Case 4
                    symtextposnew = 1
                Case 5
                    symtextposnew = 2
                Case 6
                    symtextposnew = 1
            End Select
        End If
        Try
            symbolsontaskline = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(milesrow), 1)
            Select Case symtextposnew
                Case 1
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", "", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", "", 3)
                Case 2
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 1)
                Case 3
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", "   ", 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", "   ", 3)
                Case 4
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", "   ", 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", "  ", 3)
                Case 5
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", "   ", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", "   ", 3)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 1)
                Case 6
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", "   ", 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", "   ", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 3)
            End Select

        Catch ex1 As Exception
            ' Any failure in the chart calls is logged with code E1 and the method returns
            ' normally, so the caller goes on to its next task.
            Logerrormessage("E1", "putoutSymbolText")
        End Try
    End Sub
    ''' <summary>
    ''' Styles the row's last symbol by its place on the row: the symbol count picks one of twelve
    ''' fixed styles of type, vertical level and text position. symtextpos is copied into
    ''' symtextposnew but takes no part in the choice. Labels near the project edges are moved.
    ''' spanstructure is a tenth of totalspan, and a symbol closer than that to the start, or to the
    ''' end in cases 5, 6, 7 and 12, gets another text position.
    ''' </summary>
    Public Sub PutOutSymbolText2(ByRef milesrow As Integer, ByRef symbolsontaskline As Integer, ByRef symtext As String, ByRef symtextpos As Integer, ByRef startoffset As Integer, ByRef endoffset As Integer, ByRef totalspan As Integer, ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        FNname = "putoutSymbolText2"
        errortext = "start"
        symtextposnew = symtextpos
        Dim spanstructure As Integer
        ' Example: a 200-day project gives spanstructure 20. A finish 15 days after the project
        ' start has startoffset 15 < 20, so case 1 changes its text position from 5 to 7.
        spanstructure = SmarterC1INT(totalspan / 10)
        Try
            symbolsontaskline = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(milesrow), 1)
            ' Counts above 12, the last styled case, become 12, and that clamped value is both the
            ' symbol index written to and the value returned to the caller through ByRef.
            If symbolsontaskline > 12 Then
                symbolsontaskline = 12
            End If
            ' Cases 1 to 7 give vertical levels 2, 1, 0, 2, 1, 0, 2, so seven symbols on one
            ' timeline row stack their labels on three levels in turn. A count of 0 or below
            ' matches no case and nothing is styled.
            Select Case symbolsontaskline
                Case 1
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "verticallevel", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 5)
                    ' A totalspan of 0 or less skips the edge check and keeps the default
                    ' position; 0 happens when the project starts and finishes on the same day.
                    If totalspan > 0 Then
                        If startoffset < spanstructure Then
                            ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 7)
                        End If

                    End If

                Case 2
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "verticallevel", 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 4)
                    If totalspan > 0 Then
                        If startoffset < spanstructure Then
                            ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 7)
                        End If

                    End If
                Case 3
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "verticallevel", 0)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 4)
                    If totalspan > 0 Then
                        If startoffset < spanstructure Then
                            ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 7)
                        End If

                    End If
                Case 4
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "verticallevel", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 9)
                    If totalspan > 0 Then
                        If startoffset < spanstructure Then
                            ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 7)
                        End If

                    End If
                ' Cases 5, 6, 7 and 12 start at position 7 and test endoffset instead of
                ' startoffset. They move to 4, or to 9 in case 6, when the finish lies within a
                ' tenth of the span from the project end.
                Case 5
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "verticallevel", 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 7)
                    If totalspan > 0 Then
                        If endoffset < spanstructure Then
                            ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 4)
                        End If
                    End If
                Case 6
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "verticallevel", 0)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 7)
                    If totalspan > 0 Then
                        If endoffset < spanstructure Then
                            ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 9)
                        End If
                    End If
                Case 7
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "verticallevel", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 7)
                    If totalspan > 0 Then
                        If endoffset < spanstructure Then
                            ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 4)
                        End If
                    End If
                ' Case 8 is the one start-edge case that moves its label to position 3 rather than
                ' 7.
                Case 8
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "verticallevel", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 5)
                    If totalspan > 0 Then
                        If startoffset < spanstructure Then
                            ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 3)
                        End If

                    End If
                Case 9
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "verticallevel", 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 3)
                    If totalspan > 0 Then
                        If startoffset < spanstructure Then
                            ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 7)
                        End If

                    End If
                Case 10
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "verticallevel", 0)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 4)
                    If totalspan > 0 Then
                        If startoffset < spanstructure Then
                            ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 7)
                        End If

                    End If
                Case 11
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "verticallevel", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 4)
                    If totalspan > 0 Then
                        If startoffset < spanstructure Then
                            ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 7)
                        End If

                    End If
                Case 12
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolType", 2)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "verticallevel", 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolText", symtext, 1)
                    ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 7)
                    If totalspan > 0 Then
                        If endoffset < spanstructure Then
                            ObjMilestones.setsymbolproperty(milesrow, symbolsontaskline, "SymbolTextposition", 4)
                        End If
                    End If
            End Select

        Catch ex1 As Exception
            ' When a call fails partway, the symbol keeps the properties already written; the
            ' caller's loop carries on.
            Logerrormessage("E1", "putoutSymbolText2")
        End Try
    End Sub
    ''' <summary>
    ''' Finds the first symbol on row nrow whose SymbolTag equals tag exactly, then sets its date
    ''' position to 3 and its text position to 2. Later symbols with the same tag are left alone. An
    ''' empty tag, or a row without symbols, returns with no change. The log line uses the module
    ''' field symtext, not the tag.
    ''' </summary>
    Public Sub Setsymboldateshow(ByRef nrow As Integer, ByRef tag As String, ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Logthis("1 - set symbol date show" & symtext, "setsymboldateshow", ObjMilestones)
        Dim nSymbols, j As Integer
        If tag = "" Then Exit Sub
        FNname = "setsymboldateshow"

        nSymbols = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(nrow), 1)
        If nSymbols < 1 Then
            Exit Sub
        End If

        For j = 1 To nSymbols
            symtag = ObjMilestones.getsymbolproperty(nrow, j, "SymbolTag")
            If symtag = tag Then
                ObjMilestones.setsymbolproperty(nrow, j, "symboldateposition", 3)
                ObjMilestones.setsymbolproperty(nrow, j, "SymbolTextposition", 2)
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes one comma-separated tag to both the schedule tag and the expanded schedule tag. Its
    ''' fields are Refreshable, two numeric fields, then the major type, template name, Project
    ''' version, rollup code field and refresh field. nnn and reclength are new locals that are
    ''' never set, so the two numeric fields are always 0. A value that contains a comma adds fields
    ''' and shifts every later field for anything that splits the tag on commas.
    ''' </summary>
    Sub Tagthescheduledynamicrollup(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Dim tagstring As String
        Dim nnn As Integer
        Dim reclength As Integer
        FNname = "tagthescheduledynamicrollup"
        tagstring = "Refreshable," & Trim(Str(nnn)) & "," & Trim(Str(reclength)) & "," & Trim(majortypestring) & "," & Trim(PTemplatename) & "," & Trim(Str(msprojectversion)) & "," & Trim(CodeFieldforDynamicRollup) & "," & Trim(projectrefreshvariable)

        ObjMilestones.setscheduletag(tagstring)
        ObjMilestones.setexpandedscheduletag(tagstring)
    End Sub
    ''' <summary>
    ''' Colours the first symbol on the row whose tag matches and whose SymbolType is above 2.
    ''' Matching symbols of type 1 or 2 are passed over and the search goes on. An empty tag or an
    ''' empty row changes nothing.
    ''' </summary>
    Sub Setsymbolcolor(ByRef nrow As Integer, ByRef tag As String, ByRef SymbolColor As Integer, ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Dim nSymbols, j As Integer
        Dim SymType As Short
        Logthis("1 - set symbol date show" & symtext, "setsymbolcolor", ObjMilestones)
        FNname = "setsymbolcolor"
        If tag = "" Then Exit Sub
        nSymbols = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(nrow), 1)
        If nSymbols < 1 Then
            Exit Sub
        End If
        For j = 1 To nSymbols
            symtag = ObjMilestones.getsymbolproperty(nrow, j, "SymbolTag")
            If symtag = tag Then
                ' Read into a Short, so a non-numeric property value throws here. There is no Try
                ' in this method, so the exception reaches the caller's Try.
                SymType = ObjMilestones.getsymbolproperty(nrow, j, "SymbolType")
                If SymType > 2 Then
                    ObjMilestones.setsymbolproperty(nrow, j, "SymbolColor", SymbolColor)
                    Exit For
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Lays the finish symbols of the kept non-summary tasks along a timeline, seven to a row in
    ''' task order. PutOutSymbolText2 styles each symbol by its place on the row and keeps the
    ''' labels of symbols near either end of the project inside the chart.
    ''' </summary>
    Public Sub PutOutTasksPresentationTimeline(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Dim ntask, totalspan, startoffset, endoffset As Integer
        FNname = "PutOutTasksPresentationTimeline"
        ' Whole project length in days, the base for the tenth-of-span edge rule in
        ' PutOutSymbolText2.
        totalspan = DateDiff("d", ProjectStartDate, ProjectFinishDate)
        For Each TSK In tasks
            If TSK Is Nothing Then Continue For
            ' Escape leaves the routine at once, so a cancelled build skips the sizing pass at the
            ' end.
            If Checkforescapekey(ObjProject, ObjMilestones) Then Exit Sub
            Try
                ' Summary tasks, inactive tasks and tasks deeper than useroutlinelevel are skipped
                ' before ntask is counted, so the rows hold only kept tasks.
                If TSK.Summary = True Or TSK.Active = False Or TSK.OutlineLevel > useroutlinelevel Then Continue For
                ' The selection filter applies only when SelectionFlag is longer than three
                ' characters.
                If Len(SelectionFlag) > 3 And Not TaskSelectFlag(TSK) Then Continue For
                ntask = ntask + 1
                ' Integer division packs seven tasks to a row: tasks 1 to 7 go to row 1, task 8 to
                ' row 2 and task 15 to row 3.
                nrow = (ntask - 1) \ 7 + 1
                uniqueidstring = GetTaskValue(TSK, projectrefreshvariable, ObjProject, ObjMilestones)
                tagstring = GetSymbolTagString(uniqueidstring, "finish", FinishSymbolTextLine1, "none", "none", FinishSymbolNoteField)
                symtext = GetSymbolNoteorText(FinishSymbolTextLine1, TSK, ObjProject, ObjMilestones)
                Setthecurrentpagefortask(nrow, ObjMilestones)
                ' The symbol must be added before PutOutSymbolText2, which styles whatever symbol
                ' is now last on the row.
                ObjMilestones.AddSymbol(nrow, FormatTheDateStringShort(ObjMilestones, TSK.Finish), 1, 0, 0, 0, 0, 0, Hour(TSK.Finish), Minute(TSK.Finish), "", "", "", tagstring)
                ' A finish outside the project dates gives a negative offset. That is below
                ' spanstructure, so the symbol counts as near that edge.
                startoffset = DateDiff("d", ProjectStartDate, TSK.Finish)
                endoffset = DateDiff("d", TSK.Finish, ProjectFinishDate)
                ' currentsymbol comes back holding the row's symbol count, capped at 12.
                PutOutSymbolText2(nrow, currentsymbol, symtext, 1, startoffset, endoffset, totalspan, ObjProject, ObjMilestones)
                AddNoteToLastSymbolOnRow(ObjMilestones, nrow, GetSymbolNoteorText(FinishSymbolNoteField, TSK, ObjProject, ObjMilestones))
                CheckEarlyLateDates(TSK.Finish)
            Catch ex As Exception
                ' A task that fails after ntask was incremented still uses up its slot on the row;
                ' the loop then moves on to the next task.
                Logerrormessage("E1", "PutOutTasksPresentationTimeline")
            End Try
            Refreshstatusform("Task: " & ntask, ObjMilestones)
        Next
        ' With a row height of 0.5, lines per page comes out at twice the schedule height.
        Dosymbolsizeslppanddates(0.5, ObjProject, ObjMilestones)
    End Sub

    ''' <summary>
    ''' Scatters the finish symbols of the kept non-summary tasks over the rows by outline level
    ''' (level 1 on row 1, level 2 on row 2 ...), each labelled by PutOutSymbolText with the start
    ''' symbol text (the Scatter Chart choice sets it to the name), its text position taken in turn
    ''' from 1 to 6 so neighbouring labels alternate.
    ''' </summary>
    Public Sub PutOutTasksScatter(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Dim ntask As Integer
        FNname = "PutOutTasksScatter"
        For Each TSK In tasks
            If TSK Is Nothing Then Continue For
            If Checkforescapekey(ObjProject, ObjMilestones) Then Exit Sub
            Try
                If TSK.Summary = True Or TSK.Active = False Or TSK.OutlineLevel > useroutlinelevel Then Continue For
                If Len(SelectionFlag) > 3 And Not TaskSelectFlag(TSK) Then Continue For
                ntask = ntask + 1
                ' The row is the outline level itself, so all level 1 tasks share row 1 and rows
                ' go as deep as the deepest kept level.
                nrow = TSK.OutlineLevel
                uniqueidstring = GetTaskValue(TSK, projectrefreshvariable, ObjProject, ObjMilestones)
                tagstring = GetSymbolTagString(uniqueidstring, "finish", StartSymbolTextLine1, "none", "none", FinishSymbolNoteField)
                symtext = GetSymbolNoteorText(StartSymbolTextLine1, TSK, ObjProject, ObjMilestones)
                Setthecurrentpagefortask(nrow, ObjMilestones)
                ObjMilestones.AddSymbol(nrow, FormatTheDateStringShort(ObjMilestones, TSK.Finish), 1, 0, 0, 0, 0, 0, Hour(TSK.Finish), Minute(TSK.Finish), "", "", "", tagstring)
                ' (ntask - 1) Mod 6 + 1 cycles through 1..6, so task 7 gets position 1 again. This
                ' call also sets currentsymbol, through ByRef, to the index of the symbol just
                ' added.
                PutOutSymbolText(nrow, currentsymbol, symtext, (ntask - 1) Mod 6 + 1, ObjProject, ObjMilestones)
                ' Depends on currentsymbol having been set by the call above. The override is
                ' written only when setpercentcompleteforindividualbars is exactly 1.
                If setpercentcompleteforindividualbars = 1 Then ObjMilestones.setsymbolproperty(nrow, currentsymbol, "Percent1Override", TSK.PercentComplete)
                AddNoteToLastSymbolOnRow(ObjMilestones, nrow, GetSymbolNoteorText(FinishSymbolNoteField, TSK, ObjProject, ObjMilestones))
                CheckEarlyLateDates(TSK.Finish)
            Catch ex As Exception
                ' A failing task is logged and skipped, but it has already been counted in ntask,
                ' so the label position cycle moves past it.
                Logerrormessage("E1", "PutOutTasksScatter")
            End Try
            Refreshstatusform("Task: " & ntask, ObjMilestones)
        Next
        ' Scatter sizing pass: the same row height of 0.5, with links off.
        DosymbolsizeslppanddatesScatter(0.5, ObjProject, ObjMilestones)
    End Sub

    ''' <summary>
    ''' One row per kept summary task down to the chosen outline level: its summary bar with the
    ''' name on the start, and on the same row the finish symbol of each of its non-summary
    ''' children, coloured in turn. The summary's finish date is shown (Setsymboldateshow).
    ''' </summary>
    Public Sub TasksComboSummary(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Dim child As Microsoft.Office.Interop.MSProject.Task
        FNname = "TasksComboSummary"
        ' An outline level below 1 becomes 20 in the shared global, so the change stays in effect
        ' after this routine.
        If useroutlinelevel < 1 Then useroutlinelevel = 20
        nrow = 0
        For Each TSK In tasks
            If TSK Is Nothing Then Continue For
            If Checkforescapekey(ObjProject, ObjMilestones) Then Exit Sub
            Try
                ' This filter is the reverse of the other two layouts: only summary tasks are
                ' kept, each on its own row.
                If TSK.Summary = False Or TSK.Active = False Or TSK.OutlineLevel > useroutlinelevel Then Continue For
                If Len(SelectionFlag) > 3 And Not TaskSelectFlag(TSK) Then Continue For
                ' nrow counts kept summary tasks. currentrow and currenttask are set to it before
                ' the column values and cell tags for that row are written.
                nrow = nrow + 1
                currentrow = nrow
                currenttask = nrow
                Setthecurrentpagefortask(nrow, ObjMilestones)
                PutOutColumnValues(TSK, nrow, ObjProject, ObjMilestones)
                Putouttaskcelltags(nrow, TSK, ObjProject, ObjMilestones)
                uniqueidstring = GetTaskValue(TSK, projectrefreshvariable, ObjProject, ObjMilestones)
                ' The finish tag is kept in the module field tag so Setsymboldateshow can find
                ' this symbol once the children have been added.
                tag = GetSymbolTagString(uniqueidstring, "finish", "none", "none", "none", "none")
                ObjMilestones.AddSymbol(nrow, FormatTheDateStringShort(ObjMilestones, TSK.Start), 1, 1, 2, 0, 0, 0, Hour(TSK.Start), Minute(TSK.Start), TSK.Name, "", "", GetSymbolTagString(uniqueidstring, "start", "none", "none", "none", "none"))
                ObjMilestones.AddSymbol(nrow, FormatTheDateStringShort(ObjMilestones, TSK.Finish), 2, 0, 0, 0, 0, 0, Hour(TSK.Finish), Minute(TSK.Finish), "", "", "", tag)
                numberofchildren = 0
                ' Children are filtered only for summary, active and selection, not for outline
                ' level. A child that is itself a summary is left out here and gets its own row if
                ' it lies within the level.
                For Each child In TSK.OutlineChildren
                    If child Is Nothing OrElse child.Summary = True OrElse child.Active = False Then Continue For
                    If Len(SelectionFlag) > 3 And Not TaskSelectFlag(child) Then Continue For
                    numberofchildren = numberofchildren + 1
                    texttag = GetSymbolTagString(GetTaskValue(child, projectrefreshvariable, ObjProject, ObjMilestones), "finish", FinishSymbolTextLine1, "none", "none", "none")
                    ObjMilestones.AddSymbol(nrow, FormatTheDateStringShort(ObjMilestones, child.Finish), 3, 0, 0, 0, 0, 0, Hour(child.Finish), Minute(child.Finish), GetSymbolNoteorText(FinishSymbolTextLine1, child, ObjProject, ObjMilestones), "", "", texttag)
                    ' The colour index runs 1..18 and wraps, so the 19th child gets colour 1
                    ' again.
                    currentcolor = (numberofchildren - 1) Mod 18 + 1
                    ' The child's symbol is found by texttag rather than by position, so the
                    ' lookup does not depend on the order of symbols on the row.
                    Setsymbolcolor(nrow, texttag, Getrgbcolor(currentcolor, ObjProject, ObjMilestones), ObjProject, ObjMilestones)
                Next
                Setsymboldateshow(nrow, tag, ObjProject, ObjMilestones)
                ' Sorting comes after every lookup by tag on the row, so the row's symbols are
                ' reordered only once everything on it is set.
                ObjMilestones.sortsymbols(nrow)
                ' Early and late dates are checked only against the summary's own start and
                ' finish, not against its children's finishes.
                CheckEarlyLateDates(TSK.Start)
                CheckEarlyLateDates(TSK.Finish)
            Catch ex As Exception
                Logerrormessage("E1", "TasksComboSummary")
            End Try
            ' The status text shows the number of summary rows made so far, not the number of
            ' tasks visited.
            Refreshstatusform("Task: " & nrow, ObjMilestones)
        Next
    End Sub
End Module
