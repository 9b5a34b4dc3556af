' Builds Microsoft Project schedules from milestones charts that are reached through late-bound
' objects. Makeschedules either opens each entry of a master schedule list or uses the current
' chart, adds a new project for each, and passes both to CreateProjectScheduleFrommilestones. That
' routine points OBJMilestonesTemp at the chart, adds a text column to a custom task table for
' each exportable chart column, and copies calendar and project dates. It then adds tasks through
' CreateTasksNotInd, one task per row, or CreateTasksInd, tasks per symbol, chosen by a registry
' flag. The task creators read module fields that this setup fills first: numtasks, namecolumn,
' outlineoffset, textcolumns and numberofprojecttasks.
Imports ProjectAddIn1.CommonFunctions1
Imports MSProject = Microsoft.Office.Interop.MSProject

Module MPCCreateProjFromMiles
  Private Baselinesymbols As Integer
  ''' <summary>
  ''' Last used chart line, set before either task creator runs; both creators loop rows 1 to
  ''' numtasks.
  ''' </summary>
  Public numtasks As Integer
  ''' <summary>
  ''' Chart column that holds task names. The column loop copies it into namecolumn, so that column
  ''' is not exported and its text names each task.
  ''' </summary>
  Public numberofrealentries As Integer
  Public Milestonesnamefield As Integer
  Private objproject1 As MSProject.Project
  Private objproject2 As MSProject.Project
  Public namecolumn As Integer
  ''' <summary>
  ''' Cell texts of the row being processed, slots 1 to 20, filled by LoadTextfields and read by
  ''' PutOutTextColumns and the task creators; slot 0 is not used.
  ''' </summary>
  Private textcolumns(30) As String
  Private totalcolumns As Integer
  Private TaskNotes As String
  Private projtasks As MSProject.Tasks
  Private columnname As String
  Private colheadlen As Integer
  Private startdate As String
  Private enddate As String
  Private Worksunday As Integer
  Private Worksaturday As Integer
  ''' <summary>
  ''' Per-symbol flags, indexed from 1, for the row that CreateTasksInd is handling: True once a
  ''' symbol has become a task or has been used as the finish end of one.
  ''' </summary>
  Private SymbolIsAlreadyOnRow(600) As Boolean
  Private columnheading2 As String
  Private columnheading1 As String
  Private ColumnHeading As String
  Private datayesno As String
  ''' <summary>
  ''' Added to chart outline levels in CreateTasksNotInd so that the shallowest chart level becomes
  ''' level 1; set from GetOutLineOffset.
  ''' </summary>
  Private outlineoffset As Integer
  ''' <summary>
  ''' Count of tasks added to the current project. The creators also use it as the index to fetch
  ''' the task just added with Tasks(n).
  ''' </summary>
  Private numberofprojecttasks As Integer
  Private curlevel As Integer
  Private PercentComplete As Double
  Public realnames(26) As Integer
  ''' <summary>
  ''' Chart column numbers of the exported columns, filled from index 1 in the column loop of
  ''' CreateProjectScheduleFrommilestones.
  ''' </summary>
  Private Collist(20) As Integer
  Private taskstartdate As String
  Private taskfinishdate As String
  Private taskbaselinestartdate As String
  Private taskbaselinefinishdate As String

  ''' <summary>
  ''' Entry point: reads the stored milestones file name for the log, asks the current chart for its
  ''' master schedule list, then builds one project per listed chart or one project for the current
  ''' chart.
  ''' </summary>
  Public Sub Makeschedules()
    fnname = "makeschedules"
    Dim name As String
    Dim temparr() As String
    Dim tempcnt As Integer
    Dim i As Integer
    Dim objmilestones1 As Object
    Dim alist As String
    alist = ""
    Dim objmilestones2 As Object
    Dim myitem As Object

    Try
      name = Getregistrysetting("Milestonesfilename", "")
      Logerrormessage("Creating Project Schedule from Milestones, file name: " & name, "")
    Catch ex As Exception
      Logerrormessage("1", "makeschedules")
      HandleUserCancel()
    End Try
    Try
      Logerrormessage("2", "makeschedules")

      Logerrormessage("3", "makeschedules")
      alist = OBJMilestonesTemp.getmasterschedulelist()
      ' Each master list entry is separated by "||||". The loop below stops at tempcnt - 1, so the
      ' final element of the split is never opened.
      temparr = Split(alist, "||||")
      Logerrormessage("4", "makeschedules")
    Catch ex As Exception
      Logerrormessage("5", "makeschedules")
    End Try
    Try
      tempcnt = UBound(temparr)

      Dim iGenerateAllSchedules As Object = Getregistrysettinginteger("igenerateallschedules", "0")
      ' Master list mode needs the registry flag at 1, at least two split elements and a list
      ' longer than 10 characters. For example "a||||b" gives UBound 1 and so one schedule, if the
      ' length test passes; any other case converts only the current chart.
      If ((iGenerateAllSchedules = 1) And (tempcnt > 0) And (Len(alist) > 10)) Then
        Logthis("Using Master Schedule List", "")
        For i = 0 To tempcnt - 1
          ' Each list entry is passed to MPCWizMain.Getmilestonesobjectfile2 to get its chart, and
          ' the same entry is stored in the new project's Comments.
          objmilestones2 = MPCWizMain.Getmilestonesobjectfile2(temparr(i))
          objproject2 = MicrosoftProjectObject.Application.Projects.Add
          objproject2.Application.AppMaximize()
          ' New tasks in these projects default to fixed units.
          objproject2.DefaultTaskType = MSProject.PjTaskFixedType.pjFixedUnits
          objproject2.Comments = temparr(i)
          Logthis("Creating Microsoft Project Schedule: " & objproject2.Name, "")
          CreateProjectScheduleFrommilestones(objproject2, objmilestones2)
        Next i
      Else
        objproject2 = MicrosoftProjectObject.Application.Projects.Add
        ' i is still 0 here, so the first split element goes into Comments.
        objproject2.Comments = temparr(i)
        objproject2.Application.AppMaximize()
        objproject2.DefaultTaskType = MSProject.PjTaskFixedType.pjFixedUnits
        Logthis("Creating Microsoft Project Schedule: " & objproject2.Name, "")
        CreateProjectScheduleFrommilestones(objproject2, OBJMilestonesTemp)
      End If
    Catch ex As Exception
      Logthis("6", "makeschedules")

    End Try
    Try
      ' Runs after either branch and drops the module and local references to the last project and
      ' charts.
      OBJMilestonesTemp.destroymodelessmessage()
      objproject2.Application.AppMaximize()
      objproject2 = Nothing
      OBJProject = Nothing
      objmilestones1 = Nothing
      objmilestones2 = Nothing
      myitem = Nothing
    Catch ex As Exception
      Logthis("7`", "makeschedules")
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' Adds a text field column to the custom task table GARTEDORMilestonesEntry1 with the given
  ''' heading. The Create argument of TableEdit is True only for "text1"; every other field is
  ''' passed with it False. Because width is ByRef, a clamped value goes back to a caller's
  ''' variable.
  ''' </summary>
  Public Sub Setuptable(ByRef objproject2 As MSProject.Project,
                          ByRef fieldname As String,
                     ByRef ColumnHeading As String,
                     ByRef width As Integer)
    fnname = "setuptable"
    Try
      ' Widths outside 0 to 50 become 20, so 60 becomes 20 and 50 stays 50.
      If width < 0 Or width > 50 Then width = 20
      If fieldname = "text1" Then
        objproject2.Application.TableEdit("GARTEDORMilestonesEntry1", True, True, True, , , fieldname, ColumnHeading, width, 0, True, False, , , -1)
      Else
        objproject2.Application.TableEdit("GARTEDORMilestonesEntry1", True, False, True, , , fieldname, ColumnHeading, width, 0, True, False, , , -1)
      End If
    Catch ex As Exception
      Logthis("1", "setuptable")
    End Try
  End Sub

  ''' <summary>
  ''' Decides whether a chart column becomes a text column in the project. The name column is
  ''' excluded, and so is any column whose SmartColumn marks it as a date, duration, percent, task
  ''' number, outline or baseline value.
  ''' </summary>
  Public Function ShouldIexportthiscolumn(ByVal namecolumn As Integer, ByVal colnum As Integer) As Boolean
    If namecolumn = colnum Then
      ShouldIexportthiscolumn = False
      Exit Function
    End If

    Dim cn As String
    Dim cn1 As String
    cn = LCase(OBJMilestonesTemp.getcolumnproperty(colnum, "SmartColumn"))
    cn1 = LCase(OBJMilestonesTemp.getcolumnproperty(colnum, "columntag"))

    Select Case cn
      Case "startdate"
        ShouldIexportthiscolumn = False
      Case "enddate"
        ShouldIexportthiscolumn = False
      Case "duration"
        ShouldIexportthiscolumn = False
      Case "percentcomplete"
        ShouldIexportthiscolumn = False
      Case "tasknumber"
        ShouldIexportthiscolumn = False
      Case "outlinelevel"
        ShouldIexportthiscolumn = False
      Case "usedduration"
        ShouldIexportthiscolumn = False
      Case "remainingduration"
        ShouldIexportthiscolumn = False
      Case "timeaheadbehind"
        ShouldIexportthiscolumn = False
      Case "baselinestart"
        ShouldIexportthiscolumn = False
      Case "baselineend"
        ShouldIexportthiscolumn = False
      Case "baselineduration"
        ShouldIexportthiscolumn = False
        Case Else
          ShouldIexportthiscolumn = True
    End Select
    ' The tag test runs after the SmartColumn test and can only turn True into False. For example,
    ' SmartColumn "notes" with columntag "duration" is still not exported.
    Select Case cn1
      Case "percentcomplete"
        ShouldIexportthiscolumn = False
      Case "outlinelevel"
        ShouldIexportthiscolumn = False
      Case "duration"
        ShouldIexportthiscolumn = False
    End Select

    Return ShouldIexportthiscolumn
  End Function

  ''' <summary>
  ''' Reads cells 1 to 20 of the chart row into textcolumns and cleans each one. A cell whose read
  ''' throws keeps whatever its slot held from the row before.
  ''' </summary>
  Public Sub LoadTextfields(ByVal Milestonestask As Integer)
    Dim i As Integer
    For i = 1 To 20
      Try
        textcolumns(i) = OBJMilestonesTemp.getcelltext(Milestonestask, i)
        textcolumns(i) = Cleanupstring(textcolumns(i))
      Catch ex As Exception
        Logthis("CreateProjectSchedulefromMilestones: skipping columns", "CreateProjectSchedulefromMilestones")
      End Try
    Next i
  End Sub

  ''' <summary>
  ''' Copies each non-empty textcolumns entry into Text1 to Text20 of the task, so empty entries
  ''' leave the task field as it was. When iTagforrefresh is 1, it first writes the task's UniqueID
  ''' into the tag of each of the row's 20 cells.
  ''' </summary>
  Public Sub PutOutTextColumns(ByVal CurrentTask As MSProject.Task,
                               ByVal MilestonesTask As Integer)
    Dim tempstring As String
    Dim j As Integer
    Dim rtag As String
    CurrentTask.Estimated = "No"
    Dim iTagforrefresh As Object = Getregistrysettinginteger("iTagforrefresh", 0)
    rtag = CurrentTask.UniqueID
    If iTagforrefresh = 1 Then
      For j = 1 To 20
        OBJMilestonesTemp.putcelltag(MilestonesTask, j, rtag)
      Next
    End If


    ' tempstring records the last column tried so the catch can log it. An exception ends the
    ' copy, and the remaining columns are not written.
    tempstring = ""
    Try
      If Len(textcolumns(1)) > 0 Then
        tempstring = "text column1: " & textcolumns(1) & "length: " & Len(textcolumns(1))
        CurrentTask.Text1 = textcolumns(1)
      End If

      If Len(textcolumns(2)) > 0 Then
        tempstring = "text column2: " & textcolumns(2) & "length: " & Len(textcolumns(2))
        CurrentTask.Text2 = textcolumns(2)
      End If

      If Len(textcolumns(3)) > 0 Then
        tempstring = "text column3: " & textcolumns(3) & "length: " & Len(textcolumns(3))
        CurrentTask.Text3 = textcolumns(3)
      End If

      If Len(textcolumns(4)) > 0 Then
        tempstring = "text column4: " & textcolumns(4) & "length: " & Len(textcolumns(4))
        CurrentTask.Text4 = textcolumns(4)
      End If

      If Len(textcolumns(5)) > 0 Then
        tempstring = "text column5: " & textcolumns(5) & "length: " & Len(textcolumns(5))
        CurrentTask.Text5 = textcolumns(5)
      End If

      If Len(textcolumns(6)) > 0 Then
        tempstring = "text column6: " & textcolumns(6) & "length: " & Len(textcolumns(6))
        CurrentTask.Text6 = textcolumns(6)
      End If

      If Len(textcolumns(7)) > 0 Then
        tempstring = "text column7: " & textcolumns(7) & "length: " & Len(textcolumns(7))
        CurrentTask.Text7 = textcolumns(7)
      End If

      If Len(textcolumns(8)) > 0 Then
        tempstring = "text column8: " & textcolumns(8) & "length: " & Len(textcolumns(8))
        CurrentTask.Text8 = textcolumns(8)
      End If

      If Len(textcolumns(9)) > 0 Then
        tempstring = "text column9: " & textcolumns(9) & "length: " & Len(textcolumns(9))
        CurrentTask.Text9 = textcolumns(9)
      End If

      If Len(textcolumns(10)) > 0 Then
        tempstring = "text column10: " & textcolumns(10) & "length: " & Len(textcolumns(10))
        CurrentTask.Text10 = textcolumns(10)
      End If

      If Len(textcolumns(11)) > 0 Then
        tempstring = "text column11: " & textcolumns(11) & "length: " & Len(textcolumns(11))
        CurrentTask.Text11 = textcolumns(11)
      End If

      If Len(textcolumns(12)) > 0 Then
        tempstring = "text column12: " & textcolumns(12) & "length: " & Len(textcolumns(12))
        CurrentTask.Text12 = textcolumns(12)
      End If

      If Len(textcolumns(13)) > 0 Then
        tempstring = "text column13: " & textcolumns(13) & "length: " & Len(textcolumns(13))
        CurrentTask.Text13 = textcolumns(13)
      End If

      If Len(textcolumns(14)) > 0 Then
        tempstring = "text column14: " & textcolumns(14) & "length: " & Len(textcolumns(14))
        CurrentTask.Text14 = textcolumns(14)
      End If

      If Len(textcolumns(15)) > 0 Then
        tempstring = "text column15: " & textcolumns(15) & "length: " & Len(textcolumns(15))
        CurrentTask.Text15 = textcolumns(15)
      End If

      If Len(textcolumns(16)) > 0 Then
        tempstring = "text column16: " & textcolumns(16) & "length: " & Len(textcolumns(16))
        CurrentTask.Text16 = textcolumns(16)
      End If

      If Len(textcolumns(17)) > 0 Then
        tempstring = "text column17: " & textcolumns(17) & "length: " & Len(textcolumns(17))
        CurrentTask.Text17 = textcolumns(17)
      End If

      If Len(textcolumns(18)) > 0 Then
        tempstring = "text column18: " & textcolumns(18) & "length: " & Len(textcolumns(18))
        CurrentTask.Text18 = textcolumns(18)
      End If

      If Len(textcolumns(19)) > 0 Then
        tempstring = "text column19: " & textcolumns(19) & "length: " & Len(textcolumns(19))
        CurrentTask.Text19 = textcolumns(19)
      End If

      If Len(textcolumns(20)) > 0 Then
        tempstring = "text column20: " & textcolumns(20) & "length: " & Len(textcolumns(20))
        CurrentTask.Text20 = textcolumns(20)
      End If
    Catch ex As Exception
      Logthis(tempstring, "CreateProjectScheduleFrommilestones")
    End Try

  End Sub

  ''' <summary>
  ''' Fills a new project from the chart in this order: table columns, Gantt view, title, calendar,
  ''' project dates, tasks, bar formats, then recalculation. It also makes objmilestones1 the
  ''' module-wide chart that every helper here reads.
  ''' </summary>
  Public Sub CreateProjectScheduleFrommilestones(ByRef Objproject2 As MSProject.Project,
                                                ByRef objmilestones1 As Object)
    fnname = "CreateProjectScheduleFrommilestones"
    Dim container As Object
    Dim ablankcell As Integer
    Dim iBreakupindmilestones As Object

    Objproject2.Application.SelectAll()
    Objproject2.Application.Calculation = MSProject.PjCalculation.pjAutomatic
    objmilestones1.use20columns()


    ' Copies the built-in Entry task table into the custom table, which Setuptable then extends.
    Objproject2.Application.TableEdit("Entry", True, True, False, "GARTEDORMilestonesEntry1")
    namecolumn = 1
    totalcolumns = 0
    namecolumn = 0
    numberofprojecttasks = 0
    Objproject2.Application.AppMaximize()
    container = objmilestones1
    ' From here on ShouldIexportthiscolumn, LoadTextfields, GetOutLineOffset, GetIndexOfSymbol and
    ' both task creators read this chart.
    OBJMilestonesTemp = objmilestones1
    ' The offset must be known before any task gets an outline level.
    outlineoffset = GetOutLineOffset()
    Dim iiLoop As Integer
    'now the columns
    Try
      For iiLoop = 1 To 20
        datayesno = objmilestones1.getcolumnproperty(iiLoop, "doescolumnhavedata")
        columnheading1 = objmilestones1.getcolumnproperty(iiLoop, "HeadingLine1")
        columnheading2 = objmilestones1.getcolumnproperty(iiLoop, "HeadingLine2")
        ColumnHeading = Trim(columnheading1) & " " & Trim(columnheading2)
        colheadlen = Len(ColumnHeading)
        namecolumn = Milestonesnamefield
        If Not Milestonesnamefield = iiLoop Then
          ' A column qualifies if it reports data or if its joined heading is longer than one
          ' character. Two blank heading lines join to " ", which has length 1, so a column with
          ' no heading and no data is skipped.
          If LCase(datayesno) = "yes" Or colheadlen > 1 Then
            ' Only a hidden value of 0 lets the column through.
            ablankcell = objmilestones1.getcolumnproperty(iiLoop, "hidden")
            If ablankcell = 0 Then
              If ShouldIexportthiscolumn(namecolumn, iiLoop) = True Then
                totalcolumns += 1
                Collist(totalcolumns) = iiLoop
                columnheading1 = objmilestones1.getcolumnproperty(iiLoop, "HeadingLine1")
                columnheading2 = objmilestones1.getcolumnproperty(iiLoop, "HeadingLine2")
                ColumnHeading = Trim(columnheading1) & " " & Trim(columnheading2)
                ' Chart column n maps to project field Textn; for example column 7 gives "text7",
                ' the same numbering that PutOutTextColumns writes.
                columnname = "text" & Trim(Str(iiLoop))
                Setuptable(Objproject2, columnname, ColumnHeading, 10)
              End If
            End If
          End If
        End If
      Next iiLoop
    Catch ex As Exception
      Logthis("0.1", "CreateProjectScheduleFrommilestones")

    End Try
    Try
      Logthis("CreateProjectSchedulefromMilestones: Apply a gantt view", "CreateProjectSchedulefromMilestones")
      ApplyAGanttView2(Objproject2)
      Objproject2.DefaultDurationUnits = MSProject.PjUnit.pjDay
      Objproject2.Title = objmilestones1.gettitle1
      Objproject2.Subject = objmilestones1.gettitle2

      Worksaturday = objmilestones1.GetMiscProperty("WorkSaturday")

      Objproject2.Application.TableApply("GARTEDORMilestonesEntry1")

      Worksunday = objmilestones1.GetMiscProperty("WorkSunday")

      ' WeekDays(7) is Saturday and WeekDays(1) is Sunday in the Project calendar. Days are only
      ' switched on here, never off.
      If Worksaturday = 1 Then
        Objproject2.Calendar.WeekDays(7).Working = True
      End If
      If Worksunday = 1 Then
        Objproject2.Calendar.WeekDays(1).Working = True
      End If
      Objproject2.Application.TableApply("GARTEDORMilestonesEntry1")
      ' Adds Text25, headed "date"; CreateTasksInd stores each symbol's date in it.
      Setuptable(Objproject2, "text25", "date", 10)

      numtasks = objmilestones1.getlastusedline()

      ' With no used lines, task creation and the date setup are skipped, and only the timescale
      ' and formatting steps run.
      If numtasks < 1 Then GoTo NoTasks
      Objproject2.Application.AppMaximize()
      startdate = objmilestones1.getstartdate()
      enddate = objmilestones1.getenddate()
      Objproject2.ProjectFinish = enddate
      Objproject2.ProjectStart = startdate
      Logthis("CreateProjectSchedulefromMilestones: set project start date to : " & Objproject2.ProjectStart, "CreateProjectSchedulefromMilestones")
      Logthis("CreateProjectSchedulefromMilestones: set project finish date to : " & Objproject2.ProjectFinish, "CreateProjectSchedulefromMilestones")

      objmilestones1.RemoveSymbolCommands("On")


    Catch ex As Exception
      Logthis("1", "CreateProjectScheduleFrommilestones")

    End Try
    ' A registry value of 1 creates tasks per symbol; any other value, including a missing
    ' setting, creates one task per row.
    iBreakupindmilestones = Getregistrysettinginteger("iBreakupindmilestones", "0")
    If iBreakupindmilestones <> 1 Then
      CreateTasksNotInd()
    Else
      CreateTasksInd()
    End If
