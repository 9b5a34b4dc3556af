Partial Module MPCCodedSummary

    ''' <summary>
    ''' Groups the active selected tasks into rows keyed by the code field, then hands the rows to
    ''' the routine for the current template. Rows 1..listmax start as the configured codes that
    ''' exist in the project, in configured order. Codes met in tasks that match none of them are
    ''' added after, in the order first seen.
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
        Dim TextArray(22) As String

        FNname = "PutOutTasksCoded"
        Logthis("1", Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)

        firstfinishdate = ""
        lastfinishdate = ""

        Call CurrentCodesGetSet(1, ObjMilestones)

        If tasks Is Nothing Then
            tasks = ObjProject.Application.ActiveSelection.Tasks
        End If

        ' The outlined template does its own grouping and returns before any of the setup or
        ' counters below are touched.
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
                ' These are seeded crosswise (first = project finish, last = project start), so
                ' the first task start lowers firstfinishdate and the first finish raises
                ' lastfinishdate.
                firstfinishdate = ProjectFinishDate
                lastfinishdate = ProjectStartDate
            Catch ex As System.Exception
                Dim errtext = "E1"
                Call Logerrormessage(errtext, Reflection.MethodInfo.GetCurrentMethod.Name)
            End Try
            Logthis("2", Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)

            .setmiscproperty("ShowStatusDateLine", 0)

            CompareCodeLength = Getregistrysettinginteger("comparecodelength", "4")

            projectrefreshvariable = Getregistrysetting("projectrefreshvariable", "uniqueid")
            Call Setcommonuniqueid(projectrefreshvariable)

            CodeFieldforDynamicRollup = Getregistrysetting("CodeFieldforDynamicRollup", "text1")
            Call GetTitles()

            bDebugMessages = True
            bDebugMessages = False


            ' Row starts are seeded with the project finish and row finishes with the project
            ' start. This way the min/max tests below take each row's first task dates. The Is
            ' Nothing checks only matter for rows above 29.
            For z = 1 To 29
                Rowstartdates(z) = ProjectFinishDate
                Rowfinishdates(z) = ProjectStartDate
            Next z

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

                    For z = 1 To 64
                        .settoolboxsymbolproperty(z, "TextBack", "Transparent")
                        .settoolboxsymbolproperty(z, "DateBack", "Transparent")
                    Next
                End If
            End If

            .ResetEscapeKey()

            msgstringsub = " PutOutTasksdynamicrollup-2"
            Logthis("4 - Number of MS Project Tasks: " & tasks.Count, Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)

            msgstringsub = " PutOutTaskscoded-3"
            msgstringsub = " PutOutTaskscoded-4"
            bcanceltasks = False

            listmax = 0
            Call Tagthescheduledynamicrollup(ObjProject, ObjMilestones)
            msgstringsub = " PutOutTaskscoded-5"

            For LoopX = 0 To 30
                TaskCodedTemp(LoopX) = False
            Next LoopX

            Try
                ' A code is kept only if Find locates a task with it. For fields whose name starts
                ' with "num", non-numeric codes are never searched and drop out. Numeric codes try
                ' "equals" and then "=". Other fields use "contains", so a partial match is
                ' enough. If Find throws, the loop stops and later codes stay unflagged.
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
            ' Spaces are stripped before the length test, so a code made only of blanks is
            ' dropped.
            For z = 1 To 30

                'remove blanks from coded field entries for codes
                codedcode(z) = Replace(codedcode(z), " ", "")

                'only use entries with at least one character and put these into the arrays
                If Len(codedcode(z)) > 0 Then
                    If TaskCodedTemp(z) = True Then
                        listmax = listmax + 1
                        CodedTypes(listmax) = LCase(codedcode(z))
                        Sectiontitles(listmax) = codedtitle(z)

                        ' codedcolor holds a packed ARGB integer.
                        Sectioncolors(listmax) = Color.FromArgb(codedcolor(z))
                        Sectionsymbology(listmax) = codedsymbology(z)
                        SectionMilestonestoolboxRow(listmax) = codedtoolboxrow(z)
                        SectionMilestonesRow(listmax) = codedmilestonesrow(z)

                    End If
                End If
            Next z


            ' Only the configured rows are reset here. Rows added while scanning are reset when
            ' they are created.
            If listmax > 0 Then
                For z = 1 To listmax
                    Numberofmilestones(z) = 0
                Next z
            End If

            Logthis("5", Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)

            For Each Rangestr In tasks
                If Rangestr Is Nothing Then
                Else
                    ' A SelectionFlag longer than 3 characters turns on per-task filtering.
                    ' Skipped and inactive tasks do not advance projtask.
                    If Len(SelectionFlag) > 3 And TaskSelectFlag(Rangestr) = False Then GoTo Nexti
                    If Rangestr.Active = False Then GoTo Nexti
                    projtask = projtask + 1

                    msgstringsub = " PutOutTaskscoded-6, task: " & projtask
                    ' Escape leaves the method before any drawing. The DependencyMode reset at the
                    ' end is then not reached.
                    If Checkforescapekey(ObjProject, ObjMilestones) Then
                        Exit Sub
                    End If

                    msgstringsub = " PutOutTaskscoded-7, task: " & projtask
                    startdate = Rangestr.Start

                    ' TextArray is reused across tasks. If GetTaskValue throws for a column, that
                    ' slot keeps the previous task's value, and the copy below stores it.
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
                    Uniqueid = GetTaskValue(Rangestr, projectrefreshvariable, ObjProject, ObjMilestones)

                    msgstringsub = " PutOutTaskscoded-9, task: " & projtask
                    Strsymboltext1 = Getformattedsymbolornotetext(Rangestr, FinishSymbolTextLine1, ObjProject, ObjMilestones)
                    Strsymboltext2 = Getformattedsymbolornotetext(Rangestr, FinishSymbolTextLine2, ObjProject, ObjMilestones)
                    Strsymboltext3 = Getformattedsymbolornotetext(Rangestr, FinishSymbolTextLine3, ObjProject, ObjMilestones)

                    StrStartsymboltext1 = Getformattedsymbolornotetext(Rangestr, StartSymbolTextLine1, ObjProject, ObjMilestones)
                    StrStartsymboltext2 = Getformattedsymbolornotetext(Rangestr, StartSymbolTextLine2, ObjProject, ObjMilestones)
                    StrStartsymboltext3 = Getformattedsymbolornotetext(Rangestr, StartSymbolTextLine3, ObjProject, ObjMilestones)
                    Strsymbolnotefield = Getformattedsymbolornotetext(Rangestr, StartSymbolNoteField, ObjProject, ObjMilestones)

                    Strendsymbolnotefield = Getformattedsymbolornotetext(Rangestr, FinishSymbolNoteField, ObjProject, ObjMilestones)

                    Fullcodetext = LCase(GetTaskValue(Rangestr, CodeFieldforDynamicRollup, ObjProject, ObjMilestones))


                    FinishSymbolNoteString = Getformattedsymbolornotetext(Rangestr, FinishSymbolNoteField, ObjProject, ObjMilestones)
                    SymText = Getformattedsymbolornotetext(Rangestr, FinishSymbolTextLine1, ObjProject, ObjMilestones)

                    ' Compare only first "n" characters of code
                    If CompareCodeLength < 3 Or CompareCodeLength > 20 Then CompareCodeLength = 5
                    CodeLen = Len(Fullcodetext)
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
                        For z = 1 To listmax
                            ' Code coding
                            i = z
                            ' These checks sit inside the loop, so they run only when listmax > 0.
                            ' Then a task with a blank code is dropped after projtask has counted
                            ' it. With listmax = 0, a blank code creates a row with an empty
                            ' title.
                            If IsBlank(CodeText) Then GoTo Nexti
                            If CodeText = "" Then GoTo Nexti
                            Logthis("3 - comparing: " & LCase(CodeText) & " and: " & LCase(CodedTypes(z)), Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)
                            ' The match ignores case and spaces on both sides.
                            If Replace(LCase(CodeText), " ", "") = Replace(LCase(CodedTypes(z)), " ", "") Then
                                ' Do not add - there is a match
                                Logthis("4 - match", Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)
                                GoTo setupsectiondata
                            End If
                        Next z
                    End If


                    ' No existing row matched, so a new row is created and titled with the
                    ' truncated key.
                    listmax = listmax + 1
                    Sectiontitles(listmax) = CodeText
                    CodedTypes(listmax) = CodeText

                    ' A row count above maxsections ends the run through CleanupAndEnd.
                    If listmax > iNumberOfSections Then
                        Call DoStandardMessageBox("Max number of sections(300) exceeded.  Please check your project coding.")
                        Call CleanupAndEnd(ObjProject, ObjMilestones)
                    End If

                    msgstringsub = " PutOutTaskscoded-11, task: " & projtask
                    Logthis("5 - Finished Scanning, number of milestones rows: " & listmax, Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)
                    Numberofmilestones(listmax) = 0
                    i = listmax
' Reached either from a match (i = matching row) or from a new row (i = listmax).
setupsectiondata:
                    Numberofmilestones(i) = Numberofmilestones(i) + 1
                    ' Each row holds at most 499 tasks. Extra tasks are dropped and the count
                    ' stays at 499.
                    If Numberofmilestones(i) > 499 Then
                        Numberofmilestones(i) -= 1

                    Else

                        msgstringsub = "task: " & projtask
                        NMilestonexx = Numberofmilestones(i)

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

                        FinishSymbolText1(i, NMilestonexx) = Strsymboltext1
                        FinishSymbolText2(i, NMilestonexx) = Strsymboltext2
                        FinishSymbolText3(i, NMilestonexx) = Strsymboltext3

                        StartSymbolText1(i, NMilestonexx) = StrStartsymboltext1
                        StartSymbolText2(i, NMilestonexx) = StrStartsymboltext2
                        StartSymbolText2(i, NMilestonexx) = StrStartsymboltext3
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
                        ' Dayscomplete is derived from the converted duration. For example, 10
                        ' days at 40 percent gives 10 * 0.4 = 4.
                        durationdays = ComputeDays3(CDbl(duration), 1, 2, ObjProject, ObjMilestones)
                        Durations(i, NMilestonexx) = durationdays
                        Percentcompletes(i, NMilestonexx) = Percentcomplete
                        Dayscomplete(i, NMilestonexx) = durationdays * (Percentcomplete / 100)

                        ' The earliest finish has no seed, so the first task in the row sets it.
                        If Rowearliestfinishdates(i) Is Nothing Then
                            Rowearliestfinishdates(i) = finishdate
                        End If
                        If Rowstartdates(i) Is Nothing Then
                            Rowstartdates(i) = startdate
                        End If
                        ' Start and Finish always return dates, so CDate here does not fail on
                        ' "NA" the way baseline fields could.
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


                        ' The overall range spans the earliest start and the latest finish, even
                        ' though the variable names say finish.
                        If CDate(startdate) < CDate(firstfinishdate) Then
                            firstfinishdate = startdate
                        End If
                        If CDate(finishdate) > CDate(lastfinishdate) Then
                            lastfinishdate = finishdate
                        End If

                        'SET DEFAULT POSSIBLE BASELINE DATES (TO DEFAULT) 
                        If iAddProjectSummaryBars = 1 Or FixedUpText(ptemplatename) = "dynamicrollup" Then
                            If Rowbaselinestartdates(i) Is Nothing Or LCase(Rowbaselinestartdates(i)) = "na" Then
                                Rowbaselinestartdates(i) = baselinestartdate
                            Else
                                If baselinestartdate < Rowbaselinestartdates(i) And Not baselinestartdate Is Nothing _
                                    And LCase(baselinestartdate) <> "na" Then
                                    Rowbaselinestartdates(i) = baselinestartdate
                                    If baselinestartdate < firstfinishdate Then
                                        firstfinishdate = baselinestartdate
                                    End If
                                End If
                            End If

                            If Rowbaselinefinishdates(i) Is Nothing Or LCase(Rowbaselinefinishdates(i)) = "na" Then
                                Rowbaselinefinishdates(i) = baselinefinishdate
                            Else
                                If baselinefinishdate > Rowbaselinefinishdates(i) And Not baselinefinishdate Is Nothing _
                                And LCase(baselinefinishdate) <> "na" Then
                                    Rowbaselinefinishdates(i) = baselinefinishdate
                                    If baselinefinishdate > lastfinishdate Then
                                        lastfinishdate = baselinefinishdate
                                    End If
                                End If
                            End If

                            Logthis("8", Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)
                            ' Dynamic rollup widens the row span to cover the baselines, but only
                            ' when both baseline dates are set.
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

                ' The drawing routines read the row arrays filled above, indexed 1..listmax and
                ' 1..Numberofmilestones(row).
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
                        ' The colour-bar Gantt is always drawn without baselines.
                        iShowBaseline = 0
                        Call PutOutTasksCodedGanttChartColorBars(ObjProject, ObjMilestones)

                    Case "codedganttchart"
                        Call PutOutTasksCodedGanttChart(ObjProject, ObjMilestones)

                    Case "codedsymbolswithslips"
                        Call Putouttaskscodedwithslips(ObjProject, ObjMilestones)

                End Select

                Logthis("10", Reflection.MethodInfo.GetCurrentMethod.Name, ObjMilestones)
                ' Date ranges are recomputed after drawing so they reflect what the template
                ' placed.
                Call RecomputeDateRanges(ObjMilestones)
            End If
            errortext = "DynRollup setmiscp depmode"
            ' Runs on every path that reaches the end of the method, including when no rows were
            ' found.
            .setmiscproperty("DependencyMode", 0)
        End With
    End Sub

End Module
