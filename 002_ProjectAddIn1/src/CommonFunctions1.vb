' Shared state and helpers for a Microsoft Project add-in that drives a separate charting object
' created by COM name and held late-bound in OBJMilestonesTemp. The module keeps option values,
' the active project, that chart object and one instance of every dialog form, so all parts of the
' add-in read and write the same state. The usual path is GetMilestones creating and configuring
' the chart, the wizard forms collecting settings, and then either HandleFinish saving settings
' and passing project and chart to Mpmain.Makeschedule, or HandleUserCancel closing the chart
' without saving. The refresh handlers hand an existing chart to Mpmain and then show a report
' string read back from the registry. Several helpers overwrite the shared fields tempstring and
' fnname, and Logerrormessage writes only to the chart's debug log, so errors logged while no
' chart is open are dropped.
Imports BrasaFen.BrasaFen
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Imports Microsoft.Office.Core
Imports Microsoft.VisualStudio.Tools.Applications.Runtime
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.Globalization
Imports Microsoft.Win32.Registry
Imports MSProject = Microsoft.Office.Interop.MSProject


Partial Public Module CommonFunctions1

    ''' <summary>
    ''' Created once when the module loads; the refresh and schedule-building work in this file is
    ''' delegated to this instance.
    ''' </summary>
    Friend WithEvents Mpmain As New BrasaFen.BrasaFen.MiilesProjMain

    Public ConstraintVar, ConstraintDateDate, ConstraintType As String
    Public RefreshDependentSymbols, IReportTasksNotTagged, SetIndividualPercentComplete, HighlightObsoleteMilestones As Integer
    Public RefreshPC, IgnoreTimes, iReportInactiveTasks, IReportProjectTasksNotMatched As Integer
    Public IRefreshOnlyVisibleTasks, RefreshAllColumns, IRefreshSymbolText, AppendNewTasks, IReportExceptions, ResetDates As Integer
    Public Refreshsymbolnotes, Refreshsymbolnotetype As Integer
    Public nValidRefreshFields, RefreshSymbolTexttype As Integer
    Public iAresymbolstaggedwithNickname As Integer
    ''' <summary>
    ''' Set from the host's active project by HandleFinish and getobjects, then passed to Mpmain.
    ''' </summary>
    Public OBJProject As MSProject.Project
    Public iAppendtasks As Integer
    ''' <summary>
    ''' Late-bound Object, so every method call on it is resolved at run time and a misspelled or
    ''' missing member fails only when reached; Nothing means no chart is open, which
    ''' Logerrormessage and HandleUserCancel test for.
    ''' </summary>
    Public OBJMilestonesTemp As Object
    Public iResetDateRangeCustomImport As Integer
    Public Valuesetarraylist As ArrayList
    Public SelectedTasks As Integer
    Public TotalColumnWidths As Double
    Public TotalTasks As Integer
    Public bLastSettings As Boolean
    Public PageEarliestDay As Date
    Public PageLatestDay As Date
    Public nHour As Integer
    Public nMinute As Integer
    Public MilesDateString As String
    Public NewPage As Integer
    Public EarliestDay As Date
    Public LatestDay As Date
    Public NumberofRows As Integer
    ''' <summary>
    ''' Shared scratch string overwritten by Fixupsymbolnote and setupcombobox, so a caller cannot
    ''' keep a value in it across those calls.
    ''' </summary>
    Public tempstring As String
    Public coltype As String
    Public GraphUnits As String
    Public bFormCodedSelect2Initialized As Boolean


    Public iAddCodedGanttChartSummaryBar As Integer
    Public projectrefreshvariable As String
    Public projecttitle As String
    Public projectsubject As String
    Public listcount As Integer
    Public defaultdurationunits As String
    Public iDataGraph2visible As Integer

    Public CurrentImage As System.Drawing.Image

    Public ColumnFormatting As Integer
    Public bDebugging As Boolean
    Public errortext As String

    Public LowestOutlineLevel As Integer
    Public Heading1, Heading2 As String

    Public iShowNotesOnSchedule As Integer

    Public iDatagraph1visible As Integer
    Public MilestonesFileName As String

    ''' <summary>
    ''' Every form field is created when the module initializes; getallwindows only recreates those
    ''' later set to Nothing.
    ''' </summary>
    Public FormGetEnterpriseFieldsStatusx As New FormGetEnterpriseFieldsStatus
    Public FormAppendTaskOptionsx As New FormAppendTaskOptions
    Public FormWizardDataGraphsx As New FormWizardDatagraphs
    Public FormRefreshScreenx As New FormRefreshScreen
    Public FormOpenMilestonesSchedulex As New FormOpenMilestonesSchedule
    Public FormMainWindowx As New FormMainWindow
    Public FormWizardStoplightsx As New FormWizardStoplights
    Public FormWizardDataGraph2x As New FormWizardDataGraph2


    Public FormWizardAddTextx As New FormWizardAddText
    Public FormWizardChartTitlex As New FormWizardChartTitle
    Public FormWizardChartTypesx As New FormWizardChartTypes
    Public FormWizardChartTypesBaselineOptionsx As New FormWizardChartTypesBaselineoptions
    Public FormWizardChartTypesoptionsx As New FormWizardChartTypesoptions
    Public FormWizardChartTypessummaryoptionsx As New FormWizardChartTypessummaryoptions
    Public FormWizardChooseColumnsx As New FormWizardChooseColumns
    Public FormWizardChooseSymbologyx As New FormWizardChooseSymbology
    Public FormWizardCodedMainx As New FormWizardCodedMain
    Public FormWizardCodedSymbolsNewx As New FormWizardCodedSymbolsNew


    Public FormWizardColorThemex As New FormWizardColorTheme
    Public FormWizardCustomOptionsx As New FormWizardCustomOptions
    Public FormWizardCustomTemplatex As New FormWizardCustomTemplate
    Public FormWizardScheduleLayoutOptionsx As New FormWizardScheduleLayoutOptions
    Public FormWizardSymbologyOptionsx As New FormWizardSymbologyOptions
    Public FormOptionalSymbologyx As New FormOptionalSymbology
    Public FormCustomConstructsx As New FormCustomConstructs
    Public FormCustomConstructsChooseBarx As New FormCustomConstructsChooseBar
    Public FormCustomConstructsChooseSymbolx As New FormCustomConstructsChooseSymbol

    Public FormCodeDefinitions1x As New FormCodeDefinitions1
    Public FormCodeDefinitions1Morex As New FormCodeDefinitions1More
    Public FormCodeDefinitions2x As New FormCodeDefinitions2
    Public FormCodeDefinitions2Morex As New FormCodeDefinitions2More
    Public FormCodeDefinitions3x As New FormCodeDefinitions3
    Public FormCodeDefinitions3Morex As New FormCodeDefinitions3More

    Public Chartcreationversion As Integer
    Public Bsetfontandsymbolsize As Boolean

    ''' <summary>
    ''' Upper bounds are inclusive in VB, so each name array has 501 slots (0 to 500) and the color
    ''' array has 31 (0 to 30).
    ''' </summary>
    Public Tasknamelist(500), Tasknamecodelist(500) As String
    Public Tasknamecolor(30) As Color

    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As UInteger)

    Public bNeedToUpdatePreview As Boolean
    Public bNeedToGetTemplate As Boolean
    Public MicrosoftProjectObject As Microsoft.Office.Interop.MSProject.Application
    ''' <summary>
    ''' Cleared by both HandleUserCancel and HandleFinish when the wizard ends either way.
    ''' </summary>
    Public bIsADialogBoxShown As Boolean


    Public Sub CheckUnCheckControl()

    End Sub

    ''' <summary>
    ''' Splits a note longer than 140 characters into 140-character lines, each followed by CRLF; a
    ''' note of 140 characters or fewer comes back unchanged with no line break added. If an
    ''' exception occurs, the text built so far is returned.
    ''' </summary>
    Public Function Fixupsymbolnote(ByVal symbolnotetoconvert As String) As String
        'to fix up symbol note if it is longer than 140 characters

        Dim symbolnotetoconvertB As String = symbolnotetoconvert
        Dim symbolnotelength As Integer = Len(symbolnotetoconvert)

        Dim nlengthresult As Double
        Dim nchartocopy As Integer = 1

        Try
            If symbolnotelength > 140 Then
                symbolnotetoconvertB = ""
                nlengthresult = symbolnotelength / 140

                Dim ndeterminearrowindex As Integer
                ' Rounds len/140 up to get the chunk count. For a 300-character note, 300/140 =
                ' 2.14, which gives 3 chunks of 140, 140 and 20 characters. A 280-character note
                ' gives exactly 2 chunks.
                Dim x As Double = Math.Ceiling(nlengthresult)
                ' nCount is at least 2 here, because this branch runs only when the length exceeds
                ' 140.
                Dim nCount As Integer = CInt(x)

                For index As Integer = 1 To nCount
                    If index = nCount Then
                        'just add the last little bit
                        ndeterminearrowindex = symbolnotelength - nchartocopy + 1

                        ' The last chunk also gets a CRLF, so a split note always ends with a line
                        ' break.
                        tempstring = Microsoft.VisualBasic.Right(symbolnotetoconvert, ndeterminearrowindex) + vbCrLf
                    Else
                        tempstring = Microsoft.VisualBasic.Mid(symbolnotetoconvert, nchartocopy, 140) + vbCrLf
                        ' Mid is 1-based, so chunks start at 1, 141, 281 and so on.
                        nchartocopy = nchartocopy + 140
                    End If
                    symbolnotetoconvertB = symbolnotetoconvertB + tempstring
                Next
            End If
        Catch ex As Exception
            Logerrormessage("E1", "fixupsymbolnote")
        End Try

        Return symbolnotetoconvertB

    End Function

    ''' <summary>
    ''' Only fields that are Nothing are replaced. An existing instance is reused whatever its
    ''' state, so a form that was closed but not set to Nothing is not rebuilt here.
    ''' </summary>
    Public Sub getallwindows()


        'to initiate all the windows
        If FormGetEnterpriseFieldsStatusx Is Nothing Then FormGetEnterpriseFieldsStatusx = New FormGetEnterpriseFieldsStatus
        If FormAppendTaskOptionsx Is Nothing Then FormAppendTaskOptionsx = New FormAppendTaskOptions

        If FormWizardDataGraphsx Is Nothing Then FormWizardDataGraphsx = New FormWizardDatagraphs
        If FormRefreshScreenx Is Nothing Then FormRefreshScreenx = New FormRefreshScreen
        If FormOpenMilestonesSchedulex Is Nothing Then FormOpenMilestonesSchedulex = New FormOpenMilestonesSchedule

        If FormMainWindowx Is Nothing Then FormMainWindowx = New FormMainWindow
        If FormWizardStoplightsx Is Nothing Then FormWizardStoplightsx = New FormWizardStoplights
        If FormWizardDataGraph2x Is Nothing Then FormWizardDataGraph2x = New FormWizardDataGraph2


        If FormWizardAddTextx Is Nothing Then FormWizardAddTextx = New FormWizardAddText
        If FormWizardChartTitlex Is Nothing Then FormWizardChartTitlex = New FormWizardChartTitle
        If FormWizardChartTypesx Is Nothing Then FormWizardChartTypesx = New FormWizardChartTypes
        If FormWizardChartTypesBaselineOptionsx Is Nothing Then FormWizardChartTypesBaselineOptionsx = New FormWizardChartTypesBaselineoptions
        If FormWizardChartTypesoptionsx Is Nothing Then FormWizardChartTypesoptionsx = New FormWizardChartTypesoptions
        If FormWizardChartTypessummaryoptionsx Is Nothing Then FormWizardChartTypessummaryoptionsx = New FormWizardChartTypessummaryoptions
        If FormWizardChooseColumnsx Is Nothing Then FormWizardChooseColumnsx = New FormWizardChooseColumns
        If FormWizardChooseSymbologyx Is Nothing Then FormWizardChooseSymbologyx = New FormWizardChooseSymbology
        If FormWizardCodedMainx Is Nothing Then FormWizardCodedMainx = New FormWizardCodedMain
        If FormWizardCodedSymbolsNewx Is Nothing Then FormWizardCodedSymbolsNewx = New FormWizardCodedSymbolsNew

        If FormWizardColorThemex Is Nothing Then FormWizardColorThemex = New FormWizardColorTheme
        If FormWizardCustomOptionsx Is Nothing Then FormWizardCustomOptionsx = New FormWizardCustomOptions
        If FormWizardCustomTemplatex Is Nothing Then FormWizardCustomTemplatex = New FormWizardCustomTemplate
        If FormWizardScheduleLayoutOptionsx Is Nothing Then FormWizardScheduleLayoutOptionsx = New FormWizardScheduleLayoutOptions
        If FormWizardSymbologyOptionsx Is Nothing Then FormWizardSymbologyOptionsx = New FormWizardSymbologyOptions
        If FormOptionalSymbologyx Is Nothing Then FormOptionalSymbologyx = New FormOptionalSymbology
        If FormCustomConstructsx Is Nothing Then FormCustomConstructsx = New FormCustomConstructs
        If FormCustomConstructsChooseBarx Is Nothing Then FormCustomConstructsChooseBarx = New FormCustomConstructsChooseBar
        If FormCustomConstructsChooseSymbolx Is Nothing Then FormCustomConstructsChooseSymbolx = New FormCustomConstructsChooseSymbol

        If FormCodeDefinitions1x Is Nothing Then FormCodeDefinitions1x = New FormCodeDefinitions1
        If FormCodeDefinitions1Morex Is Nothing Then FormCodeDefinitions1Morex = New FormCodeDefinitions1More
        If FormCodeDefinitions2x Is Nothing Then FormCodeDefinitions2x = New FormCodeDefinitions2
        If FormCodeDefinitions2Morex Is Nothing Then FormCodeDefinitions2Morex = New FormCodeDefinitions2More
        If FormCodeDefinitions3x Is Nothing Then FormCodeDefinitions3x = New FormCodeDefinitions3
        If FormCodeDefinitions3Morex Is Nothing Then FormCodeDefinitions3Morex = New FormCodeDefinitions3More

    End Sub

    ''' <summary>
    ''' Refreshes one chart from the project through Mpmain, then shows the report text Mpmain
    ''' leaves in the registry under refreshreportstring, or "refresh complete" if that key is
    ''' absent. Mpmain is given the module's MicrosoftProjectObject, so that field must already be
    ''' set.
    ''' </summary>
    Public Sub HandlerefreshMain(ByVal xobjproject As MSProject.Project, ByVal xobjmilestones As Object)
        'handle updating milestones user selecting either option, any dialog box
        Dim Formrefreshreportx As New FormRefreshReport
        Try
            ' The caller marker is written before the refresh starts, so it is in the registry for
            ' the whole refresh.
            Saveregistrysetting("caller", "milestones")

            Mpmain.RefreshSingle(MicrosoftProjectObject, xobjproject, xobjmilestones)
            ' These are ByVal parameters, so clearing them drops only this method's references;
            ' the caller's variables still hold the objects.
            xobjproject = Nothing
            xobjmilestones = Nothing

            Dim refreshreportstring As String = Getregistrysetting("refreshreportstring", "refresh complete")
            Dim n As Object = Len(refreshreportstring)

            Formrefreshreportx.RefreshReportRTB.MaxLength = CInt(n)
            Formrefreshreportx.RefreshReportRTB.Text = refreshreportstring
            Formrefreshreportx.Show()

        Catch ex As Exception
            ' Any failure in the refresh or in showing the report goes to cleanupandend, and the
            ' report form is not shown.
            cleanupandend()
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as HandlerefreshMain, but calls Refreshmulti and uses the module's
    ''' MicrosoftProjectObject for the application it hands to Mpmain.
    ''' </summary>
    Public Sub HandlerefreshMulti(ByVal Appobject As MSProject.Application, ByVal xobjproject As MSProject.Project, ByVal xobjmilestones As Object)
        'handle updating multiple milestones in a project

        Dim Formrefreshreportx As New FormRefreshReport
        Try
            Saveregistrysetting("caller", "milestones")
            Mpmain.Refreshmulti(MicrosoftProjectObject, xobjproject, xobjmilestones)


            Dim refreshreportstring As String = Getregistrysetting("refreshreportstring", "refresh complete")
            Dim n As Object = Len(refreshreportstring)

            Formrefreshreportx.RefreshReportRTB.MaxLength = CInt(n)
            Formrefreshreportx.RefreshReportRTB.Text = refreshreportstring
            Formrefreshreportx.Show()

        Catch ex As Exception
            cleanupandend()
        End Try

    End Sub
    ''' <summary>
    ''' Creates and configures the chart object only when none exists, so repeated calls keep the
    ''' instance already set up. The setup calls run in a fixed order: activate, switch colors to
    ''' RGB, use 20 columns, then minimize the window.
    ''' </summary>
    Public Sub GetMilestones()

        'set up milestones

        If OBJMilestonesTemp Is Nothing Then

            OBJMilestonesTemp = CreateObject("Milestones")
            OBJMilestonesTemp.activate()
            OBJMilestonesTemp.allcolorsarergb()
            OBJMilestonesTemp.use20columns()
            OBJMilestonesTemp.minimizewindow()
        End If

    End Sub

    ''' <summary>
    ''' Ends the wizard without building a schedule. The chart's anti-aliasing option is restored
    ''' from the registry, the chart is closed without saving and the reference is dropped, and then
    ''' temp files are deleted. Each step has its own Try, so a failure in one does not stop the
    ''' others.
    ''' </summary>
    Public Sub HandleUserCancel()
        'user opted not to finish, ...
        bIsADialogBoxShown = False
        Try
            ' A missing registry value reads as "0", and SmartStringToInt falls back to 0 if the
            ' text won't convert.
            iAntiAliasSetting = SmartStringToInt(Getregistrysetting("iAntiAliasSetting", "0"), 0)

            If OBJMilestonesTemp IsNot Nothing Then
                'this next step lets the setting show up on the cancel then finish
                OBJMilestonesTemp.setmiscproperty("UseAntiAliasing", iAntiAliasSetting)
                OBJMilestonesTemp.close("nosave")
                OBJMilestonesTemp = Nothing
            End If

        Catch ex As Exception

            Logerrormessage("E1", "Cleanup")
        End Try
        Try
            KillTempFiles()
        Catch ex As Exception
            Logerrormessage("E8", "Cleanup")
        End Try

        ' Runs again only if the first block failed before clearing the reference, for example
        ' when close threw; after a clean first pass OBJMilestonesTemp is Nothing and this block
        ' does nothing.
        Try
            iAntiAliasSetting = SmartStringToInt(Getregistrysetting("iAntiAliasSetting", "0"), 0)


            If OBJMilestonesTemp IsNot Nothing Then
                'this next step lets the setting show up on the cancel then finish
                OBJMilestonesTemp.setmiscproperty("UseAntiAliasing", iAntiAliasSetting)
                OBJMilestonesTemp.close("nosave")
                OBJMilestonesTemp = Nothing
            End If

        Catch ex As Exception

            Logerrormessage("E1", "Cleanup")
        End Try


    End Sub

    ''' <summary>
    ''' Unlike GetMilestones, this always creates a new instance, replacing any reference already
    ''' held, and makes none of its setup calls.
    ''' </summary>
    Public Sub GetMilestonesNoActivate()

        'set up milestones

        OBJMilestonesTemp = CreateObject("Milestones")

    End Sub

    ''' <summary>
    ''' Completes the wizard in a fixed order: take the active project, record "project" as caller,
    ''' delete temp files, save the chart's schedule tags and all settings, maximize the chart, and
    ''' only then build the schedule. There is no Try, so an exception reaches the caller, and
    ''' OBJMilestonesTemp must already be set. The module drops its chart reference afterwards but
    ''' does not close the chart.
    ''' </summary>
    Public Sub HandleFinish()

        OBJProject = Globals.MilestonesProjectAddIn.Application.ActiveProject
        bIsADialogBoxShown = False
        Saveregistrysetting("caller", "project")
        KillTempFiles()

        SaveScheduleTags(OBJMilestonesTemp)
        saveregistrysettings()
        'additional things I want to save
        Saveregistrysetting("ptemplatename", ptemplatename)
        OBJMilestonesTemp.maximizewindow()


        Mpmain.Makeschedule(OBJProject, OBJMilestonesTemp)

        OBJMilestonesTemp = Nothing
        showmessage("handlefinish 5 ")

    End Sub

    ''' <summary>
    ''' Lists the optional symbols in the chart's legend: one entry for each of the eight symbols
    ''' whose date field is chosen, with the field's name and the symbol's shape.
    ''' </summary>
    Public Sub SetUpOptionalSymbologyLegend()
        Dim i, nLegendEntry As Integer
        ' The legend is emptied first so entries from an earlier setup do not remain alongside the
        ' new ones.
        OBJMilestonesTemp.setlegendproperty("Clearlegend", 0, 0)
        For i = 1 To 8
            ' A blank field, or "none" in any letter case, means the slot is unused and gets no
            ' legend entry.
            If Not IsBlank(ganttoptionalsymbolsField(i)) And LCase(ganttoptionalsymbolsField(i)) <> "none" Then
                ' Entries are numbered only for used slots, so the legend has no gaps. For
                ' example, if only slots 2 and 5 are set, they become legend entries 1 and 2.
                nLegendEntry = nLegendEntry + 1
                OBJMilestonesTemp.setlegendtext(nLegendEntry, ganttoptionalsymbolsField(i))
                OBJMilestonesTemp.SetLegendSymbology(nLegendEntry, ganttoptionalsymbolstype(i), 0, 0)
            End If
        Next
    End Sub

    Public Sub getobjects()

        'get project objects
        OBJProject = Globals.MilestonesProjectAddIn.Application.ActiveProject

    End Sub

    ''' <summary>
    ''' Turns text such as "3 days" or "2.75" into a Double and returns -1 when conversion fails.
    ''' Without a dot, characters are removed from the end until the rest is numeric: "3 days" gives
    ''' 3, while "days" shrinks to an empty string, fails in CDbl and gives -1.
    ''' </summary>
    Public Function Smartstringtodouble(ByVal instringx As String) As Double
        'use this to 'smartly' get numbers out of text string like 3 days and return a double
        Try

            Dim nindex As Integer
            Dim instring As String

            Dim theseparator As String = Getnumberdecimalseparator()

            fnname = "smartstringtodouble"

            instring = instringx
            ' Only the first "." is considered. With no dot, trailing text is dropped until the
            ' rest is numeric, so "3 days" gives 3.
            nindex = InStr(instringx, ".")

            If nindex = 0 Then
                'drop trailing text such as a unit
                Do While Len(instring) > 0 AndAlso Not IsNumeric(instring)
                    instring = Microsoft.VisualBasic.Left(instring, Len(instring) - 1)
                Loop

            Else
                nindex = InStr(instringx, ".")

                'Use numberdecimalseparator for locale respect
                If nindex = Len(instringx) Then
                    instring = Microsoft.VisualBasic.Left(instring, nindex - 1)
                Else
                    ' Keeps at most two digits after the dot by truncating, not rounding: for
                    ' "3.14159" the dot is at 2 and 4 < 7, so the text becomes "3.14".
                    If nindex + 2 < Len(instringx) Then
                        instring = Microsoft.VisualBasic.Left(instring, nindex + 2)

                    End If
                End If


                ' CDbl parses with the current culture, so the dot is swapped for that culture's
                ' separator; in a comma-decimal culture "3.14" becomes "3,14" and still reads as
                ' 3.14.
                instring = Replace(instring, ".", theseparator)
            End If

            Smartstringtodouble = CDbl((instring))

        Catch ex As Exception
            Logerrormessage("SmartStringtoDouble Function caught an error converting: " & instringx, "smartstringtodouble")

            Smartstringtodouble = -1

        End Try


    End Function

    ''' <summary>
    ''' Returns the current culture's decimal separator, such as "." or ",". It is read on every
    ''' call, so a change of culture is picked up.
    ''' </summary>
    Public Function Getnumberdecimalseparator() As String

        'determine the separator to use as a decimal point when reading
        'numbers from the string.

        Dim ci As CultureInfo = CultureInfo.CurrentCulture
        Dim nfi As NumberFormatInfo = ci.NumberFormat

        Return nfi.NumberDecimalSeparator
    End Function

    ''' <summary>
    ''' Sends a message to the chart's debug log with a " logging: " prefix. With no chart the
    ''' message is dropped, and any exception from the log call is swallowed, so it is safe to call
    ''' inside other Catch blocks.
    ''' </summary>
    Public Sub Logerrormessage(ByVal param1 As String, ByVal param2 As String)
        'here is where to log error messages possibly - for them to debug in the
        'milestones template

        If OBJMilestonesTemp Is Nothing Then Exit Sub

        Try
            OBJMilestonesTemp.AddDebugLogEntry(" logging: " & param1 & " " & param2)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sets a check box from an integer in the registry, with "0" as the default. The box is
    ''' unchecked first and checked only for exactly 1; any other stored value leaves it unchecked
    ''' but is still returned. Getcheckboxvalue writes the value back.
    ''' </summary>
    Public Function SetCheckBoxValue(ByVal whichcontrol As CheckBox, ByVal registrystring As String) As Integer
        'called at initial start, and if a refresh to set the control
        Dim istoredvalue As Integer = 0

        fnname = "SetCheckBoxValue"
        Try
            istoredvalue = Getregistrysettinginteger(registrystring, "0")

            whichcontrol.CheckState = CheckState.Unchecked

            If istoredvalue = 1 Then
                whichcontrol.CheckState = CheckState.Checked
            End If

        Catch ex As Exception

            Logerrormessage("E1", "SetCheckBoxValue")
        End Try
        Return istoredvalue
    End Function

    ''' <summary>
    ''' Lower-cases the text and removes ordinary spaces only, so tabs and other whitespace remain:
    ''' "Start Date" becomes "startdate". The ByRef argument itself is not changed.
    ''' </summary>
    Public Function FixedUpText(ByRef instring As String) As String
        'take a string and make it lower case without spaces.
        'sometimes needed to compare two strings that might have different case or spaces
        fnname = "FixedUpText"

        FixedUpText = instring
        Try

            FixedUpText = LCase(instring)
            FixedUpText = Replace(FixedUpText, " ", "")

        Catch ex As Exception

            Logerrormessage("E1", "FixedUpText")

        End Try

    End Function

    ''' <summary>
    ''' Returns 1 only for Checked, so Unchecked and Indeterminate both give 0. It also saves that
    ''' value to the registry, so reading a box persists it for SetCheckBoxValue.
    ''' </summary>
    Public Function Getcheckboxvalue(ByVal whichcontrol As CheckBox, ByVal registrystring As String) As Integer
        'make the value into 0 or 1, as an integer
        'check boxes are mostly a yes/no control
        fnname = "getcheckboxvalue"
        Dim ichecked As Integer = 0

        Try

            If whichcontrol.CheckState = CheckState.Checked Then ichecked = 1


            Saveregistrysetting(registrystring, CStr(ichecked))

        Catch ex As Exception
            Logerrormessage("E1", "getcheckboxvalue")

        End Try
        Return ichecked

    End Function
    ''' <summary>
    ''' Fills a combo box from a list whose item 0 is skipped. "none" takes combo index 0, so combo
    ''' index i matches list index i; for a list of {x, "A", "B"} the combo gets {"none", "A", "B"}.
    ''' A Nothing list leaves the combo unchanged, and an empty list leaves only "none".
    ''' </summary>
    Public Sub setupcombobox(ByVal mycombo As ComboBox, ByVal TheMasterList As ArrayList)

        If TheMasterList Is Nothing Then Exit Sub
        ' This local shadows the module-level listcount, which is not updated here.
        Dim listcount As Integer = TheMasterList.Count

        showmessage("setupcombobox: listcount " & listcount)
        showmessage("setupcombobox: clear")

        mycombo.Items.Clear()

        ' Reads item 1 only when the list has at least two entries.
        If listcount > 1 Then showmessage("item in the list" & TheMasterList(1))


        mycombo.Items.Add("none")


        For nIndex As Integer = 1 To listcount - 1

            tempstring = CStr(TheMasterList(nIndex))

            ' Nothing entries are skipped, which shifts every later item down one place in the
            ' combo and breaks the index match with the list.
            If tempstring Is Nothing Then
            Else
                mycombo.Items.Add(tempstring)
            End If

        Next
    End Sub

    ''' <summary>
    ''' Asks MakeTempFileName for a temp file name using the "emf" extension.
    ''' </summary>
    Public Function getemf() As String
        'get a unique temp file location using the temp file on the computer

        Dim x As String = "emf"
        Dim ntempfilename As String

        ntempfilename = MakeTempFileName(x)

        Return ntempfilename
    End Function

    ''' <summary>
    ''' Loads an image from a file and disposes the image it replaces. When the file can't be
    ''' loaded this throws and the old image is kept.
    ''' </summary>
    Public Function LoadImageReplacing(ByVal oldImage As Image, ByVal fileName As String) As Image
        ' The new image is loaded before the old one is disposed, so a load failure leaves the old
        ' image usable. GDI+ keeps the file locked while the returned image is alive. Callers must
        ' use the returned image, because the one they passed in is disposed.
        Dim newImage As Image = Image.FromFile(fileName)
        If oldImage IsNot Nothing Then oldImage.Dispose()
        Return newImage
    End Function

End Module
