' Prepares a late-bound milestones drawing object before a chart is drawn, using module-level
' settings such as ptemplatename, WhichMain, bIsFileXML and totaltasks. SetStandardOptions resets
' paging, turns links off, sets up the calendar, switches to 20 columns and takes the row count
' from the project or the XML file. SetDateHeadingsNew picks timescale headings from the span
' between the chart's start and end dates and can shrink lines per page. SetSpi rewrites one
' task's percent complete from a schedule performance index and stores its working values in cells
' 11 to 15 of that task's row. Runtime errors jump to a label that logs the error.
Imports MSProject = Microsoft.Office.Interop.MSProject

Partial Module MPCMain

    Public Sub SetStandardOptions(ObjProject As MSProject.Project, ObjMilestones As Object)
        'drawing build 6.0
        FNname = "SetStandardOptions"
        Logthis("1", "SetStandardOptions", ObjMilestones)

        On Error GoTo endit
        Dim i As Integer
        Dim ax As Object

        'this should be fine as we will be directly checking the successor collection rather than the gantt cell which isn't visible
        'certainly not if we are just drawing network or custom template but we might not be.

        ax = ObjMilestones
        'not sure why this was being done, I guess to hide it as it will show up.
        If ProjectInterfaceType = "csom" Then Exit Sub
        ' Reached only when ProjectInterfaceType is not "csom"; for csom the sub returns before
        ' links, paging, calendar or row count are touched.
        ax.SetShowLinks("Off")


        ' Drawing restarts at row zero on page one; currentpage is set to 1 again after the row
        ' count is read.
        currentrow = 0

        currentpage = 1


        'since this is only for when we draw this, not the check boxes in the wizard, this can go in the standard option set


        If ptemplatename = "codedsymbolsandbars" Or ptemplatename = "codedoutlined" Or ptemplatename = "codedsymbolsandbars2" Then
            ' For the three coded templates, calendar setup is skipped only when
            ' IUseCustomCodedSymbolsAndBarsTemplate is 1; every other template always runs
            ' Setupcalendar.
            If IUseCustomCodedSymbolsAndBarsTemplate <> 1 Then Setupcalendar(ObjProject, ObjMilestones)
        Else
            Setupcalendar(ObjProject, ObjMilestones)
        End If
        ax.use20columns()

        If Not bIsFileXML Then

            ' For resource charts the tasks collection is left as it was; otherwise it holds
            ' either all project tasks or only the active selection when ShowSelected is nonzero.
            If majortypestring <> "resource" Then
                If ShowSelected = 0 Then
                    tasks = ObjProject.Tasks
                Else
                    tasks = ObjProject.Application.ActiveSelection.Tasks
                End If
            End If

            ' The row count comes from nProjectTaskCount, not from the collection chosen above.
            numberofrows = nProjectTaskCount
        Else
            numberofrows = SmartStringToInt(ax.milesxmlgetnumberoftasks, 10)

        End If
        currentpage = 1

        ' Wizard drawings hide the legend when iShowLegend is 0, output the title, mark the chart
        ' refreshable and show the baseline summary bar.
        If WhichMain = "wizard" Then

            If iShowLegend = 0 Then
                ax.SetLegendHeight(0.0#)
            End If
            PutOutTitle(ObjProject, ObjMilestones)
            bRefreshable = True
            ax.SetHideBaselineSummaryBar("off")
        End If
        If WhichMain = "customtemplate" Then

            ' Custom templates reset lowy, incy and highy to zero for data graphs 1 to 3.
            For i = 1 To 3
                ax.setdatagraphproperty(i, "lowy", 0)
                ax.setdatagraphproperty(i, "incy", 0)
                ax.setdatagraphproperty(i, "highy", 0)
            Next i
        End If
        ax = Nothing
        Exit Sub
endit:
        LogErrorMessage("E1", "SetStandardOptions")
    End Sub


    Public Sub SetDateHeadingsNew(ObjProject As MSProject.Project, ObjMilestones As Object)
        FNname = "SetDateHeadingsNew"
        'drawing build 6.0
        Logthis("1", "SetDateHeadingsNew", ObjMilestones)
        ' Both conditions must hold to exit: one of the three coded templates and the custom flag
        ' equal to 1.
        If ptemplatename = "codedsymbolsandbars" Or ptemplatename = "codedoutlined" Or ptemplatename = "codedsymbolsandbars2" Then If IUseCustomCodedSymbolsAndBarsTemplate = 1 Then Exit Sub
        If BUsingCustomConstructTemplate = True Then Exit Sub
        'sets the date heading, according to the duration of project,ObjMilestones, that is being worked on so that the calendar looks uniform.
        Dim ax As Object
        Dim projstartdate As String
        Dim projenddate As String

        ax = ObjMilestones
        errortext = "start"
        'no date heading for perf % bar
        If majortypestring = "performance" And ptemplatename = "percentcompletebargraph" Then GoTo finish

        On Error GoTo ender

        ' All four heading rows are cleared first, so rows 3 and 4 stay empty; only rows 1 and 2
        ' are set below.
        ax.SetDateHeading(1, "None", 0)
        ax.SetDateHeading(2, "None", 0)
        ax.SetDateHeading(3, "None", 0)
        ax.SetDateHeading(4, "None", 0)

        Dim ndaysinline As Integer
        projstartdate = ax.GetStartDate
        projenddate = ax.getenddate

        ' DateDiff with "d" counts whole days, so the Sunday and Jan1 arguments do not change the
        ' result.
        ndaysinline = SmarterC1INT(DateDiff("d", CDate(projstartdate), CDate(projenddate), vbSunday, FirstWeekOfYear.Jan1))
        ' These defaults are always replaced, because every branch below sets both rows 1 and 2.
        ax.SetDateHeading(1, "Yearly", 3)
        ax.SetDateHeading(2, "quarterly", 4)
        ' A negative or zero span is treated as 200 days and gets Quarterly over Monthly headings.
        If ndaysinline < 0 Then ndaysinline = 200
        If ndaysinline = 0 Then ndaysinline = 200
        ' Spans map to headings as follows: up to 2 days Daily/Hourly, up to 14 Weekly/Daily, up
        ' to 31 Monthly/Weekly, up to 200 Quarterly/Monthly, up to 800 Yearly/Monthly, up to 1900
        ' Yearly/quarterly. For example, 45 days gives Quarterly over Monthly, and 1000 days gives
        ' Yearly over quarterly.
        If ndaysinline <= 2 Then
            '20 hourly blocks
            ax.SetDateHeading(1, "Daily", 1)
            ax.SetDateHeading(2, "Hourly", 1)
        Else
            If ndaysinline <= 14 Then
                '20 daily blocks
                ax.SetDateHeading(1, "Weekly", 1)
                ax.SetDateHeading(2, "Daily", 1)
            Else
                If ndaysinline <= 31 Then
                    '20 weekly blocks
                    ax.SetDateHeading(1, "Monthly", 1)
                    ax.SetDateHeading(2, "Weekly", 1)
                Else
                    If ndaysinline <= 200 Then
                        '20 Monthly blocks
                        ax.SetDateHeading(1, "Quarterly", 1)
                        ax.SetDateHeading(2, "Monthly", 1)
                    Else
                        If ndaysinline <= 800 Then
                            ax.SetDateHeading(1, "Yearly", 1)
                            ax.SetDateHeading(2, "Monthly", 1)
                            ' Monthly value-set alignment is set only for spans of 201 to 800
                            ' days.
                            ax.SetValueSetDateAlignment("Monthly")
                        Else
                            If ndaysinline <= 1900 Then
                                'something less than 5 years
                                ax.SetDateHeading(1, "Yearly", 3)
                                ax.SetDateHeading(2, "quarterly", 1)
                            Else
                                If ndaysinline <= 3500 Then
                                    '7000/2=3500
                                    ax.SetDateHeading(1, "Yearly", 3)
                                    ax.SetDateHeading(2, "quarterly", 2)
                                    'increase the font size for the date cells
                                    ax.setfontsize(6, 10)
                                    ax.setfontsize(7, 10)
                                Else
                                    ax.SetDateHeading(1, "Yearly", 3)
                                    ax.SetDateHeading(2, "Yearly", 4)
                                    'increase the font size for the date cells
                                    ax.setfontsize(6, 8)
                                    ax.setfontsize(7, 8)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        'If the number of lines =< LinesPerPage, reduce the number of lines per page.
        If totaltasks < 3 Then GoTo finish
        ' The check above uses the earlier totaltasks; the value is then refreshed from the
        ' control's line count, with a floor of 3.
        totaltasks = SmartStringToInt(CStr(ax.getnumberoflines), 10)
        If totaltasks < 3 Then totaltasks = 3
        If WhichMain <> "customtemplate" Then
            ' Shrinks the page to fit, so 40 lines per page with 12 lines becomes 12; custom
            ' templates keep their setting.
            If LinesPerPage > totaltasks Then ax.setlinesperpage(totaltasks)
        End If
        GoTo finish

ender:
        ' Logs and falls through to finish, which releases the object.
        LogThis2("E3", "SetDateHeadingNew")
finish:
        errortext = "finish"
        ax = Nothing
        Exit Sub
    End Sub
    ''' <summary>
    ''' Both ntask and spi are ByRef. spi can be rewritten to the text before an "&amp;" in its
    ''' string form.
    ''' </summary>
    Public Sub SetSpi(ByRef ntask As Integer, ByRef spi As Double, ObjProject As MSProject.Project, ObjMilestones As Object)
        FNname = "SetSpi"
        'drawing build 6.0
        Logthis("1", "SetSpi", ObjMilestones)
        On Error GoTo ender
        Dim x As Integer
        Dim earnedvalue As Double
        Dim pct As Double
        Dim totalearned As Double
        Dim ntot As Integer
        Dim j As Integer
        Dim sd1 As String
        Dim ed1 As String
        Dim projectstartdate As String
        Dim dm1 As Integer
        Dim topvalue As Double
        Dim ax As Object
        ax = ObjMilestones

        ' Tasks whose line has fewer than 2 symbols are left unchanged.
        ntot = SmartStringToInt(CStr(ax.getnumberofsymbolsinline(ntask)), 0)
        If ntot < 2 Then Exit Sub

        sd1 = ax.gettaskstartdate(ntask)
        ed1 = ax.gettaskenddate(ntask)

        If bIsFileXML Then
            projectstartdate = ax.MilesXMLGetProjectStatusDate
        Else
            projectstartdate = ObjProject.StatusDate
        End If
        ' If the status date is not a valid date, the control's current date is used instead.
        If SmarterIsDate(projectstartdate, ObjMilestones) = False Then
            projectstartdate = ax.getcurrentdate
        End If
        pct = Smartstringtodouble(CStr(ax.getpercentcomplete(ntask)))

        If Len(sd1) >= 3 Then

            ' dm1 is the absolute day gap between the status date and the task start, and topvalue
            ' is dm1 times (1 - spi). For example, dm1 30 and spi 0.8 give 6.
            dm1 = SmarterC1INT(Math.Abs(DateDiff("d", CDate(projectstartdate), CDate(sd1), vbSunday, FirstWeekOfYear.Jan1)))
            topvalue = dm1 - spi * dm1


            ' j is the task length in days; zero-length tasks exit before the division below.
            j = SmarterC1INT(Math.Abs(DateDiff("d", CDate(ed1), CDate(sd1), vbSunday, FirstWeekOfYear.Jan1)))

            If j < 1 Then Exit Sub

            'okay, this value, when greater than 1, when multiplied by the SPI, gives the value for horz. asympote.

            earnedvalue = (CDbl(dm1) / CDbl(j))
            x = InStr(1, CStr(spi), "&")
            If x <> 0 Then spi = Smartstringtodouble(Left(spi, x - 1))
            ' With dm1 30, j 60 and spi 0.8, the ratio is 0.5 and the product is 0.4. After
            ' clamping to 0 to 100, a value between 0 and 1 is scaled to 40. A product of 1.2
            ' stays 1.2. The result is then rounded to two decimals.
            totalearned = earnedvalue * spi
            If totalearned > 100 Then totalearned = 100
            If totalearned < 0 Then totalearned = 0
            If totalearned > 0 And totalearned < 1 Then totalearned = totalearned * 100
            totalearned = Smartstringtodouble(Format(totalearned, "0.00"))

            If CDbl(totalearned) <= 100 Then
                ax.setpercentcomplete(ntask, totalearned)
            End If

            ' Cells 11 to 15 receive the task length, the days from the status date, the ratio,
            ' the final percent and topvalue.
            ax.putcell(ntask, 11, j)
            ax.putcell(ntask, 12, dm1)
            ax.putcell(ntask, 13, earnedvalue)
            ax.putcell(ntask, 14, totalearned)
            ax.putcell(ntask, 15, topvalue)

        End If
        ax = Nothing


        Exit Sub
ender:
        LogErrorMessage("E1", "setspi")
    End Sub


End Module
