' Helpers that drive a late-bound milestone and schedule object: they place an SPI bar date symbol
' on a task line, move the object to the page holding a line, empty a schedule, fill per-task-type
' symbology arrays, and write debug and error log entries. Option Strict Off lets every call on an
' Object be resolved at run time, so the getter results are converted through SmartStringToInt
' before use. Each routine sets the shared FNname and catches its own exceptions, passing them to
' Logerrormessage rather than rethrowing.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.VariantType
Imports Microsoft.VisualBasic.DateInterval
Imports Microsoft.VisualBasic.CompareMethod
Imports System
Imports System.Windows.Forms

Partial Module MPCWizFns


    ''' <summary>
    ''' Reads the date held in the task field named by spibarstring and writes it onto every type-32
    ''' symbol of line taskno. If the line has no type-32 symbol, it adds one labelled with text
    ''' built from the projectrefreshvariable field and spibarstring. A value of "na" leaves the
    ''' line unchanged.
    ''' </summary>
    Public Sub PutOutSpiPercentageBarDate(ByRef tsk As MSProject.Task, ByRef taskno As Integer,
ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        'sub to put out get spi percentage date for bar

        'get milestonevalue
        'get enddate

        FNname = "PutOutSpiPercentageBarDate"
        Logthis("1", "PutOutSpiPercentageBarDate", ObjMilestones)

        Dim assignedDate As String
        Dim datetext As String
        Dim tmpString As String
        Dim numberofsymbolsinline As Integer
        Dim milestonesymboltype As Integer
        Dim k As Integer
        Dim taskdateascurrenttextform As String
        Dim thereisanextantsymbol As Boolean

        Dim thisobject As Object
        thisobject = ObjMilestones
        thereisanextantsymbol = False

        FNname = "PutOutSpiPercentageBarDate"
        Try

            ' A non-numeric count falls back to 1, so the loop below still checks the first
            ' symbol.
            numberofsymbolsinline = SmartStringToInt(thisobject.getnumberofsymbolsinline(taskno), 1)
            ' A count of zero or less leaves before any task field is read.
            If numberofsymbolsinline < 1 Then
                GoTo pushend
            End If

            taskdateascurrenttextform = GetTaskValue(tsk, projectrefreshvariable, ObjProject, ObjMilestones)

            ' The label is the current-date field value, a comma, then the field name, and it is
            ' trimmed before FixedUpText adjusts it.
            tmpString = VB.Trim(taskdateascurrenttextform & "," & spibarstring)

            datetext = FixedUpText(tmpString)

            'get assigned date
            assignedDate = GetTaskValue(tsk, spibarstring, ObjProject, ObjMilestones)
            ' LCase makes "NA", "Na" and "na" all skip the update.
            If VB.LCase(assignedDate) = "na" Then

                GoTo pushend
            Else

                ' The loop does not stop at the first match, so every type-32 symbol on the line
                ' gets the same date.
                For k = 1 To numberofsymbolsinline
                    milestonesymboltype = SmartStringToInt(thisobject.getsymbolproperty(taskno, k, "symboltype"), 1)
                    If milestonesymboltype = 32 Then

                        thisobject.setsymbolproperty(taskno, k, "date", assignedDate)
                        thereisanextantsymbol = True

                    End If


                Next k

                If thereisanextantsymbol = False Then
                    ' The new symbol is given type 32, so a later call finds it in the loop above
                    ' and updates it instead of adding a second one.
                    thisobject.addsymbol(taskno, assignedDate, 32, 0, 0, 0, 0, 0, 12, 0, "", "", "", datetext)
                End If

            End If
        Catch ex As Exception
            Logerrormessage("E1", "PutOutSpiPercentageBarDate")
        End Try
' Reached both by the early GoTo exits and by normal flow, so the object reference is released on
' every path except an exception inside Logerrormessage.
pushend:

        thisobject = Nothing
    End Sub
    ''' <summary>
    ''' Returns defaultreturn unless the text is numeric. CInt rounds halves to even, so "2.5" gives
    ''' 2, and a numeric string too large for Integer makes CInt throw, which is caught and yields
    ''' the default.
    ''' </summary>
    Public Function SmartStringToInt(ByVal stringin As String, Optional ByVal defaultreturn As Integer = 0) As Integer
        SmartStringToInt = defaultreturn

        Try
            ' convert string to integer
            If IsNumeric(stringin) Then
                SmartStringToInt = CInt(stringin)
                Exit Function
            End If
        Catch ex As Exception
            ' just return the default
        End Try
    End Function
    ''' <summary>
    ''' Returns the integer value of the enum argument when IsNumeric accepts it, and 0 otherwise or
    ''' on a conversion error.
    ''' </summary>
    Public Function SmarterC1INT(ByVal stringin As VariantType) As Integer
        SmarterC1INT = 0
        Try
            ' convert variant to integer
            If IsNumeric(stringin) Then
                SmarterC1INT = stringin
            End If
        Catch ex As Exception
            ' just return 0
        End Try
    End Function
    ''' <summary>
    ''' Runs three guarded stages: read the current page, read the page of the line, then switch.
    ''' The first two log E1 or E2 and return on failure, and the switch happens only when the pages
    ''' differ.
    ''' </summary>
    Sub Setcorrectpagenumber(ByVal tasknumber As Integer, ByVal milestonesobject As Object)
        Dim linepagestring As String
        Dim Linepageint As Integer

        Dim oldcurrentpage As Integer

        ' set the page for the schedule object tot he page the line is on
        ' assumes passed line number IS the task number.

        Dim thisobject As Object
        thisobject = milestonesobject
        FNname = "setcorrectpagenumber"

        Try
            ' A non-numeric current page is treated as page 1.
            oldcurrentpage = SmartStringToInt(thisobject.getcurrentpage, 1)
        Catch ex As Exception
            Logerrormessage("E1", "setcorrectpagenumber")
            Exit Sub
        End Try

        ' now decide what page we want
        Try
            linepagestring = thisobject.getpageoftaskline(tasknumber)
            ' A non-numeric page string also becomes 1, so such a line sends the object to page 1.
            Linepageint = SmartStringToInt(linepagestring, 1)
        Catch ex As Exception
            Logerrormessage("E2", "setcorrectpagenumber")
            Exit Sub
        End Try

        Try
            If Not oldcurrentpage = Linepageint Then

                thisobject.setcurrentpage(Linepageint)
            End If

            thisobject = Nothing
        Catch ex As Exception
            Logerrormessage("E3", "setcorrectpagenumber" + ", nnewcurpage:" + CStr(Linepageint))
        End Try
    End Sub

    ''' <summary>
    ''' Deletes pages when the object reports any. Otherwise it deletes individual task lines.
    ''' </summary>
    Public Sub Clearoutschedule(ByRef scheduleobject As Object)
        'This sub clears out all lines on a schedule. This way, we are going to
        'fill it with only the tasks we want.
        Dim k As Integer
        Dim Numberofpages As Integer
        Dim Numberoflines As Integer
        Dim pagetodelete As Integer

        FNname = "clearoutschedule"
        Logthis("1", "clearoutschedule", scheduleobject)

        Try
            With scheduleobject
                ' See how many lines there are. If more than one page, delete completely
                Numberofpages = SmartStringToInt(.getnumberofpages, 1)
                ' A non-numeric page count defaults to 1, so this branch is taken. Pages are
                ' deleted from the last one back to page 1, each made current first because
                ' deletecurrentpage acts only on the current page.
                If Numberofpages > 0 Then
                    For pagetodelete = Numberofpages To 1 Step -1
                        .setcurrentpage(pagetodelete)
                        .deletecurrentpage()
                    Next pagetodelete
                Else
                    ' Reached only when the page count is zero or negative.
                    Numberoflines = SmartStringToInt(.getnumberoflines, 1)
                    ' Only counts above 1 delete anything, so a single line, or an unreadable
                    ' count treated as 1, is left in place. Three lines are deleted as 3, 2, 1,
                    ' and going downward keeps the remaining lower numbers valid even if deletion
                    ' renumbers later lines.
                    If Numberoflines > 1 Then
                        For k = Numberoflines To 1 Step -1
                            .deletetaskline(k)
                        Next k
                    End If
                End If

            End With
        Catch ex As Exception
            Logerrormessage("E1", "clearoutschedule")
        End Try
    End Sub
    Public Sub Settoolboxsettings()
        'This sub sets the defaults for the tasks, according to which milestone profile
        ' is selected. If you want to make the milestones look different, you can modify
        ' the values below.

        Dim tasktypecounter As Integer
        Dim symbolsetcounter As Integer

        Dim listnumberlocal As Integer
        Dim subtype As Integer

        FNname = "settoolboxsettings"

        Try
            ' Resets entries 1 through 72 of each symbology array to the same defaults before the
            ' per-set routines below overwrite them.
            For tasktypecounter = 1 To 72 Step 1


                SummaryStartShape(tasktypecounter) = 123
                summaryLevel(tasktypecounter) = 0
                SummaryConnectorFillColor(tasktypecounter) = RGB(0, 0, 128)
                SummaryConnectorLinePattern(tasktypecounter) = 1
                SummaryConnectorFillPattern(tasktypecounter) = 1
                SummaryConnectorlinecolor(tasktypecounter) = RGB(0, 0, 0)
                SummarySymbolLineColor(tasktypecounter) = RGB(0, 0, 0)
                SummarySymbolFillColor(tasktypecounter) = RGB(255, 255, 255)
                baselinesummarysymbolfillcolor(tasktypecounter) = RGB(255, 255, 255)
                baselinesummarysymbollineColor(tasktypecounter) = RGB(0, 0, 0)
                baselinesummaryconnectorfillColor(tasktypecounter) = RGB(0, 0, 0)
                baselinesummaryconnectorlineColor(tasktypecounter) = RGB(0, 0, 0)
                BaselineConnectorFillColor(tasktypecounter) = RGB(0, 0, 0)
                NormalSymbolFillColor(tasktypecounter) = RGB(0, 0, 0)
                BaselineSymbolFillColor(tasktypecounter) = RGB(0, 0, 0)
                BaselineConnectorLineColor(tasktypecounter) = RGB(0, 0, 0)
                NormalSymbolLineColor(tasktypecounter) = RGB(0, 0, 0)
                BaselineSymbolLineColor(tasktypecounter) = RGB(0, 0, 0)

                NormalLevel(tasktypecounter) = 0
                NormalConnectorFillColor(tasktypecounter) = RGB(0, 0, 128)
                NormalConnectorLinePattern(tasktypecounter) = 1
                NormalConnectorFillPattern(tasktypecounter) = 1
                NormalConnectorLineColor(tasktypecounter) = RGB(0, 0, 0)


                BaselineLevel(tasktypecounter) = 0
                BaselineConnectorLinePattern(tasktypecounter) = 1
                BaselineConnectorFillPattern(tasktypecounter) = 1
                BaselinesummaryLevel(tasktypecounter) = 0

                BaselinesummaryConnectorLinePattern(tasktypecounter) = 1
                BaselinesummaryConnectorFillPattern(tasktypecounter) = 1

            Next tasktypecounter

            ' The counter runs 1 through 84 across the six subtypes of fourteen lists each. For
            ' example, subtype 2 with list 3 gives (2-1)*14+3 = 17.
            symbolsetcounter = 0
            For subtype = 1 To 6
                For listnumberlocal = 1 To 14

                    ' figure out appropriate symbology for the summaries
                    symbolsetcounter = symbolsetcounter + 1
                    Call Setsymbologycolors(symbolsetcounter, subtype)


                    ' set the color, line pattern, and fill pattern for the tasks.
                    Call Setupsymbologysets(symbolsetcounter, listnumberlocal)

                Next listnumberlocal

            Next subtype

        Catch ex As Exception
            Logerrormessage("E1", "settoolboxsettings")
        End Try
    End Sub

    ''' <summary>
    ''' Writes a separator, then the function name and code, then Err.Description when it is longer
    ''' than 10 characters. All output goes to CommonMilesObject, so nothing is logged when that
    ''' object is Nothing. Any failure while logging is swallowed.
    ''' </summary>
    Public Sub Logerrormessage(ByRef msgstring As String, ByVal FNname As String)
        Dim message As String
        message = " in function: " & FNname & " " & msgstring
        Try
            If CommonMilesObject IsNot Nothing Then
                Try
                    CommonMilesObject.AddDebugLogEntry("******")
                    CommonMilesObject.AddDebugLogEntry(message)
                    If Len(Err.Description) > 10 Then
                        CommonMilesObject.AddDebugLogEntry("error string: " & Err.Description)

                    End If

                    ' For this error number the user is told the connection to the Project file is
                    ' lost, and CleanupAndEnd is called on the shared project and milestone
                    ' objects.
                    If Err.Number = -2147467259 Then
                        ' Microsoft project has closed!
                        CommonMilesObject.AddDebugLogEntry("Connection to Microsoft Project file has been lost.  ")
                        DoStandardMessageBox("Connection to the Microsoft Project file has been lost. ")
                        Call CleanupAndEnd(CommonProjectObject, CommonMilesObject)

                    End If
                Catch innerEx As Exception
                End Try

            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Writes only while bDebugging is set. A missing milestone object then shows a message box
    ''' instead of logging.
    ''' </summary>
    Public Sub Logthis(ByVal whattolog As String, ByVal functionX As String, ByVal ObjMilestones As Object)
        If bDebugging Then

            Try
                If ObjMilestones Is Nothing Then
                    MsgBox("nada")
                Else
                    ObjMilestones.AddDebugLogEntry(" logging: " & whattolog & " | fn: " & functionX)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Logs whatever bDebugging says and writes the text with no prefix. A missing object is
    ''' skipped silently.
    ''' </summary>
    Public Sub Logthis2(ByVal whattolog As String, ByVal ObjMilestones As Object)

        Try
            If ObjMilestones Is Nothing Then
                Exit Sub
            Else
                ObjMilestones.AddDebugLogEntry(whattolog)

            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Sub Logseparator()

    End Sub

End Module
