' Rebuilds the coded symbols and bars on the milestones chart from the tasks of a Microsoft
' Project file. ObjMilestones is an Object, so with Option Strict Off every call on it inside the
' With block is late-bound. The work runs in three passes in a fixed order. First, all symbols are
' deleted from every chart line. Next, the shared tasks collection is scanned to find the highest
' coded row in use. Finally, each qualifying task gets symbols added on its row, in a layout
' chosen by its symbology value. Per-code row, title, symbology and toolbox row come from
' module-level arrays indexed by GetCodeIndexforTask. Each step and each task is wrapped in its
' own Try, so a failing task is logged and skipped rather than stopping the run.
Option Strict Off
Option Explicit On

Imports MSProject = Microsoft.Office.Interop.MSProject

Partial Module MPCCodedSummary
    ''' <summary>
    ''' Reads task fields through ObjProject and GetTaskValue, and writes everything to
    ''' ObjMilestones. Nothing is returned: the results are the redrawn chart lines, plus a message
    ''' box when no task was drawn. The chart is refreshed and KeepScheduleOpen is called only if
    ''' the Sub reaches its end. The escape-key exit inside the main loop skips all of that.
    ''' </summary>
    Public Sub PutOutTasksCodedSymbolsAndBars2(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        Const thisfunction As String = "PutOutTasksCodedSymbolsAndBars2"
        ' Upper limit for the start position derived from the toolbox row. When that position is
        ' clamped to this value, the head position is set to one past it.
        Const maxwidth As Integer = 63

        Dim leftjustifieddate2Value As String
        Dim starttagValue As String
        Dim symbolstartsequenceposition As Integer
        Dim symbolstartsequenceposition2 As Integer
        Dim symbolheadsequenceposition2 As Integer
        Dim numberofsymbols As Integer
        Dim numberoflines As Integer
        Dim lefttopText As String
        Dim fileline As String
        Dim RightBottomLine As String
        '***********

        Dim changeflag As Boolean
        Dim anytaskupdated As Boolean

        '**
        Dim numberoftasksprocessed As Integer
        Dim TaskTest As String
        Dim objTask As MSProject.Task
        Dim SectionStartOrFinishMarkerIndex As Integer
        Dim lineindex As Integer
        Dim toolboxrow As Integer
        Dim currentlinebeingchanged As Integer
        Dim lineagespacing(12) As String
        Dim pasttaskcount As Integer
        Dim starthour As Integer
        Dim finishhour As Integer
        Dim startmin As Integer
        Dim finishmin As Integer
        Dim actualstarthour As Integer
        Dim actualstartmin As Integer

        Dim finishhourplanned As Integer
        Dim finishminplanned As Integer
        Dim starthourplanned As Integer
        Dim startminplanned As Integer

        Dim maxrowutilized As Integer
        Dim percentcomplete As Double
        Dim oLastCellDateFixed As String
        Dim symbolstoolboxrow As Integer
        Dim vartwobytes As String
        Dim varcharone As String
        Dim varchartwo As String
        Dim variance As Integer
        Dim nothingtodisplaymessage As String

        lineagespacing(1) = ""
        numberoftasksprocessed = 0
        TaskTest = ""

        FNname = thisfunction

        ' Runs before the clearing pass and both task scans, so whatever it sets up is in place
        ' for GetCodeIndexforTask and the per-code array lookups that follow.
        CurrentCodesGetSet(1, ObjMilestones)

        With ObjMilestones
            Logthis("1", thisfunction, ObjMilestones)
            ' The line count comes back as a string and is converted with SmartStringToInt. It
            ' bounds the clearing pass below.
            numberoflines = SmartStringToInt(.getnumberoflines, 10)

            'clear the symbols already present on each line
            Try
                ' Every line from 1 to numberoflines has its page selected and its symbols
                ' removed. A line that reports fewer than one symbol is skipped, so a count of 0
                ' never starts the inner loop.
                For lineindex = 1 To numberoflines
                    Setthecurrentpagefortask(lineindex, ObjMilestones)
                    numberofsymbols = SmartStringToInt(.getnumberofsymbolsinline(lineindex), 0)
                    If numberofsymbols < 1 Then Continue For
                    ' Deleting from the highest position down keeps each position passed to
                    ' deletesymbol pointing at a symbol that still exists, even if removal
                    ' renumbers the symbols after it. For example, with 3 symbols the calls go to
                    ' positions 3, 2 and 1.
                    For symbolstartsequenceposition = numberofsymbols To 1 Step -1
                        .deletesymbol(lineindex, symbolstartsequenceposition)
                    Next
                Next lineindex
                ' One refresh after the whole clearing pass, rather than one per line. If any
                ' delete throws, the rest of the pass and this refresh are skipped and only E1 is
                ' logged.
                .refresh()
            Catch exception As Exception
                Logerrormessage("E1", thisfunction)
            End Try

            'find max row not to overlap into the section header code line row if possible
            Try
                ' The line count is read again after clearing. CompareCodeLength is forced back to
                ' 5 whenever it falls outside 3..20, so 2 becomes 5, 21 becomes 5, and 12 is kept.
                numberoflines = SmartStringToInt(.getnumberoflines, 10)
                '#24238 - Coded assignments with work fields-Extra space after symbol
                If CompareCodeLength < 3 Or CompareCodeLength > 20 Then CompareCodeLength = 5

                ' The first page is selected before the scan, because the scan only reads arrays
                ' and does not select a page per task.
                .setcurrentpage(1)
                maxrowutilized = 0
                ' This scan only measures. It applies the same selection and Active filters as the
                ' drawing loop, then keeps the largest codedmilestonesrow value among the
                ' remaining tasks. If rows 4, 9 and 7 are found, maxrowutilized ends at 9. Null
                ' entries in the tasks collection are skipped.
                For Each objTask In tasks
                    If objTask Is Nothing Then
                        Continue For
                    End If
                    ' TaskTest carries the current task's unique ID so that any error logged in
                    ' this scan names the task being processed.
                    TaskTest = "tsk unique ID" & objTask.UniqueID

                    ' Shows the unique ID of the task being scanned in the status area, once per
                    ' task, including tasks that the filters below will skip.
                    CommonFunctions1.MilesSetStatusMessage("Scanning Project File: " & objTask.UniqueID, "", "", ObjMilestones)

                    ' The code index is computed before the filters, so GetCodeIndexforTask runs
                    ' even for tasks that end up skipped. A task whose index has no row in
                    ' codedmilestonesrow contributes nothing larger than the current maximum.
                    SectionStartOrFinishMarkerIndex = GetCodeIndexforTask(objTask, ObjProject, ObjMilestones)

                    '#106364-Multi Report Parameters - "Report on Selected Tasks"
                    If Len(SelectionFlag) > 3 And Not TaskSelectFlag(objTask) Then
                        Continue For
                    End If
                    ' Inactive tasks never count toward the maximum row. The drawing loop skips
                    ' them for the same reason.
                    If objTask.Active = False Then
                        Continue For
                    End If

                    ' This scan reads codedmilestonesrow, while the drawing loop reads
                    ' SectionMilestonesRow for the same index. The two arrays decide different
                    ' things: this one sets the highest row, that one sets where each symbol goes.
                    currentlinebeingchanged = codedmilestonesrow(SectionStartOrFinishMarkerIndex)

                    If currentlinebeingchanged > maxrowutilized Then maxrowutilized = currentlinebeingchanged
                Next
            Catch exception As Exception
                Logerrormessage("E2", thisfunction & " " & TaskTest)
            End Try

            ' When no qualifying task has a row of 1 or more, control jumps past the drawing loop.
            ' numberoftasksprocessed then stays 0 and the nothing-to-display message is shown at
            ' the end.
            If maxrowutilized < 1 Then
                'wouldn't print in library, had wrong row numbers
                '#39568
                GoTo Updatefromallselected2
            End If
            'we will put the leftjustifieddate value in column O on this line
            .putcell(maxrowutilized, 15, "x")
            ' The fixed-up project refresh text is computed once. Each task then passes it to
            ' GetTaskValue to get the tag-bearing string that feeds every GetSymbolTagString call
            ' below.
            oLastCellDateFixed = FixedUpText(projectrefreshvariable)
            ' TaskTest is used both as the prefix for a possible summary message and as the
            ' per-task label in error logs. The label assignment inside the loop overwrites this
            ' prefix on the first task.
            TaskTest = " Possible coding errors found on these tasks: "
            pasttaskcount = 0

            ' Drawing loop. Each task that passes the filters gets symbols on its section row,
            ' then that row is sorted and refreshed. Any caught error except in case 12 jumps to
            ' nexttask2, so a failed task is neither counted nor sorted.
            For Each objTask In tasks
                If objTask Is Nothing Then
                    Continue For
                End If
                TaskTest = "tsk unique ID" & objTask.UniqueID
                Try
                    ' Pressing escape leaves the Sub at once. The final messages, the hidebaseline
                    ' reset, the closing refresh and KeepScheduleOpen are all skipped, so symbols
                    ' already added stay on the chart.
                    If Checkforescapekey(ObjProject, ObjMilestones) Then Exit Sub

                    ' A code index of 0 means the task carries no usable code, so nothing is drawn
                    ' for it.
                    SectionStartOrFinishMarkerIndex = GetCodeIndexforTask(objTask, ObjProject, ObjMilestones)
                    'Don't print if the code is not around
                    If SectionStartOrFinishMarkerIndex = 0 Then
                        Continue For
                    End If
                    'Identify the row where the symbol should be present
                    currentlinebeingchanged = SectionMilestonesRow(SectionStartOrFinishMarkerIndex)
                    ' Rows below 1 are not valid chart lines. This check is repeated after the
                    ' time fields are read, but currentlinebeingchanged does not change in
                    ' between.
                    If currentlinebeingchanged < 1 Then
                        Continue For
                    End If
                    ' The symbology text for the code is mapped to a layout number by
                    ' Symbologyindex. The toolbox row is read separately, and it drives the
                    ' horizontal positions computed further down.
                    fileline = Sectionsymbology(SectionStartOrFinishMarkerIndex)
                    TaskTitle = Sectiontitles(SectionStartOrFinishMarkerIndex)
                    symbolstoolboxrow = Symbologyindex(fileline)

                    toolboxrow = SectionMilestonestoolboxRow(SectionStartOrFinishMarkerIndex)
                    changeflag = False

                    ' When SelectionFlag is longer than 3 characters, only tasks passing
                    ' TaskSelectFlag are drawn. For example, a four-character flag makes
                    ' unselected tasks skip, while a flag of 3 characters or fewer draws all
                    ' tasks.
                    If Len(SelectionFlag) > 3 And Not TaskSelectFlag(objTask) Then
                        Continue For
                    End If

                    If objTask Is Nothing Then
                        Continue For
                    End If

                    If objTask.Active = False Then
                        Continue For
                    End If

                    ' Tasks with an empty name are skipped even when they have a code and a row.
                    If Len(objTask.Name) < 1 Then
                        Continue For
                    End If
                Catch exception As Exception
                    ' A failure in any lookup above skips the whole task through nexttask2. The
                    ' task is not counted, and its line is not sorted.
                    Logerrormessage("E3", thisfunction & " " & TaskTest)
                    GoTo nexttask2
                End Try

                ' All hour and minute values are reset for every task. When IgnoreTimes is
                ' nonzero, or a baseline or actual date is not a date, the values passed to
                ' AddSymbol are then 0 and not left over from the previous task.
                starthour = 0
                finishhour = 0
                actualstarthour = 0
                starthourplanned = 0
                finishhourplanned = 0
                startmin = 0
                finishmin = 0
                actualstartmin = 0
                startminplanned = 0
                finishminplanned = 0
                Try
                    ' Times are read only when IgnoreTimes is 0. Baseline and actual times are
                    ' taken only when SmarterIsDate accepts the field, so a task with no baseline
                    ' keeps 0:00 for its planned start and finish.
                    If IgnoreTimes = 0 Then
                        finishhour = Hour(objTask.Finish)
                        finishmin = Minute(objTask.Finish)
                        starthour = Hour(objTask.Start)
                        startmin = Minute(objTask.Start)
                        If SmarterIsDate(objTask.BaselineStart, ObjMilestones) Then
                            starthourplanned = Hour(objTask.BaselineStart)
                            startminplanned = Minute(objTask.BaselineStart)
                        End If
                        If SmarterIsDate(objTask.ActualStart, ObjMilestones) Then
                            actualstarthour = Hour(objTask.ActualStart)
                            actualstartmin = Minute(objTask.ActualStart)
                        End If
                        If SmarterIsDate(objTask.BaselineStart, ObjMilestones) Then
                            starthourplanned = Hour(objTask.BaselineStart)
                            startminplanned = Minute(objTask.BaselineStart)
                        End If
                        If SmarterIsDate(objTask.BaselineFinish, ObjMilestones) Then
                            finishhourplanned = Hour(objTask.BaselineFinish)
                            finishminplanned = Minute(objTask.BaselineFinish)
                        End If
                    End If
                Catch exception As Exception
                    Logerrormessage("E1a", thisfunction)
                End Try

                ' Text for the first symbol's top-left label, looked up through the
                ' FinishSymbolTextLine1 field. Several later symbols pass an empty string in this
                ' position instead.
                lefttopText = GetTaskValue(objTask, FinishSymbolTextLine1, ObjProject, ObjMilestones)

                If currentlinebeingchanged < 1 Then
                    Continue For
                End If
                ' The symbol count on the row before this task adds anything. New symbols are
                ' addressed as numberofsymbols + 1, + 2 and so on, which relies on AddSymbol
                ' appending after the existing ones. For example, with 3 existing symbols, the
                ' first added is number 4 and the second is number 5.
                numberofsymbols = SmartStringToInt(.getnumberofsymbolsinline(currentlinebeingchanged), 0)

                ' A row that already holds more than 498 symbols gets nothing more from this task.
                If numberofsymbols > 498 Then
                    Continue For
                End If

                ' The tag source string for this task. The start, finish, baseline and status tags
                ' are all extracted from this one string.
                RightBottomLine = GetTaskValue(objTask, oLastCellDateFixed, ObjProject, ObjMilestones)

                'lefttopText may now have tags on it
                leftjustifieddate2Value = GetSymbolTagString(RightBottomLine, "finish", FinishSymbolTextLine1, "", "", "")
                ' The start tag has empty defaults, while the baseline and status tags below
                ' default to "none".
                starttagValue = GetSymbolTagString(RightBottomLine, "start", "", "", "", "")

                ' varcharone holds the baseline finish tag and varchartwo the baseline start tag.
                ' They are used only by the symbols drawn at baseline dates.
                varcharone = GetSymbolTagString(RightBottomLine, "baselinefinish", "none", "none", "none", "none")
                varchartwo = GetSymbolTagString(RightBottomLine, "baselinestart", "none", "none", "none", "none")
                '6/4/21 support custom status date field
                vartwobytes = GetSymbolTagString(RightBottomLine, codedsymbolsandbarsStatusField, "none", "none", "none", "none")
                ' The page holding this task's row is selected before any symbol is added or
                ' changed on it.
                Setthecurrentpagefortask(currentlinebeingchanged, ObjMilestones)

                '#87712-Symbols and Bars and Toolbox Row-Bar width changed from project file can cause confusion
                'toolbox row can be changed now
                symbolstartsequenceposition2 = (toolboxrow * 2) - 1
                ' Start and head positions come from the toolbox row as an odd/even pair. Toolbox
                ' row 3 gives start 5 and head 6, and toolbox row 1 gives start 1 and head 2.
                symbolheadsequenceposition2 = toolboxrow * 2

                ' Clamping applies only once 2 * toolboxrow - 1 exceeds 63. Toolbox row 32 gives
                ' 63 and 64 unchanged. Toolbox row 40 would give 79, which becomes start 63 and
                ' head 64.
                If symbolstartsequenceposition2 > maxwidth Then
                    symbolstartsequenceposition2 = maxwidth
                    'Main thing is to avoid error
                    symbolheadsequenceposition2 = maxwidth + 1
                End If

                'support custom status date field
                Dim varstatusdate As String = " "
                ' When the status field is a date field, its value is kept in varstatusdate, and
                ' the percent comes from "%complete". Otherwise varstatusdate stays " ", and the
                ' percent is read from the status field itself. The second If below decides the
                ' final percentcomplete either way.
                If Isstatusdatefield(codedsymbolsandbarsStatusField) Then
                    varstatusdate = GetTaskValue(objTask, codedsymbolsandbarsStatusField, ObjProject, ObjMilestones)
                Else
                    percentcomplete = Getpercentcompletevalue(codedsymbolsandbarsStatusField, objTask, ObjProject, ObjMilestones)
                End If
                If Not Isstatusdatefield(codedsymbolsandbarsStatusField) Then
                    percentcomplete = Getpercentcompletevalue(codedsymbolsandbarsStatusField, objTask, ObjProject, ObjMilestones)
                Else
                    percentcomplete = Getpercentcompletevalue("%complete", objTask, ObjProject, ObjMilestones)
                End If

                ' Symbology values outside 1..12 fall back to layout 1, so 0 or 13 draws a finish
                ' symbol only.
                If symbolstoolboxrow < 1 Or symbolstoolboxrow > 12 Then symbolstoolboxrow = 1
                ' Each case adds its symbols and then sets Percent1Override on them by index.
                ' Several cases use 100 when the task is complete and 0 otherwise, while others
                ' pass the raw percent.
                Select Case symbolstoolboxrow

                    Case 1
                        Try
                            ' Layout 1 draws one finish symbol at the head position, fully filled
                            ' only at exactly 100 percent.
                            .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Finish), symbolheadsequenceposition2, toolboxrow, 0, 1, 0, 1, finishhour, finishmin, lefttopText, "", "", leftjustifieddate2Value)
                            If percentcomplete = 100 Then
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", 100)
                            Else
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", 0)
                            End If
                        Catch exception As Exception
                            Logerrormessage("E3", thisfunction & " " & TaskTest)
                            GoTo nexttask2
                        End Try

                    Case 2
                        Try
                            ' Layout 2 draws one start symbol at the start position, carrying the
                            ' raw percent complete.
                            .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Start), symbolstartsequenceposition2, toolboxrow, 0, 0, 0, 0, starthour, startmin, lefttopText, "", "", starttagValue)

                            '#21866-Percent Complete is not a symbol
                            .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", percentcomplete)
                        Catch exception As Exception
                            Logerrormessage("E4", thisfunction & " " & TaskTest)
                            GoTo nexttask2
                        End Try

                    Case 3
                        Try
                            ' Layout 3 adds the finish symbol first and then the start symbol. The
                            ' finish symbol is number + 1 and gets the raw percent. The start
                            ' symbol is number + 2 and gets 100 or 0.
                            .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Finish), symbolheadsequenceposition2, toolboxrow, 0, 1, 0, 1, finishhour, finishmin, lefttopText, "", "", leftjustifieddate2Value)

                            .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", percentcomplete)

                            .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Start), symbolstartsequenceposition2, toolboxrow, 0, 0, 0, 0, starthour, startmin, lefttopText, "", "", starttagValue)

                            If percentcomplete = 100 Then .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 2, "Percent1Override", 100) Else .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 2, "Percent1Override", 0)
                        Catch exception As Exception
                            Logerrormessage("E5", thisfunction & " " & TaskTest)
                            GoTo nexttask2
                        End Try

                    Case 4
                        Try
                            ' Layout 4 draws a start and finish pair on the toolbox row. When a
                            ' baseline start exists, it also draws a baseline pair two positions
                            ' further right on the next toolbox row. For example, toolbox row 3
                            ' puts the baseline symbols at positions 7 and 8 on row 4, with both
                            ' shown at 100.
                            .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Start), symbolstartsequenceposition2, toolboxrow, 0, 0, 0, 0, starthour, startmin, lefttopText, "", "", starttagValue)

                            .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", percentcomplete)

                            'bar part of it
                            .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Finish), symbolheadsequenceposition2, toolboxrow, 0, 1, 0, 1, finishhour, finishmin, "", "", "", leftjustifieddate2Value)

                            If percentcomplete = 100 Then .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 2, "Percent1Override", 100) Else .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 2, "Percent1Override", 0)

                            ' ** Handle baseline if present
                            If SmarterIsDate(objTask.BaselineStart, ObjMilestones) Then
                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.BaselineStart), symbolstartsequenceposition2 + 2, toolboxrow + 1, 0, 0, 0, 0, starthourplanned, startminplanned, lefttopText, "", "", varchartwo)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 3, "Percent1Override", 100)

                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.BaselineFinish), symbolheadsequenceposition2 + 2, toolboxrow + 1, 0, 1, 0, 1, finishhourplanned, finishminplanned, "", "", "", varcharone)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 4, "Percent1Override", 100)
                            End If

                        Catch exception As Exception
                            Logerrormessage("E6", thisfunction & " " & TaskTest)
                            GoTo nexttask2
                        End Try

                    Case 5
                        Try
                            ' Layout 5 draws a start and finish pair, passing numberofsymbols + 2
                            ' as the fifth AddSymbol argument on the start symbol. The percent is
                            ' applied to the start symbol only when it lies between 0 and 100.
                            ' Exit Select then ends the case early.
                            .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Start), symbolstartsequenceposition2, toolboxrow, numberofsymbols + 2, 0, 0, 0, starthour, startmin, lefttopText, "", "", starttagValue)
                            .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Finish), symbolheadsequenceposition2, toolboxrow, 0, 1, 0, 1, finishhour, finishmin, "", "", "", leftjustifieddate2Value)

                            If percentcomplete >= 0 And percentcomplete <= 100 Then
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", percentcomplete)
                                Exit Select
                            End If

                        Catch exception As Exception
                            Logerrormessage("E7", thisfunction & " " & TaskTest)
                            GoTo nexttask2
                        End Try

                    Case 6
                        Try
                            ' Layout 6 draws only the baseline start and finish pair, both at 100.
                            ' A task without a baseline start gets no symbols but is still counted
                            ' and sorted below.
                            If SmarterIsDate(objTask.BaselineStart, ObjMilestones) Then
                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.BaselineStart), symbolstartsequenceposition2, toolboxrow, numberofsymbols + 2, 0, 0, 0, starthourplanned, startminplanned, lefttopText, "", "", varchartwo)
                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.BaselineFinish), symbolheadsequenceposition2, toolboxrow, 0, 1, 0, 1, finishhourplanned, finishminplanned, "", "", "", varcharone)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", 100)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 2, "Percent1Override", 100)
                            End If
                        Catch exception As Exception
                            Logerrormessage("E8", thisfunction & " " & TaskTest)
                            GoTo nexttask2
                        End Try

                    Case 7
                        Try
                            If SmarterIsDate(objTask.BaselineStart, ObjMilestones) Then
                                ' Layout 7 needs a baseline start. It then places the current
                                ' finish at the start position and the baseline finish at the head
                                ' position. The first is shown at 100 or 0, the second always at
                                ' 100.
                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Finish), symbolstartsequenceposition2, toolboxrow, numberofsymbols + 2, 0, 0, 0, finishhour, finishmin, lefttopText, "", "", leftjustifieddate2Value)

                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.BaselineFinish), symbolheadsequenceposition2, toolboxrow, 0, 1, 0, 1, finishhourplanned, finishminplanned, "", "", "", varcharone)

                                If percentcomplete = 100 Then .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", 100) Else .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", 0)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 2, "Percent1Override", 100)
                            End If
                        Catch exception As Exception
                            Logerrormessage("E9", thisfunction & " " & TaskTest)
                            GoTo nexttask2
                        End Try

                    Case 8
                        Try
                            '#85920-Toolbox Row "8" not capable of placing symbols in order stipulated by Symbology parameters
                            .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Start), symbolstartsequenceposition2, toolboxrow, numberofsymbols + 2, 0, 0, 0, starthour, startmin, lefttopText, "", "", starttagValue)

                            .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", percentcomplete)

                            .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Finish), symbolheadsequenceposition2, toolboxrow, 0, 1, 0, 1, finishhour, finishmin, "", "", "", leftjustifieddate2Value)

                            ' ** Handle baseline if present
                            If SmarterIsDate(objTask.BaselineStart, ObjMilestones) Then
                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.BaselineStart), symbolstartsequenceposition2 + 2, toolboxrow + 1, numberofsymbols + 4, 0, 0, 0, starthourplanned, startminplanned, lefttopText, "", "", varchartwo)
                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.BaselineFinish), symbolheadsequenceposition2 + 2, toolboxrow + 1, 0, 1, 0, 1, finishhourplanned, finishminplanned, "", "", "", varcharone)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 3, "Percent1Override", 100)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 4, "Percent1Override", 100)
                            End If

                        Catch exception As Exception
                            Logerrormessage("E10", thisfunction & " " & TaskTest)
                            GoTo nexttask2
                        End Try

                    Case 9
                        Try
                            ' In layout 9, with a status date field, a task with an actual start
                            ' and a status date is drawn from the actual start. The second symbol
                            ' goes at the status date when that is later, or back at the actual
                            ' start otherwise. Without both dates, the task is drawn from its
                            ' planned start.
                            If Isstatusdatefield(codedsymbolsandbarsStatusField) Then

                                If SmarterIsDate(objTask.ActualStart, ObjMilestones) And SmarterIsDate(varstatusdate, ObjMilestones) Then
                                    .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.ActualStart), symbolstartsequenceposition2, toolboxrow, numberofsymbols + 2, 0, 0, 0, actualstarthour, actualstartmin, lefttopText, "", "", starttagValue)

                                    .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", 100)

                                    ' Variance is the whole-day difference from actual start to
                                    ' status date. A status date five days after the actual start
                                    ' gives 5 and uses the status date. A status date on or before
                                    ' the actual start gives 0 or less and reuses the actual
                                    ' start.
                                    variance = DateDiff("d", FormatTheDateString(ObjMilestones, objTask.ActualStart), FormatTheDateString(ObjMilestones, varstatusdate))
                                    If variance > 0 Then
                                        .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, varstatusdate), symbolheadsequenceposition2, toolboxrow, numberofsymbols + 3, 1, 0, 1, 0, 0, "", "", "", vartwobytes)
                                        .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 2, "Percent1Override", 0)
                                    Else
                                        .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.ActualStart), symbolstartsequenceposition2, toolboxrow, numberofsymbols + 3, 1, 0, 1, actualstarthour, actualstartmin, "", "", "", vartwobytes)
                                        .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 2, "Percent1Override", 0)
                                    End If

                                    ' Layout 9 places its finish symbol at
                                    ' symbolstartsequenceposition2, the same position used for the
                                    ' start symbol.
                                    .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Finish), symbolstartsequenceposition2, toolboxrow, 0, 1, 0, 1, finishhour, finishmin, "", "", "", leftjustifieddate2Value)
                                Else
                                    .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Start), symbolstartsequenceposition2, toolboxrow, numberofsymbols + 2, 0, 0, 0, starthour, startmin, lefttopText, "", "", starttagValue)
                                    .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", 100)

                                    ' When the status date field holds no date, the second symbol
                                    ' falls back to the planned start with its start time.
                                    If SmarterIsDate(varstatusdate, ObjMilestones) Then
                                        .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, varstatusdate), symbolheadsequenceposition2, toolboxrow, numberofsymbols + 3, 1, 0, 1, 0, 0, "", "", "", vartwobytes)
                                    Else
                                        .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Start), symbolheadsequenceposition2, toolboxrow, numberofsymbols + 3, 1, 0, 1, starthour, startmin, "", "", "", vartwobytes)
                                    End If
                                    .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 2, "Percent1Override", 0)

                                    .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Finish), symbolstartsequenceposition2, toolboxrow, 0, 1, 0, 1, finishhour, finishmin, "", "", "", leftjustifieddate2Value)
                                End If

                            Else
                                ' When the status field is not a date field, layout 9 sets the
                                ' percent on the start symbol only if it lies within 0..100.
                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Start), symbolstartsequenceposition2, toolboxrow, numberofsymbols + 2, 0, 0, 0, starthour, startmin, lefttopText, "", "", starttagValue)

                                If percentcomplete >= 0 And percentcomplete <= 100 Then
                                    .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", percentcomplete)
                                End If

                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Finish), symbolstartsequenceposition2, toolboxrow, 0, 1, 0, 1, finishhour, finishmin, "", "", "", leftjustifieddate2Value)
                            End If

                        Catch exception As Exception
                            Logerrormessage("E11", thisfunction & " " & TaskTest)
                            GoTo nexttask2
                        End Try
                    '****************************************
                    Case 10
                        Try
                            ' Layout 10 draws the same start and finish pair as layout 4.
                            .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Start), symbolstartsequenceposition2, toolboxrow, numberofsymbols + 2, 0, 0, 0, starthour, startmin, lefttopText, "", "", starttagValue)

                            .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", percentcomplete)

                            .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Finish), symbolheadsequenceposition2, toolboxrow, 0, 1, 0, 1, finishhour, finishmin, "", "", "", leftjustifieddate2Value)

                            If percentcomplete = 100 Then .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 2, "Percent1Override", 100) Else .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 2, "Percent1Override", 0)

                            ' ** Handle baseline if present, connected to the task bar
                            If SmarterIsDate(objTask.BaselineStart, ObjMilestones) Then
                                ' Each baseline symbol here is given a HorizontalConnection to the
                                ' task symbol added earlier (number + 1 or + 2), with toolbox row
                                ' + 1 and 2 as the extra arguments. This ties the baseline symbols
                                ' to the task bar.
                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.BaselineStart), symbolstartsequenceposition2 + 2, toolboxrow + 1, 0, 0, 0, 0, starthourplanned, startminplanned, lefttopText, "", "", varchartwo)

                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 3, "Percent1Override", 100)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 3, "HorizontalConnection", numberofsymbols + 1, 2)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 3, "HorizontalConnectorType", toolboxrow + 1, 2)

                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.BaselineFinish), symbolheadsequenceposition2 + 2, toolboxrow + 1, 0, 1, 0, 1, finishhourplanned, finishminplanned, "", "", "", varcharone)

                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 4, "Percent1Override", 100)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 4, "HorizontalConnection", numberofsymbols + 2, 2)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 4, "HorizontalConnectorType", toolboxrow + 1, 2)
                            End If

                        Catch exception As Exception
                            Logerrormessage("E11.5", thisfunction & " " & TaskTest)
                            GoTo nexttask2
                        End Try
                    '**********************************************************************************
                    Case 11
                        Try
                            ' Layout 11 requires a baseline start. It draws the baseline pair on
                            ' the toolbox row at 100, and the current start and finish pair on the
                            ' next toolbox row. That second pair is connected to the baseline pair
                            ' through HorizontalConnection.
                            If SmarterIsDate(objTask.BaselineStart, ObjMilestones) Then
                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.BaselineStart), symbolstartsequenceposition2, toolboxrow, numberofsymbols + 2, 0, 0, 0, starthourplanned, startminplanned, lefttopText, "", "", varchartwo)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", 100)

                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.BaselineFinish), symbolheadsequenceposition2, toolboxrow, 0, 1, 0, 1, finishhourplanned, finishminplanned, "", "", "", varcharone)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 2, "Percent1Override", 100)

                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Start), symbolstartsequenceposition2 + 2, toolboxrow + 1, 0, 0, 0, 0, starthour, startmin, lefttopText, "", "", starttagValue)
                                ' The current start shows 100 as soon as any progress is reported,
                                ' so 1 percent already fills it. The current finish below shows
                                ' 100 only at exactly 100.
                                If percentcomplete > 0 Then .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 3, "Percent1Override", 100) Else .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 3, "Percent1Override", 0)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 3, "HorizontalConnection", numberofsymbols + 1, 2)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 3, "HorizontalConnectorType", toolboxrow + 1, 2)

                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Finish), symbolheadsequenceposition2 + 2, toolboxrow + 1, 0, 1, 0, 1, finishhour, finishmin, "", "", "", leftjustifieddate2Value)
                                If percentcomplete = 100 Then .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 4, "Percent1Override", 100) Else .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 4, "Percent1Override", 0)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 4, "HorizontalConnection", numberofsymbols + 2, 2)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 4, "HorizontalConnectorType", toolboxrow + 1, 2)
                            End If

                        Catch exception As Exception
                            Logerrormessage("E12", thisfunction & " " & TaskTest)
                            GoTo nexttask2
                        End Try
                    Case 12
                        Try
                            ' Layout 12 repeats layout 9's status-date drawing and then adds a
                            ' baseline pair on the next toolbox row. Its Catch does not jump to
                            ' nexttask2, so a task that fails here is still counted, sorted and
                            ' refreshed.
                            If Isstatusdatefield(codedsymbolsandbarsStatusField) Then
                                If SmarterIsDate(objTask.ActualStart, ObjMilestones) And SmarterIsDate(varstatusdate, ObjMilestones) Then
                                    .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.ActualStart), symbolstartsequenceposition2, toolboxrow, numberofsymbols + 2, 0, 0, 0, actualstarthour, actualstartmin, lefttopText, "", "", starttagValue)

                                    .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", 100)

                                    variance = DateDiff("d", FormatTheDateString(ObjMilestones, objTask.ActualStart), FormatTheDateString(ObjMilestones, varstatusdate))
                                    If variance > 0 Then
                                        .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, varstatusdate), symbolheadsequenceposition2, toolboxrow, numberofsymbols + 3, 1, 0, 1, 0, 0, "", "", "", vartwobytes)
                                        .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 2, "Percent1Override", 0)
                                    Else
                                        .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.ActualStart), symbolstartsequenceposition2, toolboxrow, numberofsymbols + 3, 1, 0, 1, actualstarthour, actualstartmin, "", "", "", vartwobytes)
                                        .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 2, "Percent1Override", 0)
                                    End If

                                    .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Finish), symbolstartsequenceposition2, toolboxrow, 0, 1, 0, 1, finishhour, finishmin, "", "", "", leftjustifieddate2Value)
                                Else
                                    .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Start), symbolstartsequenceposition2, toolboxrow, numberofsymbols + 2, 0, 0, 0, starthour, startmin, lefttopText, "", "", starttagValue)
                                    .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", 100)

                                    If SmarterIsDate(varstatusdate, ObjMilestones) Then
                                        .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, varstatusdate), symbolheadsequenceposition2, toolboxrow, numberofsymbols + 3, 1, 0, 1, 0, 0, "", "", "", vartwobytes)
                                    Else
                                        .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Start), symbolheadsequenceposition2, toolboxrow, numberofsymbols + 3, 1, 0, 1, starthour, startmin, "", "", "", vartwobytes)
                                    End If
                                    .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 2, "Percent1Override", 0)

                                    .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Finish), symbolstartsequenceposition2, toolboxrow, 0, 1, 0, 1, finishhour, finishmin, "", "", "", leftjustifieddate2Value)
                                End If
                            Else
                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Start), symbolstartsequenceposition2, toolboxrow, numberofsymbols + 2, 0, 0, 0, starthour, startmin, lefttopText, "", "", starttagValue)

                                '#87796-summary coded no longer works
                                If LCase(codedsymbolsandbarsStatusField) <> "none" Then
                                    If percentcomplete >= 0 And percentcomplete <= 100 Then
                                        .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 1, "Percent1Override", percentcomplete)
                                    End If
                                End If

                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.Finish), symbolstartsequenceposition2, toolboxrow, 0, 1, 0, 1, finishhour, finishmin, "", "", "", leftjustifieddate2Value)
                            End If

                            ' ** Handle baseline if present
                            If SmarterIsDate(objTask.BaselineStart, ObjMilestones) Then
                                ' These two baseline symbols are numbers + 3 and + 4 only if the
                                ' status branch above added exactly two symbols. The status-date
                                ' path adds three.
                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.BaselineStart), symbolstartsequenceposition2 + 2, toolboxrow + 1, numberofsymbols + 4, 0, 0, 0, starthourplanned, startminplanned, lefttopText, "", "", varchartwo)
                                .AddSymbol(currentlinebeingchanged, FormatTheDateString(ObjMilestones, objTask.BaselineFinish), symbolheadsequenceposition2 + 2, toolboxrow + 1, 0, 1, 0, 1, finishhourplanned, finishminplanned, "", "", "", varcharone)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 3, "Percent1Override", 100)
                                .setsymbolproperty(currentlinebeingchanged, numberofsymbols + 4, "Percent1Override", 100)
                            End If

                        Catch exception As Exception
                            Logerrormessage("E13", thisfunction & " " & TaskTest)
                        End Try

                End Select

                ' Only tasks that reach this point are counted. The row is then sorted and
                ' refreshed, so the symbols added in any order appear properly on the chart.
                numberoftasksprocessed = numberoftasksprocessed + 1
                '4-3-2021 number of symbols mismanaged from previous bar
                .sortsymbols(currentlinebeingchanged)
                .refreshtask(currentlinebeingchanged)
                anytaskupdated = True
' Jump target for skipped or failed tasks. It bypasses counting, sorting and refreshing of the
' task's row.
nexttask2:
            Next objTask

' Reached after the drawing loop, or directly when no coded row was found. In the second case
' numberoftasksprocessed is 0, and the nothing-to-display message appears.
Updatefromallselected2:
            nothingtodisplaymessage = "Nothing to display.  Check to make sure fields are numeric.  For symbology, values must be 1 through 6.  For toolbox row values must be 1 through 16"
            ' TaskTest is shown only when pasttaskcount is positive. Otherwise the only possible
            ' message is the one for a run that drew no task.
            If pasttaskcount > 0 Then Call DoStandardMessageBox(TaskTest)
            If numberoftasksprocessed < 1 Then Call DoStandardMessageBox(nothingtodisplaymessage)

            'causes trouble if you do planned for example, first
            .setmiscproperty("hidebaseline", 0)
            ' The baseline display setting is reset to 0 before a final refresh of the whole
            ' chart.
            .refresh()

            ' Called last, after the refresh, and reached only when the escape key did not end the
            ' Sub early.
            .KeepScheduleOpen()
        End With

    End Sub

End Module
