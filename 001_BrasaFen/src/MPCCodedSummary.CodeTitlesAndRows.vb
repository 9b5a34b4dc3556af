' Places coded milestone symbols for Project tasks on a late-bound chart object passed as
' ObjMilestones, and keeps lookup tables that map codes to titles and colors. GetTitles fills the
' Tasknamecodelist, Tasknamelist and Tasknamecolor arrays from the coded arrays, and it must run
' before GetTaskTitle and GetTaskColor, which scan only up to numberoftasknames.
' PlaceCodedSymbolsAndBarsTask reads three comma-separated task fields, repairs their entries and
' places one symbol per symbology entry. Each routine writes its name into the shared FNname when
' it starts.
Imports Microsoft.Office.Interop

Partial Module MPCCodedSummary


    ''' <summary>
    ''' Properties go to the symbol whose index equals the row's current symbol count. The size,
    ''' position, type and level parameters are ByRef, so the caller sees any clamped value.
    ''' Failures are logged, not raised.
    ''' </summary>
    Public Sub Setsymprops(ByRef Row As Integer, ByRef Textpos As Integer, ByRef Datepos As Integer, ByRef Symsize As Double, ByRef Verticallevel As Integer, ByRef Symtype As Integer, ByRef Symcolor As Integer, ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        FNname = "setsymprops"
        Try

            ' A reply that isn't an integer gives 0 through the default argument.
            Dim numberofsymbols As Integer = MPCWizFns.SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(Row), 0)


            ' An out-of-range position is reset to 1, not to the nearest bound, so 14 becomes 1.
            If Textpos < 1 Or Textpos > 13 Then Textpos = 1
            If Datepos < 1 Or Datepos > 13 Then Datepos = 1

            ObjMilestones.setsymbolproperty(Row, numberofsymbols, "SymbolTextposition", Textpos)

            ' An out-of-range size goes to 1, so 0.1 becomes 1 rather than 0.2.
            If Symsize < 0.2 Or Symsize > 5 Then Symsize = 1
            ObjMilestones.setsymbolproperty(Row, numberofsymbols, "symbolsize", Symsize)

            If Symtype < 1 Or Symtype > 64 Then Symtype = 1
            ObjMilestones.setsymbolproperty(Row, numberofsymbols, "symboltype", Symtype)

            ObjMilestones.setsymbolproperty(Row, numberofsymbols, "symbolcolor", Symcolor)

            ' The level is kept within -5..5, and anything outside becomes 0, so -6 gives 0.
            If Verticallevel > 5 Then Verticallevel = 0
            If Verticallevel < -5 Then Verticallevel = 0
            ObjMilestones.setsymbolproperty(Row, numberofsymbols, "verticallevel2", Verticallevel)
            ObjMilestones = Nothing

        Catch ex As Exception
            Logerrormessage("E1", "setsymprops")
        End Try
    End Sub


    ''' <summary>
    ''' Codes and titles are trimmed and lowercased for case-insensitive matching, and colors are
    ''' built from the stored ARGB integers.
    ''' </summary>
    Public Sub GetTitles()
        FNname = "GetTitles"
        Dim I As Integer
        For I = 1 To numberofcodedcodes
            Tasknamecolor(I) = Drawing.Color.FromArgb(codedcolor(I))
            Tasknamecodelist(I) = Trim(LCase$(codedcode(I)))
            Tasknamelist(I) = Trim(LCase$(codedtitle(I)))
        Next
        ' This count sets how far both lookup functions search.
        numberoftasknames = numberofcodedcodes
    End Sub

    ''' <summary>
    ''' The first matching code wins and returns the trimmed title from codedtitle in its original
    ''' case. An unknown code returns the input unchanged.
    ''' </summary>
    Public Function GetTaskTitle(ByRef types As String) As String
        FNname = "GetTaskTitle"
        Dim I As Integer
        GetTaskTitle = types
        For I = 1 To numberoftasknames
            If Trim(LCase$(types)) = Trim(LCase$(Tasknamecodelist(I))) Then
                GetTaskTitle = Trim(codedtitle(I))
                Exit For
            End If
        Next I
    End Function

    Public Function GetTaskColor(ByRef types As String) As Drawing.Color
        FNname = "GetTaskColor"
        Dim I As Integer
        ' Red is the result for any code not in the table.
        GetTaskColor = Drawing.Color.Red

        For I = 1 To numberoftasknames
            If Trim(LCase$(types)) = Trim(LCase$(Tasknamecodelist(I))) Then
                GetTaskColor = Tasknamecolor(I)
                Exit For
            End If
        Next I
    End Function


    Public Sub MilesSetPercentCompleteCodedSummary2(ByVal percentcomplete As Double, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        Try
            FNname = "MilesSetPercentCompleteCodedSummary2"
            errortext = "percent complete"
            ' The target is the module-level currenttask, not a parameter. A value outside 0..100,
            ' such as 120, is ignored without logging.
            If percentcomplete >= 0 And percentcomplete <= 100 Then ObjMilestones.setpercentcomplete(currenttask, percentcomplete)

        Catch ex As Exception
            Logerrormessage("E1", "MilesSetPercentCompleteCodedSummary2")
        End Try
    End Sub


    Public Sub PutouttaskcelltagsCodedSummary(ByRef currentrow As Integer, ByVal uniqueidstring As String, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        Dim codeditem As Integer
        FNname = "putouttaskcelltagsCodedSummary"
        ' The same id is written to a fixed 20 cells of the row.
        For codeditem = 1 To 20

            ObjMilestones.putcelltag(currentrow, codeditem, uniqueidstring)
        Next codeditem
    End Sub

    ''' <summary>
    ''' Returns False when the task is Nothing, the row field is empty, or any symbology entry is 0,
    ''' and returns True otherwise.
    ''' </summary>
    Public Function PlaceCodedSymbolsAndBarsTask(ByVal tsk As MSProject.Task, ByVal tagwithx As String, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object) As Boolean


        If tsk Is Nothing Then Return False
        PlaceCodedSymbolsAndBarsTask = False
        Dim symbollist As String
        Dim rowlist As String
        Dim toolboxnumberlist As String

        symbollist = GetTaskValue(tsk, codedsymbolsandbarsSymbology, ObjProject, ObjMilestones)
        ' Splitting an empty field gives one empty element, so UBound is 0, not -1.
        Dim listsymbologynumbers() As String = Split(symbollist, ",")
        Dim lowersymbollist As Integer = UBound(listsymbologynumbers)

        ' A non-numeric entry takes the first entry's value, or "0" if the first is also
        ' non-numeric. For example, "3,x,5" becomes "3,3,5". Once entry 0 becomes "0", later bad
        ' entries also become "0".
        If lowersymbollist >= 0 Then
            Dim arraylistindex As Integer
            For arraylistindex = 0 To lowersymbollist
                If IsNumeric(listsymbologynumbers(arraylistindex)) = False Then
                    If IsNumeric(listsymbologynumbers(0)) = True Then
                        listsymbologynumbers(arraylistindex) = listsymbologynumbers(0)
                    Else
                        listsymbologynumbers(arraylistindex) = "0"
                    End If
                End If
            Next arraylistindex
        End If

        toolboxnumberlist = GetTaskValue(tsk, codedsymbolsandbarsToolbox, ObjProject, ObjMilestones)
        Dim listtoolboxnumbers() As String = Split(toolboxnumberlist, ",")
        Dim lowertoolboxlist As Integer = UBound(listtoolboxnumbers)
        If lowertoolboxlist >= 0 Then
            Dim arraylistindex As Integer
            For arraylistindex = 0 To lowertoolboxlist
                If IsNumeric(listtoolboxnumbers(arraylistindex)) = False Then
                    If IsNumeric(listtoolboxnumbers(0)) = True Then
                        listtoolboxnumbers(arraylistindex) = listtoolboxnumbers(0)
                    Else
                        listtoolboxnumbers(arraylistindex) = "0"
                    End If
                End If
            Next arraylistindex
        End If

        rowlist = GetTaskValue(tsk, codedsymbolsandbarsRowNumber, ObjProject, ObjMilestones)
        Dim listrownumbers() As String = Split(rowlist, ",")
        Dim lowerrowlist As Integer = UBound(listrownumbers)
        If lowerrowlist >= 0 Then
            Dim arraylistindex As Integer
            For arraylistindex = 0 To lowerrowlist
                If IsNumeric(listrownumbers(arraylistindex)) = False Then
                    If IsNumeric(listrownumbers(0)) = True Then
                        listrownumbers(arraylistindex) = listrownumbers(0)
                    Else
                        listrownumbers(arraylistindex) = "0"
                    End If
                End If
            Next arraylistindex
        End If
        ' An empty row field places nothing.
        If lowerrowlist < 0 OrElse rowlist = "" Then Return False
        If lowersymbollist < 0 Then Return False

        ' The string entries convert to Integer implicitly here and in the loop.
        Dim rowtouse, symboltouse, toolboxtouse As Integer
        rowtouse = listrownumbers(0)
        symboltouse = listsymbologynumbers(0)
        toolboxtouse = listtoolboxnumbers(0)

        Dim indexsymbollist As Integer
        For indexsymbollist = 0 To lowersymbollist
            symboltouse = listsymbologynumbers(indexsymbollist)
            ' A zero symbol stops the loop with False, even after earlier symbols were placed.
            If symboltouse = 0 Then Return False

            ' When the toolbox list has no entry at this index, the previous toolbox value carries
            ' over. For symbols "4,7" with toolbox "2", both symbols use toolbox 2.
            If lowertoolboxlist >= indexsymbollist Then
                toolboxtouse = listtoolboxnumbers(indexsymbollist)
                ' A toolbox of 0 or above 32 falls back to the first entry, or to
                ' Optimizedsymbology for this index when the first entry is 0.
                If toolboxtouse = 0 Or toolboxtouse > 32 Then
                    If CInt(listtoolboxnumbers(0)) = 0 Then
                        toolboxtouse = Optimizedsymbology(indexsymbollist)
                    Else
                        toolboxtouse = listtoolboxnumbers(0)
                    End If
                End If
            End If

            ' Per-symbol rows apply only when the row list has at least two entries. Otherwise
            ' every symbol uses the first row. A zero row falls back to the first row when that
            ' row is positive.
            If lowerrowlist > 0 AndAlso lowerrowlist >= indexsymbollist Then
                rowtouse = listrownumbers(indexsymbollist)
                If rowtouse = 0 Then
                    If CInt(listrownumbers(0)) > 0 Then rowtouse = listrownumbers(0)
                End If
            End If

            PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBars(toolboxtouse, tagwithx, symboltouse, rowtouse,
                                            tsk, ObjProject, ObjMilestones)
        Next

        Return True
    End Function

End Module
