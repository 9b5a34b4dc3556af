' Groups MS Project tasks into chart rows by a code field and draws those rows as symbols and bars
' in the milestone chart object. PutOutTasksCoded reads chart settings and the columns to show. It
' keeps the configured codes that some task matches, then walks the selected tasks. Each task's
' dates, texts and column values are filed under the row whose code matches the start of its code,
' and a new row is added when no row matches. It then dispatches on ptemplatename to a wrapper
' that calls PutOutCodedRows with a kind, and that sub reads the shared module arrays back out row
' by row, so it must run after the gathering pass.
' PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBars draws one task straight from its
' Task object and needs none of the gathered arrays.
Partial Module MPCCodedSummary

    ''' <summary>
    ''' Does the gathering pass for all coded templates except "codedoutlined", filling module-level
    ''' row arrays indexed by row and by the task's number within that row, then draws through the
    ''' template's wrapper.
    ''' </summary>
    Public Sub PutOutTasksCoded(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Dim Rangestr As Microsoft.Office.Interop.MSProject.Task
        Dim i As Integer
        Dim w As Integer
        Dim z As Integer
        Dim codefound As Boolean
        Dim firstfinishdate As String
        Dim lastfinishdate As String
        Dim baselinestartdate As String
        Dim startdate As String
        Dim finishdate As String
        Dim iNumberOfFields As Integer
        Dim FieldValue As String
        Dim baselinefinishdate As String
        ' Marks which configured codes, 1 to 30, matched at least one task in the project; only
        ' indexes 0 to 30 are set here.
        Dim TaskCodedTemp(36) As Boolean
        Dim LoopX As Integer
        Dim Strsymboltext1 As String
        Dim Strsymboltext2 As String
        Dim Strsymboltext3 As String
        Dim StrStartsymboltext1 As String
        Dim StrStartsymboltext2 As String
        Dim StrStartsymboltext3 As String
        Dim Strsymbolnotefield As String
        Dim Strendsymbolnotefield As String
        Dim Uniqueid As String
        Dim actfinishdate As String
        Dim iNumberOfSections As Integer
        Dim durationdays As Integer
        Dim duration As Integer
        ' Holds the current task's column values at indexes 1 to 20, matching ColumnTypes, until
        ' the task's row is known and they can be copied into ColumnData.
        Dim TextArray(22) As String

        FNname = "PutOutTasksCoded"
        Logthis("1", Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)

        firstfinishdate = ""
        lastfinishdate = ""

        ' Runs before anything below reads the codedcode, codedtitle, codedcolor and related
        ' arrays.
        Call CurrentCodesGetSet(1, ObjMilestones)

        ' A task collection already set by the caller is reused; otherwise the tasks of the active
        ' selection are read.
        If tasks Is Nothing Then
            tasks = ObjProject.Application.ActiveSelection.Tasks
        End If

        ' The outlined template returns before any chart setup below, so none of the settings,
        ' code matching or row arrays in this sub apply to it.
        If ptemplatename = "codedoutlined" Then
            Call PutOutTasksCodedOutlined(ObjProject, ObjMilestones)
            Exit Sub
        End If

        With ObjMilestones

            'compute dynamic roll up summary section amounts
            iNumberOfSections = maxsections

            projtask = 0
            FNname = "PutOutTasksCoded"
            Try
                ' Seeded reversed, so the first task date compared replaces each one; despite its
                ' name, firstfinishdate then follows the earliest start or baseline start, and
                ' lastfinishdate the latest finish or baseline finish.
                firstfinishdate = ProjectFinishDate
                lastfinishdate = ProjectStartDate
            Catch ex As System.Exception
                Dim errtext = "E1"
                Call Logerrormessage(errtext, Reflection.MethodInfo.GetCurrentMethod.Name)
            End Try
            Logthis("2", Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)

            .setmiscproperty("ShowStatusDateLine", 0)

            ' Defaults to 4. Each task later clamps it to 3 through 20, and any value outside that
            ' range becomes 5.
            CompareCodeLength = Getregistrysettinginteger("comparecodelength", "4")

            ' Names the task field read for every task into Uniqueids, which PutOutCodedRows puts
            ' into each symbol's tag string; it defaults to the unique id.
            projectrefreshvariable = Getregistrysetting("projectrefreshvariable", "uniqueid")
            Call Setcommonuniqueid(projectrefreshvariable)

            ' Names the task field whose value decides a task's row, defaulting to text1; a field
            ' name starting with "num" is searched as a number below.
            CodeFieldforDynamicRollup = Getregistrysetting("CodeFieldforDynamicRollup", "text1")
            Call GetTitles()

            bDebugMessages = True
            bDebugMessages = False


            ' Row starts are seeded with the project finish and row finishes with the project
            ' start. This way the min/max tests below take each row's first task dates. Row
            ' baselines are cleared, so the first baseline of each row is taken. The Is Nothing
            ' checks only matter for rows above 29.
            For z = 1 To 29
                Rowstartdates(z) = ProjectFinishDate
                Rowfinishdates(z) = ProjectStartDate
                Rowbaselinestartdates(z) = Nothing
                Rowbaselinefinishdates(z) = Nothing
            Next z

            ' For each of the first 20 columns, a column that is not hidden but has zero width
            ' gets its tag cleared. Each tag is then kept as the task field that column shows, and
            ' those fields are read for every task.
            For z = 1 To 20
                w = SmartStringToInt(.getcolumnproperty(z, "hidden"), 0)
                Width = Smartstringtodouble(.getcolumnproperty(z, "width"))
                If Width = 0 And w = 0 Then
                    .setcolumnproperty(z, "ColumnTag", "")
                End If
                ColumnTypes(z) = .getcolumnproperty(z, "columntag")
            Next z

            .setmiscproperty("IncludeShadingOnPrintsMetafiles", 1)

            Logthis("3", Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)

            ' The two symbols-and-bars templates and the custom template keep their own page,
            ' dependency, font and toolbox settings; every other template is reset to these.
            If ptemplatename <> "codedsymbolsandbars" And ptemplatename <> "codedsymbolsandbars2" Then
                If WhichMain <> "customtemplate" Then
                    .setmiscproperty("ShowPageNumber", 0)
                    .setautomationdependencymode("off")
                    .setmiscproperty("DependencyMode", 0)
                    .setmiscproperty("UseOutlineLevelAttributes", 0)
                    .setconnectorfilltostatus("on")
                    .settoolboxsymbolproperty(1, "Special", "Normal")
                    .settoolboxsymbolproperty(2, "Special", "Normal")

                    .setfontstyle(2, 0, 8)
                    .settoolboxproperty("Combo", 7)

                    ' Gives all 64 toolbox symbols transparent text and date backgrounds.
                    For z = 1 To 64
                        .settoolboxsymbolproperty(z, "TextBack", "Transparent")
                        .settoolboxsymbolproperty(z, "DateBack", "Transparent")
                    Next
                End If
            End If

            ' Cleared before the task loop, which checks the escape key for each task and leaves
            ' the sub at once when it is pressed, without drawing rows or resetting the dependency
            ' mode at the end.
            .ResetEscapeKey()

            msgstringsub = " PutOutTasksdynamicrollup-2"
            Logthis("4 - Number of MS Project Tasks: " & tasks.Count, Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)

            msgstringsub = " PutOutTaskscoded-3"
            msgstringsub = " PutOutTaskscoded-4"
            bcanceltasks = False

            listmax = 0
            ' listmax is zeroed again after this call, so the compaction below numbers rows from 1
            ' whatever the call leaves behind.
            Call Tagthescheduledynamicrollup(ObjProject, ObjMilestones)
            msgstringsub = " PutOutTaskscoded-5"

            For LoopX = 0 To 30
                TaskCodedTemp(LoopX) = False
            Next LoopX

            ' A configured code is kept only if Project's Find locates a task whose code field
            ' matches it. For a "num" field the code must be numeric and is tried with "equals"
            ' and then "="; any other field uses "contains". If a Find raises, the loop stops and
            ' the codes not yet tried stay unmatched.
            Try
                For LoopX = 1 To 30
                    If Not codedcode(LoopX) Is Nothing Or codedcode(LoopX) = " " Then
                        If Left(LCase(CodeFieldforDynamicRollup), 3) = "num" Then

                            If IsNumeric(codedcode(LoopX)) Then
                                codefound = ObjProject.Application.Find(FixedUpText(CodeFieldforDynamicRollup), "equals", codedcode(LoopX))
                                If codefound = False Then
                                    codefound = ObjProject.Application.Find(FixedUpText(CodeFieldforDynamicRollup), "=", codedcode(LoopX))
                                End If
                            End If
                        Else
                            codefound = ObjProject.Application.Find(FixedUpText(CodeFieldforDynamicRollup), "contains", codedcode(LoopX))
                        End If
                        If codefound = True Then
                            TaskCodedTemp(LoopX) = True
                        End If
                    End If
                Next LoopX
            Catch ex As System.Exception
                Dim errtext = "E5"
                Call Logerrormessage(errtext, Reflection.MethodInfo.GetCurrentMethod.Name)
                'No dynamic roll up sections found.
            End Try

            listmax = 0
            ' Packs the matched codes into rows 1..listmax in their configured order. For example,
            ' if only codes 2 and 5 matched, code 2 becomes row 1 and code 5 becomes row 2, with
            ' their titles, colours, symbology and toolbox rows moved along with them.
            For z = 1 To 30

                'remove blanks from coded field entries for codes
                codedcode(z) = Replace(codedcode(z), " ", "")

                'only use entries with at least one character and put these into the arrays
                If Len(codedcode(z)) > 0 Then
                    If TaskCodedTemp(z) = True Then
                        listmax = listmax + 1
                        ' Stored lowercased with its spaces removed, the same form the task codes
                        ' are compared in.
                        CodedTypes(listmax) = LCase(codedcode(z))
                        Sectiontitles(listmax) = codedtitle(z)

                        Sectioncolors(listmax) = Color.FromArgb(codedcolor(z))
                        Sectionsymbology(listmax) = codedsymbology(z)
                        SectionMilestonestoolboxRow(listmax) = codedtoolboxrow(z)
                        SectionMilestonesRow(listmax) = codedmilestonesrow(z)

                    End If
                End If
            Next z


            ' Empties the task count of each kept row; rows added later for unconfigured codes are
            ' zeroed when they are created.
            If listmax > 0 Then
                For z = 1 To listmax
                    Numberofmilestones(z) = 0
                Next z
            End If

            Logthis("5", Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)

            ' For each task: filter it, read its columns, dates and texts, find or add its row,
            ' then append the task to that row and widen the row's date spans.
            For Each Rangestr In tasks
                If Rangestr Is Nothing Then
                Else
                    ' When SelectionFlag is longer than three characters, only tasks that
                    ' TaskSelectFlag accepts are used. Inactive tasks are always skipped. projtask
                    ' counts only the tasks that pass and appears in the progress messages.
                    If Len(SelectionFlag) > 3 And TaskSelectFlag(Rangestr) = False Then GoTo Nexti
                    If Rangestr.Active = False Then GoTo Nexti
                    projtask = projtask + 1

                    msgstringsub = " PutOutTaskscoded-6, task: " & projtask
                    If Checkforescapekey(ObjProject, ObjMilestones) Then
                        Exit Sub
                    End If

                    msgstringsub = " PutOutTaskscoded-7, task: " & projtask
                    startdate = Rangestr.Start

                    ' Column values are read before the task's row is known; they wait in
                    ' TextArray until setupsectiondata copies them.
                    For iNumberOfFields = 1 To 20
                        Try
                            If Not ColumnTypes(iNumberOfFields) Is Nothing Then
                                FieldValue = GetTaskValue(Rangestr, ColumnTypes(iNumberOfFields), ObjProject, ObjMilestones)
                                TextArray(iNumberOfFields) = FieldValue
                            End If
                            y = iNumberOfFields
                        Catch ex As System.Exception
                            Dim errtext = "E1"
                            Call Logerrormessage(errtext, Reflection.MethodInfo.GetCurrentMethod.Name)
                        End Try
                    Next iNumberOfFields

                    finishdate = Rangestr.Finish

                    'compute the incoming info - earliest - latest starts and finishes

                    baselinefinishdate = Rangestr.BaselineFinish
                    baselinestartdate = Rangestr.BaselineStart
                    Percentcomplete = Rangestr.PercentComplete
                    duration = Rangestr.Duration

                    baselinestartdate = Rangestr.BaselineStart
                    msgstringsub = " PutOutTaskscoded-8, task: " & projtask
                    'get symbol coding formatted text strings
                    baselinefinishdate = Rangestr.BaselineFinish
                    actfinishdate = Rangestr.ActualFinish
                    ' Reads the field named by projectrefreshvariable; that value becomes the
                    ' task's id in the symbol tags.
                    Uniqueid = GetTaskValue(Rangestr, projectrefreshvariable, ObjProject, ObjMilestones)

                    msgstringsub = " PutOutTaskscoded-9, task: " & projtask
                    ' Formatted texts for the three finish lines, the three start lines and the
                    ' start and finish note fields, stored per task as symbol labels and notes.
                    Strsymboltext1 = Getformattedsymbolornotetext(Rangestr, FinishSymbolTextLine1, ObjProject, ObjMilestones)
                    Strsymboltext2 = Getformattedsymbolornotetext(Rangestr, FinishSymbolTextLine2, ObjProject, ObjMilestones)
                    Strsymboltext3 = Getformattedsymbolornotetext(Rangestr, FinishSymbolTextLine3, ObjProject, ObjMilestones)

                    StrStartsymboltext1 = Getformattedsymbolornotetext(Rangestr, StartSymbolTextLine1, ObjProject, ObjMilestones)
                    StrStartsymboltext2 = Getformattedsymbolornotetext(Rangestr, StartSymbolTextLine2, ObjProject, ObjMilestones)
                    StrStartsymboltext3 = Getformattedsymbolornotetext(Rangestr, StartSymbolTextLine3, ObjProject, ObjMilestones)
                    Strsymbolnotefield = Getformattedsymbolornotetext(Rangestr, StartSymbolNoteField, ObjProject, ObjMilestones)

                    Strendsymbolnotefield = Getformattedsymbolornotetext(Rangestr, FinishSymbolNoteField, ObjProject, ObjMilestones)

                    ' The raw code value, lowercased; its leading characters decide the row.
                    Fullcodetext = LCase(GetTaskValue(Rangestr, CodeFieldforDynamicRollup, ObjProject, ObjMilestones))


                    ' These repeat the finish note field and the first finish line and feed
                    ' SymbolText and SymbolNote2; PutOutCodedRows attaches SymbolNote2 as each
                    ' task's note.
                    FinishSymbolNoteString = Getformattedsymbolornotetext(Rangestr, FinishSymbolNoteField, ObjProject, ObjMilestones)
                    SymText = Getformattedsymbolornotetext(Rangestr, FinishSymbolTextLine1, ObjProject, ObjMilestones)

                    ' Compare only first "n" characters of code
                    If CompareCodeLength < 3 Or CompareCodeLength > 20 Then CompareCodeLength = 5
                    CodeLen = Len(Fullcodetext)
                    ' Example with length 4: a code "abcd-12" has 7 characters, so CodeText is
                    ' "abcd". A code "ab" is shorter than the key and is kept whole, so it can
                    ' only match a row code that is also "ab".
                    If CompareCodeLength < CodeLen Then
                        ' Compare only the first n characters 
                        ' Note minimum length of code must be key length
                        CodeText = Left(Fullcodetext, CompareCodeLength)
                    Else
                        CodeText = Fullcodetext
                    End If

                    Logthis("6", Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)

                    msgstringsub = " PutOutTaskscoded-10, task: " & projtask
                    If listmax > 0 Then
                        ' i is set to z before each test, so a jump to setupsectiondata files the
                        ' task under the row that matched.
                        For z = 1 To listmax
                            ' Code coding
                            i = z
                            ' Once at least one row exists, a task with a blank code is not placed
                            ' in any row.
                            If IsBlank(CodeText) Then GoTo Nexti
                            If CodeText = "" Then GoTo Nexti
                            Logthis("3 - comparing: " & LCase(CodeText) & " and: " & LCase(CodedTypes(z)), Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)
                            ' The match ignores case and spaces on both sides, and a configured code
                            ' is cut to the compare length as the task's code is.
                            If Replace(LCase(CodeText), " ", "") = Replace(LCase(Left(CodedTypes(z), CompareCodeLength)), " ", "") Then
                                ' Do not add - there is a match
                                Logthis("4 - match", Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)
                                GoTo setupsectiondata
                            End If
                        Next z
                    End If


                    ' With no match, a new row is added. Its title and code are the truncated code
                    ' text, so later tasks with the same leading characters match this row in the
                    ' loop above.
                    listmax = listmax + 1
                    Sectiontitles(listmax) = CodeText
                    CodedTypes(listmax) = CodeText

                    ' iNumberOfSections comes from maxsections; going past it shows the message
                    ' and calls CleanupAndEnd.
                    If listmax > iNumberOfSections Then
                        Call DoStandardMessageBox("Max number of sections(300) exceeded.  Please check your project coding.")
                        Call CleanupAndEnd(ObjProject, ObjMilestones)
                    End If

                    msgstringsub = " PutOutTaskscoded-11, task: " & projtask
                    Logthis("5 - Finished Scanning, number of milestones rows: " & listmax, Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)
                    Numberofmilestones(listmax) = 0
                    i = listmax
' Both paths meet here with i as the task's row, either the matched row or the new one.
setupsectiondata:
                    Numberofmilestones(i) = Numberofmilestones(i) + 1
                    ' Each row holds at most 499 tasks; for a further task the counter is stepped
                    ' back and the task is dropped.
                    If Numberofmilestones(i) > 499 Then
                        Numberofmilestones(i) -= 1

                    Else

                        msgstringsub = "task: " & projtask
                        NMilestonexx = Numberofmilestones(i)

                        ' Copies the task's column values into slot (row, task number in row,
                        ' column), the layout the drawing subs read back.
                        For iNumberOfFields = 1 To 20
                            Try
                                If Not ColumnTypes(iNumberOfFields) Is Nothing Then
                                    ColumnData(i, NMilestonexx, iNumberOfFields) = TextArray(iNumberOfFields)
                                End If
                            Catch ex As System.Exception
                                Dim errtext = "E2 - " & msgstringsub
                                Call Logerrormessage(errtext, Reflection.MethodInfo.GetCurrentMethod.Name)
                            End Try
                        Next iNumberOfFields

                        Logthis("7", Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)

                        ' Every per-task array below uses the same (row, task number) index, so
                        ' slot n of each array describes the same task.
                        FinishSymbolText1(i, NMilestonexx) = Strsymboltext1
                        FinishSymbolText2(i, NMilestonexx) = Strsymboltext2
                        FinishSymbolText3(i, NMilestonexx) = Strsymboltext3

                        StartSymbolText1(i, NMilestonexx) = StrStartsymboltext1
                        StartSymbolText2(i, NMilestonexx) = StrStartsymboltext2
                        StartSymbolText3(i, NMilestonexx) = StrStartsymboltext3
                        StartSymbolNote(i, NMilestonexx) = Strsymbolnotefield

                        FinishSymbolNote(i, NMilestonexx) = Strendsymbolnotefield

                        Finishdates(i, NMilestonexx) = finishdate
                        Startdates(i, NMilestonexx) = startdate
                        Baselinefinishdates(i, NMilestonexx) = baselinefinishdate
                        Baselinestartdates(i, NMilestonexx) = baselinestartdate
                        SymbolText(i, NMilestonexx) = SymText
                        SymbolNote2(i, NMilestonexx) = FinishSymbolNoteString
                        Actualfinishdates(i, NMilestonexx) = actfinishdate
                        Uniqueids(i, NMilestonexx) = Uniqueid
                        ' The task's duration is turned into a day count by ComputeDays3 before it
                        ' is stored.
                        durationdays = ComputeDays3(CDbl(duration), 1, 2, ObjProject, ObjMilestones)
                        Durations(i, NMilestonexx) = durationdays
                        Percentcompletes(i, NMilestonexx) = Percentcomplete
                        ' Example: a 10-day task at 40 percent complete gives 10 * 0.4 = 4 days
                        ' complete.
                        Dayscomplete(i, NMilestonexx) = durationdays * (Percentcomplete / 100)

                        ' The earliest finish is taken from the first task when still unset, then
                        ' lowered by each earlier finish.
                        If Rowearliestfinishdates(i) Is Nothing Then
                            Rowearliestfinishdates(i) = finishdate
                        End If
                        ' Only rows 1 to 29 were seeded earlier, so higher rows start from their
                        ' first task's dates.
                        If Rowstartdates(i) Is Nothing Then
                            Rowstartdates(i) = startdate
                        End If
                        If CDate(startdate) < CDate(Rowstartdates(i)) Then
                            Rowstartdates(i) = startdate
                        End If
                        msgstringsub = " PutOutTaskscoded-13, task: " & projtask
                        If Rowfinishdates(i) Is Nothing Then
                            Rowfinishdates(i) = finishdate
                        End If
                        If CDate(finishdate) > CDate(Rowfinishdates(i)) Then
                            Rowfinishdates(i) = finishdate
                        End If
                        If CDate(finishdate) < CDate(Rowearliestfinishdates(i)) Then
                            Rowearliestfinishdates(i) = finishdate
                        End If


                        ' Widens the overall span across all rows: the earliest start and the
                        ' latest finish seen so far.
                        If CDate(startdate) < CDate(firstfinishdate) Then
                            firstfinishdate = startdate
                        End If
                        If CDate(finishdate) > CDate(lastfinishdate) Then
                            lastfinishdate = finishdate
                        End If

                        'SET DEFAULT POSSIBLE BASELINE DATES (TO DEFAULT) 
                        If iAddProjectSummaryBars = 1 Or FixedUpText(ptemplatename) = "dynamicrollup" Then
                            ' A row takes the first baseline start it sees while its value is
                            ' unset or "na"; after that, only a real, earlier date replaces it.
                            ' Example: baseline starts "NA", day 3 and day 1 give "NA", then day 3
                            ' (since "na" is replaced), then day 1.
                            If Rowbaselinestartdates(i) Is Nothing Or LCase(Rowbaselinestartdates(i)) = "na" Then
                                Rowbaselinestartdates(i) = baselinestartdate
                            Else
                                If Not baselinestartdate Is Nothing AndAlso LCase(baselinestartdate) <> "na" _
                                    AndAlso CDate(baselinestartdate) < CDate(Rowbaselinestartdates(i)) Then
                                    Rowbaselinestartdates(i) = baselinestartdate
                                    ' A baseline start pulls the overall start earlier only when
                                    ' it has just replaced the row's value.
                                    If CDate(baselinestartdate) < CDate(firstfinishdate) Then
                                        firstfinishdate = baselinestartdate
                                    End If
                                End If
                            End If

                            ' Mirrors the start rule: the first usable baseline finish is taken,
                            ' and after that only a later real date replaces it.
                            If Rowbaselinefinishdates(i) Is Nothing Or LCase(Rowbaselinefinishdates(i)) = "na" Then
                                Rowbaselinefinishdates(i) = baselinefinishdate
                            Else
                                If Not baselinefinishdate Is Nothing AndAlso LCase(baselinefinishdate) <> "na" _
                                AndAlso CDate(baselinefinishdate) > CDate(Rowbaselinefinishdates(i)) Then
                                    Rowbaselinefinishdates(i) = baselinefinishdate
                                    If CDate(baselinefinishdate) > CDate(lastfinishdate) Then
                                        lastfinishdate = baselinefinishdate
                                    End If
                                End If
                            End If

                            Logthis("8", Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)
                            ' For dynamicrollup, the row's own span is widened to take in the
                            ' task's baseline dates, so one bar covers both; this needs both
                            ' baseline dates to be something other than "na".
                            If FixedUpText(ptemplatename) = "dynamicrollup" Then
                                If FixedUpText(baselinefinishdate) <> "na" And FixedUpText(baselinestartdate) <> "na" Then
                                    If Not baselinefinishdate Is Nothing And CDate(baselinefinishdate) > CDate(Rowfinishdates(i)) Then
                                        Rowfinishdates(i) = baselinefinishdate
                                    End If
                                    If Not baselinestartdate Is Nothing And CDate(baselinestartdate) < CDate(Rowstartdates(i)) Then
                                        Rowstartdates(i) = baselinestartdate
                                    End If
                                End If


                            End If

                        End If
                    End If

                End If
Nexti:
                msgstringsub = " PutOutTaskscoded-14, task: " & projtask
            Next Rangestr
            ' With no rows, nothing is drawn and the date ranges are not recomputed.
            If listmax = 0 Then
                'Forget it - there are no dynamic roll data here.  Get outta

            Else
                Logthis("9 - done scanning, ready to put out tasks, number of tasks: " & listmax, Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)

                ' Each template name selects a wrapper. "birdsonthewire" draws as the presentation
                ' timeline. A template not listed here gathers its rows but draws nothing in this
                ' sub.
                Select Case FixedUpText(ptemplatename)
                    Case "dynamicrollup"
                        Call Putouttasksdynamicrollup(ObjProject, ObjMilestones)

                    Case "codedfinishdates"
                        Call PutOutTasksCodedFinishDates(ObjProject, ObjMilestones)

                    Case "codedpresentationtimeline", "birdsonthewire"
                        Call PutOutTaskscodedpresentationtimeline(ObjProject, ObjMilestones)

                    Case "codedsymbolsandbars2"
                        Call PutOutTasksCodedSymbolsAndBars2(ObjProject, ObjMilestones)

                    Case "codedoutlined"
                        Call PutOutTasksCodedOutlined(ObjProject, ObjMilestones)

                    Case "codedganttbars"
                        ' iShowBaseline is shared, so it stays 0 after the colour-bar drawing as
                        ' well.
                        iShowBaseline = 0
                        Call PutOutTasksCodedGanttChartColorBars(ObjProject, ObjMilestones)

                    Case "codedganttchart"
                        Call PutOutTasksCodedGanttChart(ObjProject, ObjMilestones)

                    Case "codedsymbolswithslips"
                        Call Putouttaskscodedwithslips(ObjProject, ObjMilestones)

                End Select

                Logthis("10", Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)
                ' Run after the symbols are placed, so the chart's date ranges take in the new
                ' symbols.
                Call RecomputeDateRanges(ObjMilestones)
            End If
            errortext = "DynRollup setmiscp depmode"
            ' The dependency mode is set back to 0 whether or not any rows were drawn.
            .setmiscproperty("DependencyMode", 0)
        End With
    End Sub

    ''' <summary>
    ''' Each of these six wrappers passes one kind to PutOutCodedRows; the kind picks the drawing
    ''' branch there.
    ''' </summary>
    Public Sub Putouttasksdynamicrollup(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Call PutOutCodedRows("rollup", ObjProject, ObjMilestones)
    End Sub

    Public Sub PutOutTasksCodedFinishDates(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Call PutOutCodedRows("finish", ObjProject, ObjMilestones)
    End Sub

    Public Sub PutOutTaskscodedpresentationtimeline(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Call PutOutCodedRows("timeline", ObjProject, ObjMilestones)
    End Sub

    Public Sub PutOutTasksCodedGanttChartColorBars(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Call PutOutCodedRows("colorbars", ObjProject, ObjMilestones)
    End Sub

    Public Sub PutOutTasksCodedGanttChart(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Call PutOutCodedRows("bars", ObjProject, ObjMilestones)
    End Sub

    Public Sub Putouttaskscodedwithslips(ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Call PutOutCodedRows("slips", ObjProject, ObjMilestones)
    End Sub

    ''' <summary>
    ''' Draws the rows that PutOutTasksCoded gathered, one chart line per code (1..listmax) titled
    ''' in column 1. "rollup" draws one bar over the row's date span (and its baseline span when
    ''' baselines are shown); the other kinds draw each task of the row: "finish" and "timeline" a
    ''' finish symbol ("timeline" staggers the labels over three levels), "bars" and "colorbars" a
    ''' start-to-finish bar ("colorbars" in the code's colour, "bars" with the baseline bar below
    ''' when baselines are shown), "slips" the baseline finish joined to the current finish. The
    ''' symbols use the code's toolbox row, as in PutOutTasksCodedSymbolsAndBars2.
    ''' </summary>
    Private Sub PutOutCodedRows(ByVal kind As String, ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Dim i, n, k, toolboxrow, rgbcolor As Integer
        Dim tagstring, basetag As String
        FNname = "PutOutCodedRows " & kind
        With ObjMilestones
            ' Listmax is the same variable as listmax, as Visual Basic names ignore case; rows
            ' 1..listmax are those the gathering pass filled.
            For i = 1 To Listmax
                If Checkforescapekey(ObjProject, ObjMilestones) Then Exit Sub
                ' The page is set for each row before its cells and symbols are written.
                Setthecurrentpagefortask(i, ObjMilestones)
                .putcell(i, 1, Sectiontitles(i))
                toolboxrow = SectionMilestonestoolboxRow(i)
                ' Toolbox symbols come in pairs per toolbox row: 2r - 1 is the start and 2r the
                ' finish, with the next pair, 2r + 1 and 2r + 2, used for baselines. For example,
                ' row 3 uses symbols 5 and 6 and baseline symbols 7 and 8. Values outside 1 to 16
                ' fall back to 1.
                If toolboxrow < 1 Or toolboxrow > 16 Then toolboxrow = 1
                ' RGB packs the colour as R + 256 * G + 65536 * B; for example, pure red (255, 0,
                ' 0) gives 255.
                rgbcolor = RGB(Sectioncolors(i).R, Sectioncolors(i).G, Sectioncolors(i).B)
                msgstringsub = " PutOutCodedRows, row: " & i
                Try
                    If kind = "rollup" Then
                        ' k is the symbol count before adding, so the start symbol becomes number
                        ' k + 1 and is given k + 2, the position of the finish symbol added right
                        ' after it. The baseline pair does the same with k + 4.
                        k = SmartStringToInt(.getnumberofsymbolsinline(i), 0)
                        .AddSymbol(i, FormatTheDateStringShort(ObjMilestones, Rowstartdates(i)), toolboxrow * 2 - 1, toolboxrow, k + 2, 0, 0, 0, 0, 0, Sectiontitles(i), "", "", "")
                        .AddSymbol(i, FormatTheDateStringShort(ObjMilestones, Rowfinishdates(i)), toolboxrow * 2, toolboxrow, 0, 1, 0, 1, 0, 0, "", "", "", "")
                        ' The baseline bar is drawn only when baselines are shown and both
                        ' rolled-up baseline dates are real dates.
                        If iShowBaseline = 1 And SmarterIsDate(Rowbaselinestartdates(i), ObjMilestones) And SmarterIsDate(Rowbaselinefinishdates(i), ObjMilestones) Then
                            .AddSymbol(i, FormatTheDateStringShort(ObjMilestones, Rowbaselinestartdates(i)), toolboxrow * 2 + 1, toolboxrow + 1, k + 4, 0, 0, 0, 0, 0, "", "", "", "")
                            .AddSymbol(i, FormatTheDateStringShort(ObjMilestones, Rowbaselinefinishdates(i)), toolboxrow * 2 + 2, toolboxrow + 1, 0, 1, 0, 1, 0, 0, "", "", "", "")
                        End If
                    Else
                        For n = 1 To Numberofmilestones(i)
                            ' The count is read again for each task because every earlier task has
                            ' added symbols to the line.
                            k = SmartStringToInt(.getnumberofsymbolsinline(i), 0)
                            tagstring = GetSymbolTagString(Uniqueids(i, n), "finish", FinishSymbolTextLine1, FinishSymbolTextLine2, FinishSymbolTextLine3, FinishSymbolNoteField)
                            basetag = GetSymbolTagString(Uniqueids(i, n), "baselinefinish", "none", "none", "none", "none")
                            Select Case kind
                                Case "finish", "timeline"
                                    .AddSymbol(i, FormatTheDateStringShort(ObjMilestones, Finishdates(i, n)), toolboxrow * 2, toolboxrow, 0, 1, 0, 1, Hour(CDate(Finishdates(i, n))), Minute(CDate(Finishdates(i, n))), FinishSymbolText1(i, n), FinishSymbolText2(i, n), FinishSymbolText3(i, n), tagstring)
                                    ' k + 1 is the finish symbol just added; a task at 100 percent
                                    ' is drawn fully complete, and any other task as not complete.
                                    If Percentcompletes(i, n) = 100 Then .setsymbolproperty(i, k + 1, "Percent1Override", 100) Else .setsymbolproperty(i, k + 1, "Percent1Override", 0)
                                    ' The labels cycle through three levels: tasks 1, 2, 3 and 4
                                    ' get levels 0, 1, 2 and 0.
                                    If kind = "timeline" Then .setsymbolproperty(i, k + 1, "verticallevel", (n - 1) Mod 3)
                                Case "bars", "colorbars"
                                    .AddSymbol(i, FormatTheDateStringShort(ObjMilestones, Startdates(i, n)), toolboxrow * 2 - 1, toolboxrow, k + 2, 0, 0, 0, Hour(CDate(Startdates(i, n))), Minute(CDate(Startdates(i, n))), StartSymbolText1(i, n), StartSymbolText2(i, n), StartSymbolText3(i, n), GetSymbolTagString(Uniqueids(i, n), "start", StartSymbolTextLine1, StartSymbolTextLine2, StartSymbolTextLine3, StartSymbolNoteField))
                                    ' The bar's start symbol, number k + 1, carries the task's
                                    ' percent complete.
                                    .setsymbolproperty(i, k + 1, "Percent1Override", Percentcompletes(i, n))
                                    .AddSymbol(i, FormatTheDateStringShort(ObjMilestones, Finishdates(i, n)), toolboxrow * 2, toolboxrow, 0, 1, 0, 1, Hour(CDate(Finishdates(i, n))), Minute(CDate(Finishdates(i, n))), FinishSymbolText1(i, n), FinishSymbolText2(i, n), FinishSymbolText3(i, n), tagstring)
                                    If kind = "colorbars" Then
                                        ' Both ends of the bar, k + 1 and k + 2, take the row's
                                        ' code colour.
                                        .setsymbolproperty(i, k + 1, "SymbolColor", rgbcolor)
                                        .setsymbolproperty(i, k + 2, "SymbolColor", rgbcolor)
                                    ElseIf iShowBaseline = 1 And SmarterIsDate(Baselinestartdates(i, n), ObjMilestones) And SmarterIsDate(Baselinefinishdates(i, n), ObjMilestones) Then
                                        .AddSymbol(i, FormatTheDateStringShort(ObjMilestones, Baselinestartdates(i, n)), toolboxrow * 2 + 1, toolboxrow + 1, k + 4, 0, 0, 0, 0, 0, "", "", "", GetSymbolTagString(Uniqueids(i, n), "baselinestart", "none", "none", "none", "none"))
                                        .AddSymbol(i, FormatTheDateStringShort(ObjMilestones, Baselinefinishdates(i, n)), toolboxrow * 2 + 2, toolboxrow + 1, 0, 1, 0, 1, 0, 0, "", "", "", basetag)
                                    End If
                                Case "slips"
                                    ' The baseline finish is added first and linked to k + 2, the
                                    ' current finish added next, so the joined pair shows the
                                    ' slip. Without a baseline finish, only the current finish is
                                    ' drawn.
                                    If SmarterIsDate(Baselinefinishdates(i, n), ObjMilestones) Then
                                        .AddSymbol(i, FormatTheDateStringShort(ObjMilestones, Baselinefinishdates(i, n)), toolboxrow * 2 + 1, toolboxrow + 1, k + 2, 0, 0, 0, 0, 0, "", "", "", basetag)
                                        .setsymbolproperty(i, k + 1, "Percent1Override", 100)
                                    End If
                                    .AddSymbol(i, FormatTheDateStringShort(ObjMilestones, Finishdates(i, n)), toolboxrow * 2, toolboxrow, 0, 1, 0, 1, Hour(CDate(Finishdates(i, n))), Minute(CDate(Finishdates(i, n))), FinishSymbolText1(i, n), FinishSymbolText2(i, n), FinishSymbolText3(i, n), tagstring)
                            End Select
                            ' The note goes on the last symbol added for this task, which is the
                            ' finish in every branch that adds one.
                            AddNoteToLastSymbolOnRow(ObjMilestones, i, SymbolNote2(i, n))
                        Next n
                    End If
                    ' Symbols are sorted and the row refreshed after all its tasks are added.
                    .sortsymbols(i)
                    .refreshtask(i)
                Catch ex As System.Exception
                    ' An error is logged with the row number, and drawing moves on to the next
                    ' row.
                    Call Logerrormessage("E1 - " & msgstringsub, "PutOutCodedRows")
                End Try
                ' Progress is shown as, for example, "Row: 3 of: 12".
                Refreshstatusform("Row: " & i & " of: " & Listmax, ObjMilestones)
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Places one task's symbols on a chart row for the coded symbols-and-bars templates, in the
    ''' toolbox row given. Symbology 1 is a finish symbol, 2 a start symbol, 6 the baseline bar (when
    ''' the task has one), 7 the finish joined to the baseline finish; the others a start-to-finish
    ''' bar, with the baseline bar one toolbox row lower for 4, 10 and 12. Symbols are tagged from
    ''' the task's tagfield value and shaded by its percent complete.
    ''' </summary>
    Public Sub PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBars(ByVal toolboxrow As Integer, ByVal tagfield As String, ByVal symbology As Integer, ByVal milesrow As Integer,
                    ByVal tsk As Microsoft.Office.Interop.MSProject.Task, ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Dim k As Integer
        Dim tagvalue, toptext As String
        Dim hasbaseline As Boolean
        FNname = "PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBars"
        ' Nothing is drawn for a row below 1 or for a missing task.
        If milesrow < 1 Or tsk Is Nothing Then Exit Sub
        ' Toolbox rows here may go up to 32; any other value falls back to 1.
        If toolboxrow < 1 Or toolboxrow > 32 Then toolboxrow = 1
        Try
            With ObjMilestones
                Setthecurrentpagefortask(milesrow, ObjMilestones)
                ' k is the symbol count before this task, so the first symbol added becomes number
                ' k + 1.
                k = SmartStringToInt(.getnumberofsymbolsinline(milesrow), 0)
                tagvalue = GetTaskValue(tsk, tagfield, ObjProject, ObjMilestones)
                toptext = GetTaskValue(tsk, FinishSymbolTextLine1, ObjProject, ObjMilestones)
                ' A baseline counts only when both its start and finish are real dates.
                hasbaseline = SmarterIsDate(tsk.BaselineStart, ObjMilestones) And SmarterIsDate(tsk.BaselineFinish, ObjMilestones)
                Select Case symbology
                    Case 1
                        ' A lone finish symbol, linked to nothing, labelled with the first finish
                        ' text line and carrying the task's time of day.
                        .AddSymbol(milesrow, FormatTheDateString(ObjMilestones, tsk.Finish), toolboxrow * 2, toolboxrow, 0, 1, 0, 1, Hour(tsk.Finish), Minute(tsk.Finish), toptext, "", "", GetSymbolTagString(tagvalue, "finish", FinishSymbolTextLine1, "", "", ""))
                    Case 2
                        ' A lone start symbol in the odd slot of the pair, also linked to nothing.
                        .AddSymbol(milesrow, FormatTheDateString(ObjMilestones, tsk.Start), toolboxrow * 2 - 1, toolboxrow, 0, 0, 0, 0, Hour(tsk.Start), Minute(tsk.Start), toptext, "", "", GetSymbolTagString(tagvalue, "start", "", "", "", ""))
                    Case 6
                        If hasbaseline Then
                            ' The baseline bar uses the task's own toolbox row, not the row below.
                            .AddSymbol(milesrow, FormatTheDateString(ObjMilestones, tsk.BaselineStart), toolboxrow * 2 - 1, toolboxrow, k + 2, 0, 0, 0, 0, 0, toptext, "", "", GetSymbolTagString(tagvalue, "baselinestart", "none", "none", "none", "none"))
                            .AddSymbol(milesrow, FormatTheDateString(ObjMilestones, tsk.BaselineFinish), toolboxrow * 2, toolboxrow, 0, 1, 0, 1, 0, 0, "", "", "", GetSymbolTagString(tagvalue, "baselinefinish", "none", "none", "none", "none"))
                        End If
                    Case 7
                        If hasbaseline Then
                            ' The current finish takes the start slot and is linked to the
                            ' baseline finish placed after it, so the pair spans the slip.
                            .AddSymbol(milesrow, FormatTheDateString(ObjMilestones, tsk.Finish), toolboxrow * 2 - 1, toolboxrow, k + 2, 0, 0, 0, Hour(tsk.Finish), Minute(tsk.Finish), toptext, "", "", GetSymbolTagString(tagvalue, "finish", FinishSymbolTextLine1, "", "", ""))
                            .AddSymbol(milesrow, FormatTheDateString(ObjMilestones, tsk.BaselineFinish), toolboxrow * 2, toolboxrow, 0, 1, 0, 1, 0, 0, "", "", "", GetSymbolTagString(tagvalue, "baselinefinish", "none", "none", "none", "none"))
                        End If
                    Case Else
                        ' A start-to-finish bar, with the start linked to the finish at k + 2.
                        .AddSymbol(milesrow, FormatTheDateString(ObjMilestones, tsk.Start), toolboxrow * 2 - 1, toolboxrow, k + 2, 0, 0, 0, Hour(tsk.Start), Minute(tsk.Start), toptext, "", "", GetSymbolTagString(tagvalue, "start", "", "", "", ""))
                        .AddSymbol(milesrow, FormatTheDateString(ObjMilestones, tsk.Finish), toolboxrow * 2, toolboxrow, 0, 1, 0, 1, Hour(tsk.Finish), Minute(tsk.Finish), "", "", "", GetSymbolTagString(tagvalue, "finish", FinishSymbolTextLine1, "", "", ""))
                        ' For symbology 4, 10 and 12, the baseline bar is added one toolbox row
                        ' lower and linked through k + 4.
                        If hasbaseline And (symbology = 4 Or symbology = 10 Or symbology = 12) Then
                            .AddSymbol(milesrow, FormatTheDateString(ObjMilestones, tsk.BaselineStart), toolboxrow * 2 + 1, toolboxrow + 1, k + 4, 0, 0, 0, 0, 0, "", "", "", GetSymbolTagString(tagvalue, "baselinestart", "none", "none", "none", "none"))
                            .AddSymbol(milesrow, FormatTheDateString(ObjMilestones, tsk.BaselineFinish), toolboxrow * 2 + 2, toolboxrow + 1, 0, 1, 0, 1, 0, 0, "", "", "", GetSymbolTagString(tagvalue, "baselinefinish", "none", "none", "none", "none"))
                        End If
                End Select
                ' Percent complete is set only when something was added; symbology 6 or 7 without
                ' a baseline adds nothing. It goes on symbol k + 1, the first one placed for this
                ' task.
                If SmartStringToInt(.getnumberofsymbolsinline(milesrow), 0) > k Then
                    .setsymbolproperty(milesrow, k + 1, "Percent1Override", tsk.PercentComplete)
                End If
                ' The row is sorted and refreshed after each single task, since this sub draws one
                ' task per call.
                .sortsymbols(milesrow)
                .refreshtask(milesrow)
            End With
        Catch ex As Exception
            ' Any error in placing the task is logged, and the call ends without rethrowing.
            Logerrormessage("E1", "PutOutSingleRowUsingNumberedSymbologyforCodedSymbolsAndBars")
        End Try
    End Sub

End Module