NoTasks:
    Logthis("CreateProjectScheduleFrommilestones TimescaleEdit", "CreateProjectSchedulefromMilestones")
    Objproject2.Application.TimescaleEdit(, , , , , , , , , , , , , , , , , , , , 2)
    Objproject2.Application.TimescaleEdit(0, 1, 0, 4, 1, 1, 1, 1, True, True, , True, False, False)


    projtasks = Objproject2.Tasks
    Try
      ' Summary tasks and milestones keep their default bars. The other tasks get one bar style,
      ' and the two "name" arguments put the task name as bar text.
      For Each mytask As MSProject.Task In projtasks
        If mytask.Summary = True Then Continue For
        If mytask.Milestone = True Then Continue For

        Objproject2.Application.GanttBarFormat(mytask.ID, 6, 4, 1, 11, 4, 7, 11, 5, 1, 11, "name", "name")
      Next
    Catch ex As Exception
      Logthis("error caught 2.1", "CreateProjectScheduleFromMilestones")

    End Try
    Logthis("Added " & numberofprojecttasks & " tasks to Project file.", "")
    Logthis("CreateProjectScheduleFrommilestones done", "CreateProjectSchedulefromMilestones")
    Objproject2.AutoSplitTasks = False
    Objproject2.Application.CalculateProject()
    objmilestones1.KeepScheduleOpen()

    Objproject2.Application.ZoomTimescale(, True)
    Objproject2.Application.AppMaximize()
  End Sub

  ''' <summary>
  ''' Adds a title task, then one task per chart row from 1 to numtasks. Each task is named by the
  ''' name column, or by column 10 when namecolumn is 0, and takes its dates, outline level, text
  ''' fields and, optionally, percent complete from the row. It also tags the row's first and last
  ''' normal and baseline symbols with the task's UniqueID and the task field each one stands for.
  ''' </summary>
  Public Sub CreateTasksNotInd()

    Dim blanktaskcell As Boolean
    Dim symboltype As String 'the type of symbol found in the row
    Dim Currentrow As Integer 'the Symbol position in the first dimension of the array
    Dim Symboltext As String 'the Symbols text associated with this Symbol
    Dim starttaskdate As String
    Dim endtaskdate As String
    Dim baselinestarttaskdate As String
    Dim baselineendtaskdate As String
    Dim symbolnumber As Integer
    Dim cursymbol As Integer
    Dim toolboxnumber As Integer

    Dim sstartcolumn As Integer
    Dim sfinishcolumn As Integer
    Dim bsstartcolumn As Integer
    Dim bsfinishcolumn As Integer

    Dim NewTask As MSProject.Task

    Dim symbolstartstring As String
    Dim symbolfinishstring As String
    Dim symbolfinishstring2 As String
    Dim symbolstartstring2 As String

    Dim baselinesymbolcount As Integer
    Dim Alreadythere As Boolean
    Dim heighrow As Integer
    Dim msg As String
    Dim curlevel As Integer
    Dim PercentComplete As Double

    Dim namefrommiles As String
    numberofprojecttasks = 0
    Dim rowsscanned As Integer = 0


    ' The first task takes the chart's three title parts, cut to 254 characters, or "Project" when
    ' blank. Task indexes are counted from this task, so Tasks(n) finds the row's task
    ' only while nothing else adds tasks to this project.
    namefrommiles = OBJMilestonesTemp.gettitle1() + " " + OBJMilestonesTemp.gettitle2 + " " + OBJMilestonesTemp.gettitle3
    If Len(namefrommiles) > 254 Then namefrommiles = Left(namefrommiles, 254)
    If IsBlank(namefrommiles) Then
      namefrommiles = "Project"
    End If

    objproject2.Tasks.Add(namefrommiles)
    numberofprojecttasks += 1
    For Currentrow = 1 To numtasks
      msg = "Scanning Row: " & Currentrow
      Logthis(" CreateProjectSchedulefromMilestones: " & msg, "CreateProjectSchedulefromMilestones")

      curlevel = OBJMilestonesTemp.getoutlinelevel(Currentrow)
      symbolnumber = OBJMilestonesTemp.getnumberofsymbolsinline(Currentrow)
      Logthis("CreateProjectSchedulefromMilestones: number of symbols on this row: " & symbolnumber, "CreateProjectSchedulefromMilestones")
      LoadTextfields(Currentrow)
      If namecolumn > 0 Then
        Symboltext = textcolumns(namecolumn)
      Else
        Symboltext = textcolumns(10)
      End If
      ' Blank names become "Task n"; row 3, for example, gives "Task 3".
      If Symboltext Is Nothing Or Symboltext = "" Then
        Symboltext = "Task " & Currentrow
      End If
      Symboltext = Cleanupstring(Symboltext)
      objproject2.Tasks.Add(Symboltext)
      Logthis("CreateProjectSchedulefromMilestones: add task B: " & Symboltext, "CreateProjectSchedulefromMilestones")
      numberofprojecttasks += 1
      ' Fetches the row's task by count; the title task is index 1, so row r is normally task r +
      ' 1.
      NewTask = objproject2.Tasks(numberofprojecttasks)
      ' Text fields are written here and again after the dates, both times from the textcolumns
      ' loaded for this row.
      PutOutTextColumns(NewTask, Currentrow)

      ' Tags take the form "<UniqueID>,<field>,name". The variable names are crossed:
      ' symbolfinishstring holds ",start" and goes to the first normal symbol, so UniqueID 12
      ' gives "12,start,name" there and "12,finish,name" on the last normal symbol.
      symbolstartstring = Trim(Str(NewTask.UniqueID)) & ",finish,name"
      symbolfinishstring = Trim(Str(NewTask.UniqueID)) & ",start,name"
      symbolfinishstring2 = Trim(Str(NewTask.UniqueID)) & ",baselinestart,name"
      symbolstartstring2 = Trim(Str(NewTask.UniqueID)) & ",baselinefinish,name"

      NewTask.Estimated = "No"
      Logthis("9 CreateProjectScheduleFrommilestones", "CreateProjectSchedulefromMilestones")
      ' When the offset level is 1 to 19, the block below sets it again. The first row is always
      ' forced to level 1.
      If curlevel < 20 Then NewTask.OutlineLevel = curlevel + outlineoffset
      Try
        If Currentrow = 1 Then curlevel = 1 - outlineoffset
        ' With outlineoffset -1, chart level 3 becomes task level 2. A sum of 0, or of 20 and
        ' above, keeps the level set on the line before.
        If curlevel + outlineoffset < 20 And curlevel + outlineoffset > 0 Then
          NewTask.OutlineLevel = curlevel + outlineoffset
        End If
        Dim iResizerows As Object = Getregistrysettinginteger("iResizerows", "0")
        If iResizerows = 1 Then
          Logthis("Create Project Schedule: setting row height ", "CreateProjectSchedulefromMilestones")
          If heighrow > 1 Then
            objproject2.Application.SetRowHeight(heighrow, NewTask.UniqueID, True)
          End If
        End If
      Catch ex As Exception
        Logthis("9", "CreateProjectScheduleFrommilestones")

      End Try
      Alreadythere = False
      baselinesymbolcount = 0
      Baselinesymbols = 0
      Logthis("CreateProjectScheduleFrommilestones:  scanning symbols", "CreateProjectSchedulefromMilestones")
      rowsscanned += 1

      If symbolnumber > 0 Then
        For cursymbol = 1 To symbolnumber
          Try
            toolboxnumber = OBJMilestonesTemp.getsymbolproperty(Currentrow, cursymbol, "SymbolType")
            symboltype = OBJMilestonesTemp.gettoolboxsymbolproperty(toolboxnumber, "usage")

            blanktaskcell = False
            If LCase(symboltype) = "normal" Then
              baselinesymbolcount = baselinesymbolcount + 1
            End If
          Catch ex As Exception
            Logthis("9.1", "CreateProjectScheduleFrommilestones")

          End Try
        Next
      End If
      Logthis("CreateProjectScheduleFrommilestones:  creating tasks", "CreateProjectSchedulefromMilestones")

      Try
        curlevel = OBJMilestonesTemp.getoutlinelevel(Currentrow)
        TaskNotes = ""
        NewTask.Notes = TaskNotes
        ' CDate throws on text that is not a date, which skips the rest of this block; a bad start
        ' date leaves the finish and baselines unset.
        starttaskdate = OBJMilestonesTemp.gettaskstartdate(Currentrow)
        endtaskdate = OBJMilestonesTemp.gettaskenddate(Currentrow)
        baselinestarttaskdate = OBJMilestonesTemp.gettaskbaselinestartdate(Currentrow)
        baselineendtaskdate = OBJMilestonesTemp.gettaskbaselineenddate(Currentrow)
        NewTask.Start = CDate(starttaskdate)
        NewTask.Finish = CDate(endtaskdate)
        ' Baselines are written only when the row reports a baseline start date.
        If IsDate(baselinestarttaskdate) Then
          NewTask.BaselineStart = CDate(baselinestarttaskdate)
          NewTask.BaselineFinish = CDate(baselineendtaskdate)
        End If
      Catch ex As Exception
      End Try
      PutOutTextColumns(NewTask, Currentrow)
      ' Each lookup returns 0 when no matching symbol exists, and only found symbols are tagged.
      ' If one symbol is both first and last, the later write wins: the start tag for normal
      ' symbols and the baselinefinish tag for baseline symbols.
      bsstartcolumn = GetIndexOfSymbol("baselinestart", Currentrow)
      sstartcolumn = GetIndexOfSymbol("start", Currentrow)
      bsfinishcolumn = GetIndexOfSymbol("baselinefinish", Currentrow)
      sfinishcolumn = GetIndexOfSymbol("finish", Currentrow)

      If bsstartcolumn > 0 Then
        OBJMilestonesTemp.setsymbolproperty(Currentrow, bsstartcolumn, "SymbolTag", symbolfinishstring2)
      End If
      If bsfinishcolumn > 0 Then
        OBJMilestonesTemp.setsymbolproperty(Currentrow, bsfinishcolumn, "SymbolTag", symbolstartstring2)
      End If
      If sfinishcolumn > 0 Then
        OBJMilestonesTemp.setsymbolproperty(Currentrow, sfinishcolumn, "SymbolTag", symbolstartstring)
      End If
      If sstartcolumn > 0 Then
        OBJMilestonesTemp.setsymbolproperty(Currentrow, sstartcolumn, "SymbolTag", symbolfinishstring)
      End If

      Logthis("CreateProjectScheduleFrommilestones before set % complete", "CreateProjectSchedulefromMilestones")
      PercentComplete = OBJMilestonesTemp.getpercentcomplete(Currentrow)
      ' Negative values become 0; there is no upper bound check here, and the value reaches the
      ' task only when iSetExportPercentComplete is 1.
      If PercentComplete < 0 Then PercentComplete = 0
      Logthis("CreateProjectScheduleFrommilestones set % complete: " & PercentComplete, "CreateProjectSchedulefromMilestones")


      Dim iSetExportPercentComplete1 As Object = Getregistrysettinginteger("iSetExportPercentComplete", "0")
      If iSetExportPercentComplete1 = 1 Then
        NewTask.PercentComplete = PercentComplete
      End If
    Next
  End Sub


  ''' <summary>
  ''' Adds a title task, then for each row a task named from the row at the chart's raw outline
  ''' level, with child tasks one level deeper. If the row has exactly two normal symbols and the
  ''' first symbol's HorizontalConnection is 2 or more, a single child spans the row's task dates.
  ''' Otherwise each symbol that is not a status or comment symbol becomes a child: linked symbols
  ''' give a start-to-finish task and unlinked ones a milestone.
  ''' </summary>
  Public Sub CreateTasksInd()
    'this is for when  more than one milestones symbol on a row
    Dim iSetExportPercentComplete As Object = Getregistrysettinginteger("iSetExportPercentComplete", "0")
    Dim symboltype As String 'the type of symbol found in the row
    Dim Currentrow As Integer 'the Symbol position in the first dimension of the array
    Dim Symboltext As String 'the Symbols text associated with this Symbol
    Dim symboldatevar As String 'the Symbols Date
    Dim symbolnumber As Integer
    Dim cursymbol As Integer
    Dim toolboxnumber As Integer
    Dim NewTask As MSProject.Task
    Dim curlevel As Integer
    Dim Symboltext1 As String
    Dim Symboltext2 As String
    Dim Symboltext3 As String
    Dim linkcolumn As Object 'the symbol on this row that we should link to
    Dim ObjectsOnRow As Integer
    Dim baselinesymbolcount As Integer
    Dim totalBaselinesymbols As Integer
    Dim isbaselinesymbol As Boolean
    ' This local shadows the module field and stays 0, so no outline offset is applied in this
    ' method.
    Dim outlineoffset As Integer

    Dim namefrommiles As String

    outlineoffset = 0
    numberofprojecttasks = 0
    namefrommiles = OBJMilestonesTemp.gettitle1() + " " + OBJMilestonesTemp.gettitle2 + " " + OBJMilestonesTemp.gettitle3
    If Len(namefrommiles) > 254 Then namefrommiles = Left(namefrommiles, 254)
    If IsBlank(namefrommiles) Then
      namefrommiles = "Project"
    End If
    objproject2.Tasks.Add(namefrommiles)
    numberofprojecttasks += 1

    For Currentrow = 1 To numtasks
      LoadTextfields(Currentrow)
      If namecolumn > 0 Then
        Symboltext = textcolumns(namecolumn)
      Else
        Symboltext = textcolumns(10)
      End If

      symbolnumber = OBJMilestonesTemp.getnumberofsymbolsinline(Currentrow)
      ' A row is skipped only when its name text is Nothing and it has no symbols; an empty string
      ' still makes a task.
      If Symboltext Is Nothing And symbolnumber < 1 Then Continue For
      If Symboltext Is Nothing Or Symboltext = "" Then
        Symboltext = "Task " & Currentrow
      End If
      Symboltext = Cleanupstring(Symboltext)

      objproject2.Tasks.Add(Symboltext)

      numberofprojecttasks += 1
      curlevel = OBJMilestonesTemp.getoutlinelevel(Currentrow)
      NewTask = objproject2.Tasks(numberofprojecttasks)
      NewTask.OutlineLevel = curlevel
      baselinesymbolcount = 0
      totalBaselinesymbols = 0


      symbolnumber = OBJMilestonesTemp.getnumberofsymbolsinline(Currentrow)
      For cursymbol = 1 To symbolnumber
        Try
          ' Clears the done flag of each symbol on this row before any child task is made.
          SymbolIsAlreadyOnRow(cursymbol) = False

          toolboxnumber = OBJMilestonesTemp.getsymbolproperty(Currentrow, cursymbol, "SymbolType")

          symboltype = OBJMilestonesTemp.gettoolboxsymbolproperty(toolboxnumber, "usage")
          If LCase(symboltype) = "baseline" Then
            isbaselinesymbol = True
            totalBaselinesymbols += 1
          End If
          isbaselinesymbol = False
          If LCase(symboltype) = "normal" Then baselinesymbolcount += 1
        Catch ex As Exception
          Logthis("9.1", "CreateProjectScheduleFrommilestones")
        End Try
      Next cursymbol

      NewTask = objproject2.Tasks(numberofprojecttasks)
      Try
        ' The first symbol's HorizontalConnection chooses between one spanning child and
        ' per-symbol children.
        linkcolumn = OBJMilestonesTemp.getsymbolproperty(Currentrow, 1, "HorizontalConnection", 1)
      Catch ex As Exception
      End Try
      curlevel = OBJMilestonesTemp.getoutlinelevel(Currentrow) + 1

      ' For example, a row with two normal symbols whose first symbol links to symbol 2 gets one
      ' child that uses the row's start, finish and baseline dates.
      If (baselinesymbolcount = 2) And (linkcolumn >= 2) Then
        Try
          numberofprojecttasks += 1
          objproject2.Tasks.Add(Symboltext)
          NewTask = objproject2.Tasks(numberofprojecttasks)
          taskstartdate = OBJMilestonesTemp.gettaskstartdate(Currentrow)
          taskfinishdate = OBJMilestonesTemp.gettaskenddate(Currentrow)
          taskbaselinestartdate = OBJMilestonesTemp.gettaskbaselinestartdate(Currentrow)
          taskbaselinefinishdate = OBJMilestonesTemp.gettaskbaselineenddate(Currentrow)
          NewTask.Start = CDate(taskstartdate)
          NewTask.Finish = CDate(taskfinishdate)
          If IsDate(taskbaselinestartdate) Then
            NewTask.BaselineStart = CDate(taskbaselinestartdate)
            NewTask.BaselineFinish = CDate(taskbaselinefinishdate)
          End If
          NewTask.OutlineLevel = curlevel
          iSetExportPercentComplete = Getregistrysettinginteger("iSetExportPercentComplete", "0")
          If iSetExportPercentComplete = 1 Then
            PercentComplete = OBJMilestonesTemp.GetPercentComplete(Currentrow)
            If PercentComplete >= 0 And PercentComplete <= 100 Then
              NewTask.PercentComplete = PercentComplete
            End If
          End If
        Catch ex As Exception
        End Try
      Else
        For cursymbol = 1 To symbolnumber
          curlevel = OBJMilestonesTemp.getoutlinelevel(Currentrow) + 1
          If Not SymbolIsAlreadyOnRow(cursymbol) Then
            toolboxnumber = OBJMilestonesTemp.getsymbolproperty(Currentrow, cursymbol, "SymbolType")
            symboltype = LCase(OBJMilestonesTemp.gettoolboxsymbolproperty(toolboxnumber, "usage"))
            If LCase(symboltype) = "status" Or LCase(symboltype) = "comment" Then Continue For

            TaskNotes = OBJMilestonesTemp.getsymbolproperty(Currentrow, cursymbol, "symbolnotes")
            Symboltext1 = OBJMilestonesTemp.GetSymbolPropertyStringWithValues(Currentrow, cursymbol, "SymbolText", 1)
            Symboltext2 = OBJMilestonesTemp.GetSymbolPropertyStringWithValues(Currentrow, cursymbol, "SymbolText", 2)
            Symboltext3 = OBJMilestonesTemp.GetSymbolPropertyStringWithValues(Currentrow, cursymbol, "SymbolText", 3)
            ' With no symbol text the name is "Task row - symbol", for example "Task 4 - 2";
            ' otherwise the three text lines are joined with spaces and cut to 254 characters.
            If (Len(Symboltext1) + Len(Symboltext2) + Len(Symboltext3)) = 0 Then
              Symboltext1 = "Task " & Currentrow & " - " & cursymbol
            Else
              Symboltext1 = Symboltext1 & " " & Symboltext2 & " " & Symboltext3
            End If

            Logthis("CreateProjectSchedulefromMilestones: text: " & Symboltext1, "CreateProjectSchedulefromMilestones")
            If Len(Symboltext1) > 254 Then
              Symboltext1 = Left(Symboltext1, 254)
            End If
            ' HorizontalConnection gives the index of the symbol this one connects to, or 0 for
            ' none; the linked symbol's date becomes the task's Finish.
            linkcolumn = OBJMilestonesTemp.getsymbolproperty(Currentrow, cursymbol, "HorizontalConnection", 1)
            numberofprojecttasks += 1
            objproject2.Tasks.Add(Symboltext1)
            NewTask = objproject2.Tasks(numberofprojecttasks)
            symboldatevar = OBJMilestonesTemp.getsymbolproperty(Currentrow, cursymbol, "date")
            ' Text25 keeps the raw date string, and the same string sets Start.
            NewTask.Text25 = symboldatevar
            NewTask.Start = symboldatevar
            NewTask.OutlineLevel = curlevel
            SymbolIsAlreadyOnRow(cursymbol) = True
            If linkcolumn > 0 Then
              symboldatevar = OBJMilestonesTemp.getsymbolproperty(Currentrow, linkcolumn, "date")
              NewTask.Finish = symboldatevar
              ObjectsOnRow = OBJMilestonesTemp.getsymbolproperty(Currentrow, linkcolumn, "HorizontalConnection", 1)

              ' The linked symbol is marked as used only when it has no onward connection. In a
              ' chain A to B to C, B still becomes its own task ending at C.
              If ObjectsOnRow = 0 Then
                SymbolIsAlreadyOnRow(CInt(linkcolumn)) = True
              End If
            Else
              NewTask.Start = symboldatevar
              NewTask.Milestone = True
            End If

            Try
              If iSetExportPercentComplete = 1 Then
                ' Uses the symbol's own percent override; values outside 0 to 100, such as -1, are
                ' ignored.
                PercentComplete = OBJMilestonesTemp.getsymbolproperty(Currentrow, cursymbol, "Percent1Override")
                If PercentComplete >= 0 And PercentComplete <= 100 Then
                  NewTask.PercentComplete = PercentComplete
                End If
              End If
            Catch ex As Exception
            End Try
          End If
        Next cursymbol
      End If
    Next Currentrow
  End Sub


  ''' <summary>
  ''' Finds a symbol on a row by its toolbox usage. "start" and "baselinestart" scan forward for the
  ''' first normal or baseline symbol, while "finish" and "baselinefinish" scan backward for the
  ''' last one. It returns the 1-based index, or 0 when nothing matches or the type is unknown. For
  ''' usages normal, baseline, normal: start gives 1, finish gives 3, and both baseline types give
  ''' 2.
  ''' </summary>
  Public Function GetIndexOfSymbol(ByVal [type] As String, ByVal taskno As Integer) As Integer
    Dim tnumberofthissymbol As Integer
    Dim tsymboltype As String

    Dim i As Integer
    Dim numberlines As Integer

    GetIndexOfSymbol = 0 'preset
    Dim container As Object = OBJMilestonesTemp
    numberlines = container.getnumberofsymbolsinline(taskno)

    Select Case [type]

      Case "baselinestart"
        For i = 1 To numberlines
          tnumberofthissymbol = container.getsymbolproperty(taskno, i, "SymbolType")
          tsymboltype = LCase(OBJMilestonesTemp.gettoolboxsymbolproperty(tnumberofthissymbol, "usage"))

          If tsymboltype = "baseline" Then
            GetIndexOfSymbol = i
            Exit Function
          End If

        Next
      Case "baselinefinish"
        For i = numberlines To 1 Step -1
          tnumberofthissymbol = container.getsymbolproperty(taskno, i, "SymbolType")
          tsymboltype = LCase(OBJMilestonesTemp.gettoolboxsymbolproperty(tnumberofthissymbol, "usage"))

          If tsymboltype = "baseline" Then
            GetIndexOfSymbol = i
            Exit Function
          End If
        Next
      Case "start"
        For i = 1 To numberlines
          tnumberofthissymbol = container.getsymbolproperty(taskno, i, "SymbolType")
          tsymboltype = LCase(OBJMilestonesTemp.gettoolboxsymbolproperty(tnumberofthissymbol, "usage"))

          If tsymboltype = "normal" Then
            GetIndexOfSymbol = i
            Exit Function
          End If

        Next
      Case "finish"
        For i = numberlines To 1 Step -1
          tnumberofthissymbol = container.getsymbolproperty(taskno, i, "SymbolType")
          tsymboltype = LCase(OBJMilestonesTemp.gettoolboxsymbolproperty(tnumberofthissymbol, "usage"))

          If tsymboltype = "normal" Then
            GetIndexOfSymbol = i
            Exit Function
          End If
        Next
      Case Else

    End Select
    container = Nothing
  End Function

  ''' <summary>
  ''' Returns the amount to add to chart outline levels so that the shallowest becomes 1, and leaves
  ''' that minimum in LowestOutlineLevel. A lowest level of 3 gives -2, 1 gives 0 and 0 gives 1; a
  ''' negative lowest level leaves the offset at 0.
  ''' </summary>
  Public Function GetOutLineOffset() As Integer
    fnname = "GetOutLineOffset"
    Dim mylasttaskrow As Integer
    Dim myoutlinelevel As Integer
    Dim numberofformulasinline As Integer
    Dim i As Integer
    Dim container As Object = OBJMilestonesTemp
    mylasttaskrow = SmartStringToInt(container.getnumberoflines(), 6)

    LowestOutlineLevel = 20
    GetOutLineOffset = 0
    For i = 1 To mylasttaskrow - 1
      myoutlinelevel = SmartStringToInt(container.getoutlinelevel(i), 1)
      numberofformulasinline = SmartStringToInt(container.getnumberofsymbolsinline(i), 0)

      If myoutlinelevel < LowestOutlineLevel Then
        LowestOutlineLevel = myoutlinelevel
      End If
    Next
    If LowestOutlineLevel > 1 Then GetOutLineOffset = 1 - LowestOutlineLevel
    If LowestOutlineLevel = 0 Then
      GetOutLineOffset = 1
    End If
    container = Nothing
  End Function

  ''' <summary>
  ''' Turns line breaks and tabs into spaces, both the real characters and the literal two-character
  ''' texts \n, \r and \t. Strings longer than 255 characters are cut to 254, while a string of
  ''' exactly 255 is left as it is.
  ''' </summary>
  Public Function Cleanupstring(ByVal instring1 As String) As String
    instring1 = Replace(instring1, "\n", " ")
    instring1 = Replace(instring1, "\r", " ")
    instring1 = Replace(instring1, "\t", " ")
    instring1 = Replace(instring1, vbCr, " ")
    instring1 = Replace(instring1, vbTab, " ")
    instring1 = Replace(instring1, vbLf, " ")
    Cleanupstring = instring1
    If Len(Cleanupstring) > 255 Then
      Cleanupstring = Left(Cleanupstring, 254)
    End If
  End Function
  ''' <summary>
  ''' Keeps the current view if its name contains "gantt". Otherwise it applies "Gantt Chart", and
  ''' if that throws, the first task view whose name contains gantt, or else the first task view.
  ''' The views are applied through OBJProject.Application, not through the project passed in.
  ''' </summary>
  Public Sub ApplyAGanttView2(objproject2 As Microsoft.Office.Interop.MSProject.Project)
    fnname = "ApplyAGanttView2"
    'apply a gantt view if there is not already one set
    Dim curview As Object = LCase(objproject2.CurrentView)
    If InStr(curview, "gantt") > 0 Then Exit Sub
    Dim v As Integer
    Dim i As Integer
    Dim chosenview As String
    Dim lowerview As String
    Try
      OBJProject.Application.ViewApply("Gantt Chart")
      Exit Sub
    Catch ex As Exception
    End Try
    If InStr(curview, "gantt") > 0 Then Exit Sub
    Try
      fnname = "ApplyAGanttView2"
      v = MPCWizFns.SmarterC1INT(objproject2.TaskViewList.Count)
      chosenview = objproject2.TaskViewList(1)
      For i = 1 To v
        lowerview = LCase(objproject2.TaskViewList(i))
        If InStr(lowerview, "gantt") > 0 Then
          chosenview = lowerview
          Exit For
        End If
      Next
      OBJProject.Application.ViewApply(chosenview)
    Catch ex As Exception
      Logthis("1", "ApplyAGanttView")
    End Try
  End Sub

End Module
