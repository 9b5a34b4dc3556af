' Builds the earned-value value sets on a graph object from the project's summary-task timescaled
' data, and sets the graph's calendar to match the project. Setglobalvaluesets is the full load:
' it sets up the calendar, reads the first weekly date, clears all nine sets, then calls each Make
' routine, which hands a field number and a value-set name to Gettsdata. Gettsdata walks the
' timescaled periods and writes each non-zero value through Setcheckvaluesetvalue. The weekly date
' offset depends on firstweeklydate being read after Setvaluesetalignments has set the weekly
' alignment, so the order of these calls matters. GraphUnits, valuesetalignmentconstant,
' firstweeklydate and bVSerrorshown are module-level state shared across all of these calls.
Option Strict Off
Option Explicit On
Imports MSPROJECT = Microsoft.Office.Interop.MSProject

Module MPCEarnedValueGraphs
    ''' <summary>
    ''' Status text used by Makecpispiforolderversions; Gettsdata declares its own local msgstring,
    ''' which hides this field there.
    ''' </summary>
    Dim msgstring As String
    ''' <summary>
    ''' Period date of the value being written, shared by Gettsdata and Makecpispiforolderversions;
    ''' it is reassigned for each period.
    ''' </summary>
    Dim endit As String
    ''' <summary>
    ''' Date of the first weekly slot on the graph. Gettsdata adds seven days per period to it, and
    ''' reads it from the graph if it is still Nothing.
    ''' </summary>
    Dim firstweeklydate As String
    Dim RemainingCost As Double
    ''' <summary>
    ''' Set once Gettsdata has reported a failure, so later series of the same load exit quietly.
    ''' </summary>
    Public bVSerrorshown As Boolean
    ''' <summary>
    ''' Copies the project's working hours, working-day count and week start day onto the graph. For
    ''' XML files it uses fixed hours of 8 to 17 and a five-day week. It also sets the value-set
    ''' alignment through Setvaluesetalignments.
    ''' </summary>
    Public Sub Setupcalendar(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "setupcalendar"

        ' For a custom template the sub returns before Setvaluesetalignments runs, so
        ' valuesetalignmentconstant is not refreshed here.
        If MPCWizMain.WhichMain = "customtemplate" Then
            Exit Sub
        End If

        Dim irow As Integer
        Dim objGraph As Object
        Dim i As Integer
        Dim workdaycount As Integer
        Dim starttime As Integer
        Dim endtime As Integer
        Dim weekdaycount As Integer

        objGraph = ObjMilestones    'sets it to the graph,  not the data

        If bIsFileXML = True Then
        Else
            ' StartWeekOn is read only for non-XML projects. For XML files weekdaycount stays 0,
            ' so the range check below skips WeekStartDay and only the forced value of 2 can
            ' apply.
            weekdaycount = SmarterC1INT(ObjProject.Application.StartWeekOn)
        End If
        If bIsFileXML = False Then
            starttime = Hour((ObjProject.DefaultStartTime))
            endtime = Hour((ObjProject.DefaultFinishTime))
            workdaycount = SmarterC1INT(ObjProject.Calendar.WeekDays.Count)
            workdaycount = 0
            Dim endirow As Integer = SmarterC1INT(ObjProject.Calendar.WeekDays.Count)
            ' Counts the working days on the project calendar; a standard Monday to Friday
            ' calendar gives 5.
            For irow = 1 To endirow
                If ObjProject.Calendar.WeekDays.Item(irow).Working = True Then
                    workdaycount = workdaycount + 1
                End If
            Next irow

        Else
            ' XML files have no Project calendar to read, so a five-day, 8 to 17 week is assumed.
            starttime = 8
            endtime = 17
            workdaycount = 5

        End If

        ' Runs before the GraphUnits test below, so GraphUnits is already in its normalized form
        ' (Daily, Weekly, Monthly or Quarterly) when it is checked.
        Setvaluesetalignments(ObjProject, (ObjMilestones))
        ' A value of 8 is folded to 1 so that it passes the 1 to 7 check before WeekStartDay is
        ' set.
        If weekdaycount = 8 Then
            weekdaycount = 1
        End If

        ' Hours are applied only if start is before finish and both fall in range. For example, 8
        ' and 17 are passed; a start hour of 0 leaves the graph's own hours unchanged.
        If starttime < endtime Then
            If starttime > 0 And starttime < 24 Then
                If endtime > 1 And endtime < 25 Then
                    objGraph.setworkdaystartendtimes(starttime, 0, endtime, 0, 0, 0, 0, 0)
                End If
            End If
        End If

        ' Each detail property is set under two spellings, with and without a space.
        objGraph.setmiscproperty("minutedetail", 1)
        objGraph.setmiscproperty("minute detail", 1)
        objGraph.setmiscproperty("hourly detail", 1)
        objGraph.setmiscproperty("hourlydetail", 1)
        ' With 5 working days, both branches below apply: the Sunday and Saturday flags are set,
        ' and a week start of 1 or 7 is replaced by 2. With 6 working days, only the Sunday branch
        ' runs.
        If weekdaycount > 0 And weekdaycount < 8 Then
            objGraph.setmiscproperty("WeekStartDay", weekdaycount)
        End If

        ' Weekly graphs mark non-working Sundays and Saturdays as work days, while other units
        ' mark them as off. In both cases a week start of 1 or 7 is then moved to 2.
        If LCase(GraphUnits) = "weekly" Then
            If workdaycount < 7 Then
                objGraph.setmiscproperty("worksunday", 1)
                If weekdaycount = 1 Then
                    objGraph.setmiscproperty("Weekstartday", 2)
                End If
            End If
            If workdaycount < 6 Then
                objGraph.setmiscproperty("worksaturday", 1)
                If weekdaycount = 7 Then
                    objGraph.setmiscproperty("Weekstartday", 2)
                End If
            End If

        Else
            If workdaycount < 7 Then
                objGraph.setmiscproperty("worksunday", 0)
                If weekdaycount = 1 Then
                    objGraph.setmiscproperty("Weekstartday", 2)
                End If
            End If
            If workdaycount < 6 Then
                objGraph.setmiscproperty("worksaturday", 0)
                If weekdaycount = 7 Then
                    objGraph.setmiscproperty("Weekstartday", 2)
                End If
            End If

        End If

        objGraph = Nothing
    End Sub

    ''' <summary>
    ''' Does the same calendar setup as Setupcalendar but never reads the project: it uses fixed
    ''' hours of 8 to 17 and five working days. The Saturday branches here test for a week start of
    ''' 6.
    ''' </summary>
    Public Sub Setupcalendarx(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "setupcalendar"

        If MPCWizMain.WhichMain = "customtemplate" Then
            Exit Sub
        End If

        Dim irow As Integer
        Dim objGraph As Object
        Dim weekdaycount As Integer
        Dim starttime As Integer
        Dim endtime As Integer
        Dim workdaycount As Integer

        objGraph = ObjMilestones   'sets it to the graph,  not the data

        starttime = 8
        endtime = 17
        workdaycount = 5


        Setvaluesetalignments(ObjProject, (ObjMilestones))
        If weekdaycount = 8 Then
            weekdaycount = 1
        End If

        If starttime < endtime Then
            If starttime > 0 And starttime < 24 Then
                If endtime > 1 And endtime < 25 Then
                    objGraph.setworkdaystartendtimes(starttime, 0, endtime, 0, 0, 0, 0, 0)
                End If
            End If
        End If

        objGraph.setmiscproperty("minutedetail", 1)
        objGraph.setmiscproperty("minute detail", 1)
        objGraph.setmiscproperty("hourly detail", 1)
        objGraph.setmiscproperty("hourlydetail", 1)
        If weekdaycount > 0 And weekdaycount < 8 Then
            objGraph.setmiscproperty("WeekStartDay", weekdaycount)
        End If

        If LCase(GraphUnits) = "weekly" Then
            If workdaycount < 7 Then
                objGraph.setmiscproperty("worksunday", 1)
                If weekdaycount = 1 Then
                    objGraph.setmiscproperty("Weekstartday", 2)
                End If
            End If
            If workdaycount < 6 Then
                objGraph.setmiscproperty("worksaturday", 1)
                If weekdaycount = 6 Then
                    objGraph.setmiscproperty("Weekstartday", 2)
                End If
            End If

        Else
            If workdaycount < 7 Then
                objGraph.setmiscproperty("worksunday", 0)
                If weekdaycount = 1 Then
                    objGraph.setmiscproperty("Weekstartday", 2)
                End If
            End If
            If workdaycount < 6 Then
                objGraph.setmiscproperty("worksaturday", 0)
                If weekdaycount = 6 Then
                    objGraph.setmiscproperty("Weekstartday", 2)
                End If
            End If

        End If

        objGraph = Nothing
    End Sub

    ''' <summary>
    ''' Prepares the nine earned-value value sets in slots 1 to 9: it clears them, names them, and
    ''' gives each one the same display flags. It must run before any values are written, because
    ''' the Make routines and Gettsdata address the sets by these names.
    ''' </summary>
    Public Sub SetupTHEevvaluesets(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "setupTHEevvaluesets"

        Dim objGraph As Object

        If MPCWizMain.WhichMain = "customtemplate" Then
            Exit Sub
        End If
        ' Clears the once-per-load error flag, so the first Gettsdata failure after this call
        ' shows its message again.
        bVSerrorshown = False

        Dim i As Integer
        objGraph = ObjMilestones    'sets it to the graph,  not the data

        ' Clears slots 1 to 9 so that values from an earlier load do not carry over.
        For i = 1 To 9
            objGraph.clearvalueset(i)
        Next i

        Setvaluesetalignments(ObjProject, (ObjMilestones))

        If MPCWizMain.WhichMain = "customtemplate" Then
            Exit Sub
        End If

        ' The first seven sets also get a tag. SPI and CPI are named but get no tag.
        objGraph.Setvaluesetname(1, "PV")
        objGraph.setvaluesetproperty("PV", "tag", "bcws")

        objGraph.Setvaluesetname(2, "EV")
        objGraph.setvaluesetproperty("EV", "tag", "bcwp")

        objGraph.Setvaluesetname(3, "Baseline Cost")
        objGraph.setvaluesetproperty("Baseline Cost", "tag", "baselinecost")

        objGraph.Setvaluesetname(4, "AC")
        objGraph.setvaluesetproperty("AC", "tag", "ac")

        objGraph.Setvaluesetname(5, "Cost")
        objGraph.setvaluesetproperty("Cost", "tag", "cost")

        objGraph.Setvaluesetname(6, "CV")
        objGraph.setvaluesetproperty("CV", "tag", "cv")

        objGraph.Setvaluesetname(7, "SV")
        objGraph.setvaluesetproperty("SV", "tag", "sv")

        objGraph.Setvaluesetname(8, "SPI")
        objGraph.Setvaluesetname(9, "CPI")

        ' Gives all nine sets the same base settings: type 1, zeroes kept, non-cumulative and
        ' leading zeroes shown.
        For i = 1 To 9
            objGraph.setvaluesetproperty(i, "Type", 1)
            objGraph.setvaluesetproperty(i, "Show", "IgnoreZeroesOff")
            objGraph.setvaluesetproperty(i, "Show", "IgnoreZeroValuesForAverageOff")
            objGraph.setvaluesetproperty(i, "Show", "GraphCumulativeOff")
            objGraph.setvaluesetproperty(i, "Show", "NumericCumulativeOff")
            objGraph.setvaluesetproperty(i, "Show", "NumericOff")
            objGraph.setvaluesetproperty(i, "Show", "LeadingZeroesOn")
        Next i

        ' Slots 1 to 7 are money amounts and are shown as currency. Slots 8 and 9 (SPI, CPI) are
        ' ratios, so they are left out.
        For i = 1 To 7
            objGraph.setvaluesetproperty(i, "Show", "CurrencyOn")
        Next i

        ' Cost and Baseline Cost are the only sets drawn cumulatively.
        objGraph.setvaluesetproperty(5, "Show", "GraphCumulativeOn")
        objGraph.setvaluesetproperty(3, "Show", "GraphCumulativeOn")
        objGraph.setdatagraphproperty(1, "ClearValueSets", 0)
        objGraph.setdatagraphproperty(2, "ClearValueSets", 0)
        objGraph = Nothing
    End Sub

    ''' <summary>
    ''' Runs the full earned-value load. The order is calendar and alignment, then the first weekly
    ''' date, then the current date, then a reset of all nine sets, then filling each set.
    ''' </summary>
    Public Sub Setglobalvaluesets(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "setglobalvaluesets"

        Dim lastdate As String
        Dim objGraph As Object
        Dim laststring As String

        objGraph = ObjMilestones

        ' The status date is set to the formatted project finish date, and that value is formatted
        ' again for the current-date marker.
        projectstatusdate = FormatTheDateStringShort((ObjMilestones), ProjectFinishDate)
        laststring = FormatTheDateStringShort((ObjMilestones), projectstatusdate)
        Setupcalendar(ObjProject, (ObjMilestones))

        ' Read after Setupcalendar so that it reflects the alignment just set; Gettsdata uses it
        ' for every weekly offset.
        firstweeklydate = objGraph.getfirstweeklyvaluesetdate()
        ' XML files reset the current-date marker; other files place it at the formatted status
        ' date.
        If bIsFileXML = True Then
            SetTheCurrentDate("reset", (ObjMilestones))
        Else
            SetTheCurrentDate(laststring, (ObjMilestones))
        End If

        errortext = "Start"
        ' The constant can still be below 1 here if Setupcalendar returned early for a custom
        ' template. In that case the weekly scale and alignment are forced.
        If valuesetalignmentconstant < 1 Then
            valuesetalignmentconstant = 3
            objGraph.GraphUnits = "Weekly"
            objGraph.setvaluesetdatealignment("weekly")
        End If
        ' All nine resets share one Try, so a failure on one set skips the resets that follow it.
        ' Only a single log entry is written.
        Try
            objGraph.resetvaluesetdatesandvalues("pv")
            objGraph.resetvaluesetdatesandvalues("ev")
            objGraph.resetvaluesetdatesandvalues("ac")
            objGraph.resetvaluesetdatesandvalues("cost")
            objGraph.resetvaluesetdatesandvalues("baseline cost")
            objGraph.resetvaluesetdatesandvalues("sv")
            objGraph.resetvaluesetdatesandvalues("cv")
            objGraph.resetvaluesetdatesandvalues("cpi")
            objGraph.resetvaluesetdatesandvalues("spi")
        Catch ex As Exception
            Logerrormessage("E1", "setglobalvaluesets")
        End Try

        ' Each Make routine fills one set by name. Makecpispi comes last because, on older Project
        ' versions, it derives its values from the ACWP, BCWP and BCWS series.
        Makebcwp(ObjProject, (ObjMilestones))
        Makebcws(ObjProject, (ObjMilestones))
        Makeacwp(ObjProject, (ObjMilestones))
        Makecost(ObjProject, (ObjMilestones))
        Makebaselinecost(ObjProject, (ObjMilestones))
        Makesv(ObjProject, (ObjMilestones))
        Makecv(ObjProject, (ObjMilestones))
        Makecpispi(ObjProject, (ObjMilestones))

        objGraph = Nothing
        errortext = "finish"
    End Sub

    ''' <summary>
    ''' Each Make routine passes a fixed field number and a value-set name to Gettsdata and logs any
    ''' exception that escapes. The same numbers are listed in Timescaledfieldnumber.
    ''' </summary>
    Public Sub Makecost(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "makecost"
        Try
            Call Gettsdata(5, valuesetalignmentconstant, "Cost", ObjProject, (ObjMilestones))
        Catch ex As Exception
            Logerrormessage("E1", "makecost")
        End Try
    End Sub

    Public Sub Makebcws(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "makebcws"
        Try
            Call Gettsdata(12, valuesetalignmentconstant, "PV", ObjProject, (ObjMilestones))
        Catch ex As Exception
            Logerrormessage("E1", "makebcws")
        End Try
    End Sub

    Public Sub Makeacwp(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "makeacwp"
        Try
            Call Gettsdata(120, valuesetalignmentconstant, "AC", ObjProject, (ObjMilestones))
        Catch ex As Exception
            Logerrormessage("E1", "makeacwp")
        End Try

    End Sub

    Public Sub Makecv(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "makecv"
        Try
            Call Gettsdata(83, valuesetalignmentconstant, "CV", ObjProject, (ObjMilestones))
        Catch ex As Exception
            Logerrormessage("E1", "makecv")
        End Try
    End Sub


    Public Sub Makesv(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "makesv"
        Try
            Call Gettsdata(13, valuesetalignmentconstant, "SV", ObjProject, (ObjMilestones))
        Catch ex As Exception
            Logerrormessage("E1", "makesv")
        End Try
    End Sub


    Public Sub Makebaselinecost(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "makebaselinecost"
        Try
            Call Gettsdata(6, valuesetalignmentconstant, "Baseline Cost", ObjProject, (ObjMilestones))
        Catch ex As Exception
            Logerrormessage("E1", "makebaselinecost")
        End Try

    End Sub


    Public Sub Makebcwp(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        Try
            MPCWizMain.FNname = "makebcwp"
            Call Gettsdata(11, valuesetalignmentconstant, "EV", ObjProject, (ObjMilestones))
        Catch ex As Exception
            Logerrormessage("E1", "makebcwp")
        End Try
    End Sub
    ''' <summary>
    ''' Fills CPI and SPI. For Project versions before 11 it uses Makecpispiforolderversions;
    ''' otherwise it reads the two ratio fields directly through Gettsdata.
    ''' </summary>
    Public Sub Makecpispi(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "makecpispi"

        Dim objgraph As Object
        Try
            objgraph = ObjMilestones

            If msprojectversion < 11 Then
                Makecpispiforolderversions(ObjProject, (ObjMilestones))
            Else
                Call Gettsdata(537, valuesetalignmentconstant, "CPI", ObjProject, (ObjMilestones))
                Call Gettsdata(538, valuesetalignmentconstant, "SPI", ObjProject, (ObjMilestones))
                ' The ratios are shown without leading zeroes, which overrides the LeadingZeroesOn
                ' set for all nine sets in SetupTHEevvaluesets.
                objgraph.setvaluesetproperty("CPI", "Show", "LeadingZeroesOff")
                objgraph.setvaluesetproperty("SPI", "Show", "LeadingZeroesOff")
            End If
            objgraph = Nothing
        Catch ex As Exception
            Logerrormessage("E1", "makecpispi")
        End Try
    End Sub
    ''' <summary>
    ''' Computes SPI and CPI for each period from the summary task's BCWP, BCWS and ACWP series. If
    ''' bRemainingCost is set, it also writes Cost minus ACWP to "Remaining Funds".
    ''' </summary>
    Public Sub Makecpispiforolderversions(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "makecpispiforolderversions"

        Dim objgraph As Object
        Dim bcwpitem As Object
        Dim bcwsitem As Object
        Dim acwpitem As Object
        Dim c As Integer
        Dim valuett As String
        Dim enddate As String
        Dim rawdate As String
        Dim spiproj As Double
        Dim cpiproj As Double
        Dim tspi As Double
        Dim tscpi As Double
        Dim tsac As Double
        Dim tscv As Double
        Dim tspv As Double
        Dim tsev As Double
        Dim tscost As Double
        Dim tscosttds2 As Double

        objgraph = ObjMilestones

        ' Error log entries from this routine are recorded under the name SetGlobalValueSets.
        MPCWizMain.FNname = "SetGlobalValueSets"
        Dim calstart As String = FormatTheDateStringShort((ObjMilestones), projectstatusdate)
        rawdate = FormatTheDateStringShort((ObjMilestones), ProjectStartDate)
        enddate = FormatTheDateStringShort((ObjMilestones), ProjectFinishDate)

        ' Like Setglobalvaluesets, this overwrites the status date with the project finish date
        ' before the calendar is set up.
        projectstatusdate = FormatTheDateStringShort((ObjMilestones), ProjectFinishDate)
        Setupcalendar(ObjProject, (ObjMilestones))
        ' All three series cover project start to finish at the same scale. The loop below reads
        ' them by the same index c, taking its bound and period dates from the BCWS series.
        acwpitem = ObjProject.ProjectSummaryTask.TimeScaleData(rawdate, enddate, MSPROJECT.PjTaskTimescaledData.pjTaskTimescaledACWP, valuesetalignmentconstant)
        bcwpitem = ObjProject.ProjectSummaryTask.TimeScaleData(rawdate, enddate, MSPROJECT.PjTaskTimescaledData.pjTaskTimescaledBCWP, valuesetalignmentconstant)
        bcwsitem = ObjProject.ProjectSummaryTask.TimeScaleData(rawdate, enddate, MSPROJECT.PjTaskTimescaledData.pjTaskTimescaledBCWS, valuesetalignmentconstant)
        ' If both the summary BCWP and BCWS are zero, nothing is computed and only the cleanup
        ' runs.
        If SmarterC1INT(ObjProject.ProjectSummaryTask.BCWP) = 0 And SmarterC1INT(ObjProject.ProjectSummaryTask.BCWS) = 0 Then
            GoTo finishup
        End If
        ' Each period has its own Try, so a bad period is logged and the loop goes on to the next
        ' one.
        Dim endc As Integer = SmarterC1INT(bcwsitem.Count)
        For c = 1 To endc
            Try
                endit = bcwsitem.Item(c).EndDate
                If bcwpitem Is Nothing Then
                    tsev = 0
                Else
                    tsev = Smartstringtodouble(bcwpitem.Item(c).Value)
                End If
                If bcwsitem Is Nothing Then
                    tspv = 0
                Else
                    tspv = Smartstringtodouble(bcwsitem.Item(c).Value)
                End If
                If acwpitem Is Nothing Then
                    tsac = 0
                Else
                    tsac = Smartstringtodouble(acwpitem.Item(c).Value)
                End If
                ' Example: EV 50 and PV 100 give SPI 0.5. If AC is 0, CPI is set to 0 and no
                ' division takes place.
                If tspv > 0 Then
                    tspi = tsev / tspv
                Else
                    tspi = 0
                End If
                If tsac > 0 Then
                    tscpi = tsev / tsac
                Else
                    tscpi = 0
                End If
                ' Zero ratios are not written, so periods with no PV or AC leave a gap instead of
                ' a zero point.
                If tspi <> 0 Then
                    objgraph.SetglobalValueSetValue("SPI", endit, tspi)
                End If
                msgstring = ("SPI" & c & " of " & bcwsitem.Count)
                Call Refreshstatusform(msgstring, (ObjMilestones))
                If tscpi <> 0 Then
                    objgraph.SetglobalValueSetValue("CPI", endit, tscpi)
                End If
                msgstring = ("CPI" & c & " of " & bcwsitem.Count)
                Call Refreshstatusform(msgstring, (ObjMilestones))
            Catch ex As Exception
                Logerrormessage("E1", "SetGlobalValueSets")
            End Try
        Next c
        Dim costitem As Object
        ' If the cost series cannot be read, Remaining Funds is skipped entirely.
        Try
            costitem = ObjProject.ProjectSummaryTask.TimeScaleData(rawdate, enddate, MSPROJECT.PjTaskTimescaledData.pjTaskTimescaledCost, valuesetalignmentconstant)
        Catch ex As Exception
            GoTo finishup
        End Try
        ' Remaining Funds is shown non-cumulatively. Errors in a period are ignored without
        ' logging.
        If bRemainingCost = True Then
            objgraph.setvaluesetproperty("Remaining Funds", "Show", "GraphCumulativeOff")
            Dim endc22 As Integer = SmarterC1INT(costitem.Count)
            For c = 1 To endc22
                Try
                    endit = costitem.Item(c).EndDate
                    tscosttds2 = Smartstringtodouble(costitem.Item(c).Value)
                    tsac = Smartstringtodouble(acwpitem.Item(c).Value)
                    ' Example: period cost 300 and AC 120 give 180. A result of 0 is not written.
                    RemainingCost = tscosttds2 - tsac
                    If RemainingCost <> 0 Then
                        objgraph.SetglobalValueSetValue("Remaining Funds", endit, RemainingCost)
                        msgstring = ("Remaining Cost" & c & " of " & costitem.Count)
                        Call Refreshstatusform(msgstring, (ObjMilestones))
                    End If
                Catch ex As Exception
                End Try
            Next c
        End If

finishup:
        errortext = "finish"
        objgraph = Nothing
    End Sub

    ''' <summary>
    ''' Loads one timescaled field from the project summary task into the named value set, one point
    ''' per period. Empty and zero values are skipped. The period date is adjusted to the graph
    ''' units before Setcheckvaluesetvalue writes it. On an exception the whole series stops, and a
    ''' message box is shown at most once per load.
    ''' </summary>
    Public Sub Gettsdata(ByVal whichtsdata As Long, ByVal whichscale As Integer, ByVal vsname As String, ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "gettsdata"

        Dim tsvalues As Object
        Dim msgstring As String

        Dim c As Integer
        Dim tsvalue As Double
        Dim irow As Integer
        Dim objTSproject As Object
        Dim counti As Integer
        Dim rawdate As String
        Dim enddate As String
        Dim endrow As Integer
        Dim errorcount As Integer = 0
        ' Field number 0 is what Timescaledfieldnumber returns for an unknown name, so nothing is
        ' loaded.
        If whichtsdata = 0 Then
            Exit Sub
        End If
        Dim errortrappedcount As Integer = 0
        Try
            ' The range is the summary task's start to finish, at the scale passed in by the
            ' caller.
            objTSproject = ObjProject.ProjectSummaryTask
            rawdate = objTSproject.start
            enddate = objTSproject.finish
            tsvalues = objTSproject.TimeScaleData(rawdate, enddate, whichtsdata, whichscale, 1)
            System.GC.Collect()
            endrow = SmarterC1INT(tsvalues.Count)
            For irow = 1 To endrow
                counti = irow
                ' Periods with an empty value are skipped but still count toward the weekly
                ' offset, because the offset is based on irow.
                If Len(tsvalues((irow)).Value) < 1 Then
                    Continue For
                End If
                tsvalue = Smartstringtodouble(tsvalues((irow)).Value)
                ' A converted value of -1 ends the load for this set; later periods are not read.
                If tsvalue = -1 Then
                    Exit Sub
                End If
                ' Zero values are not written, so the graph keeps whatever the reset left in those
                ' slots.
                If tsvalue <> 0 Then
                    tsvalue = Smartstringtodouble(tsvalues((irow)).Value)
                    If Len(tsvalue) < 1 Then
                        Continue For
                    End If
                    endit = tsvalues((irow)).EndDate
                    ' For monthly and quarterly units, each point is moved one day back from the
                    ' period end date onto the previous day.
                    If LCase(GraphUnits) = "monthly" Or LCase(GraphUnits) = "quarterly" Then
                        endit = DateAdd("d", -1, CDate(endit))
                    End If
                    If LCase(GraphUnits) = "weekly" Then
                        Dim offset As Integer
                        ' Weekly points ignore the period's own date. They are placed at
                        ' firstweeklydate plus seven days for each period.
                        If firstweeklydate Is Nothing Then
                            firstweeklydate = (ObjMilestones.getfirstweeklyvaluesetdate)
                        End If
                        ' Example: irow 3 gives an offset of 14 days after the first weekly date.
                        offset = ((irow - 1) * 7)
                        endit = DateAdd("d", offset, CDate(firstweeklydate))
                    Else
                    End If
                    ' Written through the check routine, which retries one day earlier if the
                    ' graph does not hold the value.
                    Call Setcheckvaluesetvalue(vsname, endit, tsvalue, ObjProject, (ObjMilestones))
                    msgstring = (vsname & irow & " of " & (tsvalues.Count))
                    Refreshstatusform(msgstring, (ObjMilestones))
                End If
                System.GC.Collect()
                errortrappedcount += 1
            Next irow
        Catch ex As Exception
            ' After the first failure in a load, later series exit here without a message. The
            ' flag is reset only by SetupTHEevvaluesets and PutOutValueSets.
            If bVSerrorshown = True Then
                Exit Sub
            End If
            errorcount += 1
            If errorcount > 0 Then
                DoStandardMessageBox("An error occurred extracting " & vsname & " timescaled values from Microsoft Project.  Possible solution: Save the project's baseline.")
            End If
            bVSerrorshown = True
        End Try
    End Sub

    ''' <summary>
    ''' Writes one value to a named value set and confirms it by reading it back at the same date.
    ''' If the stored value differs, the value is written again one day earlier.
    ''' </summary>
    Public Sub Setcheckvaluesetvalue(ByRef valuesetname As String, ByRef enddate As String, ByRef valuein As Double, ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "setcheckvaluesetvalue"
        Try
            Dim lastitem As Double
            Dim valuesetlastdate As String
            Dim objgraph As Object
            objgraph = ObjMilestones

            objgraph.SetglobalValueSetValue(valuesetname, enddate, valuein)

            ' The read-back is converted with Smartstringtodouble so that it can be compared with
            ' the Double that was written.
            lastitem = Smartstringtodouble(objgraph.getglobalvaluesetvalue(valuesetname, enddate))
            If valuein <> lastitem Then
                ' Example: 100 is written for a given date, but 0 is read back; 100 is then
                ' written to the day before that date.
                valuesetlastdate = DateAdd("d", -1, CDate(enddate))
                objgraph.SetglobalValueSetValue(valuesetname, valuesetlastdate, valuein)
            End If

            objgraph = Nothing
        Catch ex As Exception
            Logerrormessage("E1", "setcheckvaluesetvalue")
        End Try

    End Sub

    ''' <summary>
    ''' This matches the value sets to the graph units chosen in the wizard (GraphUnits): the
    ''' chart's date alignment and the project's timescale unit for TimeScaleData (4 days, 3 weeks,
    ''' 2 months, 1 quarters). Anything else is weekly.
    ''' </summary>
    Public Sub Setvaluesetalignments(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "setvaluesetalignments"
        ' Trim and LCase let " Monthly " or "MONTHLY" match. GraphUnits is then rewritten in
        ' canonical case, which later code compares after LCase.
        Select Case LCase(Trim(GraphUnits))
            Case "daily"
                valuesetalignmentconstant = 4
                GraphUnits = "Daily"
            Case "monthly"
                valuesetalignmentconstant = 2
                GraphUnits = "Monthly"
            Case "quarterly"
                valuesetalignmentconstant = 1
                GraphUnits = "Quarterly"
            Case Else
                valuesetalignmentconstant = 3
                GraphUnits = "Weekly"
        End Select
        ObjMilestones.GraphUnits = GraphUnits
        ObjMilestones.setvaluesetdatealignment(LCase(GraphUnits))
    End Sub

    ''' <summary>
    ''' This shows a value set on data graph 1 or 2. A set other than the nine named by
    ''' SetupTHEevvaluesets (e.g. "Remaining Funds") is named first, in slot 10. Custom templates
    ''' keep the graphs they were saved with.
    ''' </summary>
    Public Sub AddValueSet(ByVal valuesetname As String, ByVal whichgraph As Integer, ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "addvalueset"
        ' The pipe delimiters make the match exact. "Cost" matches "|cost|", but "Remaining Funds"
        ' does not match, so it is named into slot 10.
        If InStr("|pv|ev|baseline cost|ac|cost|cv|sv|spi|cpi|", "|" & LCase(valuesetname) & "|") = 0 Then
            ObjMilestones.Setvaluesetname(10, valuesetname)
        End If
        ' The slot-10 name is set before this check, so custom templates still get the name, but
        ' their graph membership is left unchanged.
        If MPCWizMain.WhichMain = "customtemplate" Then
            Exit Sub
        End If
        ' Adds the set to the chosen data graph and turns that graph on.
        ObjMilestones.setdatagraphproperty(whichgraph, "IncludeValueSet", valuesetname)
        ObjMilestones.setdatagraphproperty(whichgraph, "Showgraph", "on")
    End Sub

    ''' <summary>
    ''' This fills the value sets chosen for the data graphs (costtype 1 to 3 on graph 1, 4 to 6
    ''' on graph 2) from the summary task's timescaled data, one value per graph unit.
    ''' </summary>
    Public Sub PutOutValueSets(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        MPCWizMain.FNname = "putoutvaluesets"
        Dim i As Integer
        Setvaluesetalignments(ObjProject, (ObjMilestones))
        firstweeklydate = ObjMilestones.getfirstweeklyvaluesetdate()
        bVSerrorshown = False
        ' Entries 1 to 6 of costtype are the set names chosen for the two data graphs.
        For i = 1 To 6
            ' Entries of two characters or fewer, and "none", are skipped. For example, "Baseline
            ' Cost" is loaded.
            If Len(costtype(i)) > 2 And LCase(costtype(i)) <> "none" Then
                ' Each set is reset before it is loaded, so data from an earlier load does not
                ' remain.
                ObjMilestones.resetvaluesetdatesandvalues(costtype(i))
                Call Gettsdata(Timescaledfieldnumber(costtype(i)), valuesetalignmentconstant, costtype(i), ObjProject, (ObjMilestones))
            End If
        Next i
    End Sub

    ''' <summary>
    ''' A custom template brings its value set choices in its schedule tag (GetScheduleTags), so
    ''' its sets are filled as the wizard's are.
    ''' </summary>
    Public Sub PutOutValueSetsCustom(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        Call PutOutValueSets(ObjProject, (ObjMilestones))
    End Sub

    ''' <summary>
    ''' The TimeScaleData field number, as the Make routines pass it, for a value set field name;
    ''' 0 (nothing loaded) for fields without timescaled earned-value data.
    ''' </summary>
    Private Function Timescaledfieldnumber(ByVal fieldname As String) As Long
        ' Spaces are removed and case is ignored, so "Baseline Cost" becomes "baselinecost" and
        ' returns 6. Both earned-value and older names map to the same number.
        Select Case LCase(Replace(fieldname, " ", ""))
            Case "cost"
                Return 5
            Case "baselinecost"
                Return 6
            Case "bcwp", "ev"
                Return 11
            Case "bcws", "pv"
                Return 12
            Case "sv"
                Return 13
            Case "cv"
                Return 83
            Case "acwp", "ac", "actualcost"
                Return 120
            Case "cpi"
                Return 537
            Case "spi"
                Return 538
        End Select
        ' Any other name returns 0, which makes Gettsdata return without loading anything.
        Return 0
    End Function

End Module
