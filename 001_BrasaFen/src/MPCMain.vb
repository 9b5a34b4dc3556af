' Holds module-wide state shared with the rest of the program's Microsoft Project work: interop
' references to the Project application and a project, a late-bound object in CommonMilesObject,
' and many flags, counters, dates and text settings. GetRegistrySettings fills these and other
' shared fields from saved settings. Each setting is read through Getregistrysetting or
' Getregistrysettinginteger with a setting name and a default, and numeric text is converted with
' SmartStringToInt or Smartstringtodouble. Taggedvalue logs a request for one task's value and
' passes it to GetTaskValue. Fields declared here have no initializers, so they hold their type
' defaults until GetRegistrySettings or other code assigns them.
Imports System.Threading
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.MSProject
Imports Microsoft.Office.Core
Imports Microsoft.Win32
Imports System
Partial Module MPCMain
    ''' <summary>
    ''' Declared as Object, so members used on it are bound at run time, and a wrong member name
    ''' only fails when that call runs.
    ''' </summary>
    Public CommonMilesObject As Object
    ''' <summary>
    ''' Shared interop reference to a Project project, so routines can reach the same project
    ''' without passing it as an argument.
    ''' </summary>
    Public CommonProjectObject As Microsoft.Office.Interop.MSProject.Project
    Public iCurrentUndoSetting As Integer
    Public bIsFileXML As Boolean
    Public IusingCustomCodedTemplate As Integer
    Public bSetFontandSymbolSize As Boolean
    Public bDebugMessages As Boolean
    Public bAppendingTasksDuringRefresh As Boolean
    Public TaskIDField_Linking As String
    Public symbologytypeindex As Integer
    Public TagSymbolTextAndNotes As Integer
    Public iInsertNewTasks As Integer
    Public iSetIndividualPercentComplete As Integer
    ''' <summary>
    ''' Shared interop reference to the running Microsoft Project application, kept alongside
    ''' CommonProjectObject.
    ''' </summary>
    Public MicrosoftProjectObject As Microsoft.Office.Interop.MSProject.Application
    Public iLogView As Integer
    Public bGettingAssignmentData As Boolean
    Public bcanceltasks As Boolean
    Public bProjectToPowerPoint As Boolean
    Public bRemainingCost As Boolean
    Public bRefreshable As Boolean
    Public IgnoreTimes As Integer
    Public ColumnFormatting As Integer
    Public currentpage As Integer
    Public cancelled As String
    Public Currentprojectview As String
    Public defaultworkunits As String
    Public defaultdurationunits As Integer
    Public dblIndentAmount As Double
    Public errortext As String
    Public errortext2 As String
    Public GraphUnits As String
    Public Heading1 As String
    Public Heading2 As String
    Public HoursPerDay As Integer
    Public invokedfrom As String
    Public iOptionalSymbology As Integer
    Public lastoutlinelevel As Integer
    Public LowestOutlineLevel As Integer
    Public msprojectversionstring As String
    Public msprojectversion As Integer
    Public MilestonesFileName As String
    Public projectrefreshvariable As String
    Public ProjectInterfaceType As String
    Public pjhour As Integer
    Public pjWeek As Integer
    Public pjday As Integer
    Public pjminute As Integer
    Public ProjectTitle As String
    Public ProjectSubject As String
    Public ProjectStartDate As Date
    Public ProjectFinishDate As Date
    Public ProjectCurrentDate As Date
    Public refreshstring As String
    Public StoplightColumnnumber As Integer
    Public taskuniqueid As Integer
    Public taskid As Integer
    Public valuesetalignmentconstant As Integer
    Public taskfilename As String
    Public resourcename As String
    ''+CC0163
    Public totalcolumnwidths As Double
    Public totaltasks As Integer
    Public pageearliestday As Date
    Public pagelatestday As Date
    Public nhour As Integer
    Public nMinute As Integer
    Public milesdatestring As String
    ''+CC0172
    Public newPage As Integer
    Public earliestday As Date
    Public latestday As Date
    Public numberofrows As Integer
    Private tempstring As String
    Private coltype As String

    Public Sub GetRegistrySettings()
        ' Records this method's name in the shared FNname before doing any work, as Taggedvalue
        ' also does.
        FNname = "GetRegistrySettings"
        Dim NewSettingname As String
        Dim iEnterprisefieldsloaded As Integer

        Try
            ' errortext marks progress. It becomes "finish" after the outer Try even when an
            ' exception was caught, so "finish" alone does not show that every setting loaded.
            errortext = "Start"

            ' In every call the first argument is the setting name and the second is the default.
            ' NewSettingname and default5 swap these roles from one setting to the next, so read
            ' the argument order rather than the variable names.
            NewSettingname = "projectrefreshvariable"
            Dim default5 As String = "uniqueid"
            ' Falls back to "uniqueid" when nothing is saved, and that value goes straight to
            ' Setcommonuniqueid.
            projectrefreshvariable = Getregistrysetting(NewSettingname, _
            default5)
            'retrieve saved setting
            Setcommonuniqueid(projectrefreshvariable)

            default5 = "ioverridetitle"
            NewSettingname = "1"

            ' Here the setting name is "ioverridetitle" and the default is the text "1", read back
            ' as an integer.
            iOverrideTitle = Getregistrysettinginteger(default5, NewSettingname)

            ' Runs only when invokedfrom is exactly "msproject"; otherwise MSProjectFileName keeps
            ' its earlier value. The default is a single space, not an empty string.
            If invokedfrom = "msproject" Then
                NewSettingname = "MSProjectFilename2"
                default5 = " "
                MSProjectFileName = Getregistrysetting(NewSettingname, _
                default5)
            End If

            'CC0176 graphcum1 is saved as number, but old code expected it to be treated as string
            default5 = "graphcum1"
            NewSettingname = "0"

            'CC0176 this code was returning bad values when the graphcum1 value has not been saved
            'so I added ... ,0) to force a valid result
            graphcum1 = SmartStringToInt(Getregistrysetting(default5, NewSettingname), 0)


            NewSettingname = "graphcum2"
            default5 = "0"

            graphcum2 = SmartStringToInt(Getregistrysetting(NewSettingname, default5), 0)


            ' The six start and finish symbol text and note settings default to the word "none",
            ' so an unsaved setting comes back as that text rather than empty.
            default5 = "StartSymbolNote"
            NewSettingname = "none"
            'CC0150 added symbolnote values
            StartSymbolNoteField = Getregistrysetting(default5, _
            NewSettingname)
            NewSettingname = "StartSymbolTextLine1"
            default5 = "none"
            'CC0150 added symboltext values
            StartSymbolTextLine1 = Getregistrysetting(NewSettingname, _
            default5)
            default5 = "StartSymbolTextLine2"
            NewSettingname = "none"
            'CC0150 added more symboltext values
            StartSymbolTextLine2 = Getregistrysetting( _
            default5, NewSettingname)
            NewSettingname = "StartSymbolTextLine3"
            default5 = "none"
            'CC0150 added more symboltext values
            StartSymbolTextLine3 = Getregistrysetting(NewSettingname, default5)
            'CC0150
            default5 = "FinishSymbolTextLine1"
            NewSettingname = "none"
            'CC0150 added more finish values
            FinishSymbolTextLine1 = Getregistrysetting(default5, _
            NewSettingname)
            NewSettingname = "FinishSymbolTextLine2"
            default5 = "none"
            'CC0150 added more finish values
            FinishSymbolTextLine2 = Getregistrysetting(NewSettingname, default5)

            default5 = "FinishSymbolTextLine3"
            NewSettingname = "none"
            'CC0150 added more finish values
            FinishSymbolTextLine3 = Getregistrysetting(default5, NewSettingname)
            ' The three title overrides default to an empty string, unlike the symbol settings
            ' around them.
            NewSettingname = "title1override"
            default5 = ""
            'CC0150 added more finish values
            title1override = Getregistrysetting(NewSettingname, default5)

            default5 = "title2override"
            NewSettingname = ""
            title2override = Getregistrysetting(default5, NewSettingname)

            NewSettingname = "title3override"
            default5 = ""
            title3override = Getregistrysetting(NewSettingname, default5)

            default5 = "FinishSymbolNote"
            NewSettingname = "none"
            'CC0150 added symbolnote values
            FinishSymbolNoteField = Getregistrysetting(default5, NewSettingname)
            ' Ten baseline settings are read, the key "iMultbase" with a lowercase b and then
            ' "iMultBase1" to "iMultBase9". Each one defaults to 0.
            NewSettingname = "iMultbase"
            default5 = CStr(0)
            iMultipleBaseline = Getregistrysettinginteger(NewSettingname, _
            default5)
            default5 = "iMultBase1"
            NewSettingname = CStr(0)
            iMultipleBaseline1 = Getregistrysettinginteger(default5, NewSettingname)
            NewSettingname = "iMultBase2"
            default5 = CStr(0)
            iMultipleBaseline2 = Getregistrysettinginteger(NewSettingname, _
            default5)
            default5 = "iMultBase3"
            NewSettingname = CStr(0)
            iMultipleBaseline3 = Getregistrysettinginteger(default5, NewSettingname)
            NewSettingname = "iMultBase4"
            default5 = CStr(0)
            iMultipleBaseline4 = Getregistrysettinginteger(NewSettingname, _
            default5)
            default5 = "iMultBase5"
            NewSettingname = CStr(0)
            iMultipleBaseline5 = Getregistrysettinginteger(default5, NewSettingname)
            NewSettingname = "iMultBase6"
            default5 = CStr(0)
            iMultipleBaseline6 = Getregistrysettinginteger(NewSettingname, _
            default5)
            default5 = "iMultBase7"
            NewSettingname = CStr(0)
            iMultipleBaseline7 = Getregistrysettinginteger(default5, NewSettingname)
            NewSettingname = "iMultBase8"
            default5 = CStr(0)
            iMultipleBaseline8 = Getregistrysettinginteger(NewSettingname, _
            default5)
            default5 = "iMultBase9"
            NewSettingname = CStr(0)
            iMultipleBaseline9 = Getregistrysettinginteger(default5, NewSettingname)
            ' Indexes 1 to 5 of ColumnLeft and ColumnRight are filled, each defaulting to "none".
            ColumnLeft(1) = Getregistrysetting("columnleft1", _
            "none")

            ColumnLeft(2) = Getregistrysetting("columnleft2", _
            "none")

            ColumnLeft(3) = Getregistrysetting("columnleft3", _
            "none")

            ColumnLeft(4) = Getregistrysetting("columnleft4", _
            "none")

            ColumnLeft(5) = Getregistrysetting("columnleft5", _
            "none")

            ColumnRight(1) = Getregistrysetting("columnright1", _
            "none")

            ColumnRight(2) = Getregistrysetting("columnright2", _
            "none")

            ColumnRight(3) = Getregistrysetting("columnright3", _
            "none")

            ColumnRight(4) = Getregistrysetting("columnright4", _
            "none")

            ColumnRight(5) = Getregistrysetting("columnright5", _
            "none")

            ' graphcum1 to graphcum6 end with the values read in this block. These lines overwrite
            ' the earlier graphcum1 and graphcum2 reads, and here the default passed is "none", so
            ' SmartStringToInt's second argument decides the result when nothing is saved.
            graphcum1 = SmartStringToInt(Getregistrysetting("graphcum1", _
            "none"), 0)

            graphcum2 = SmartStringToInt(Getregistrysetting("graphcum2", _
            "none"), 0)

            graphcum3 = SmartStringToInt(Getregistrysetting("graphcum3", _
            "none"), 0)

            graphcum4 = SmartStringToInt(Getregistrysetting("graphcum4", _
            "none"), 0)

            graphcum5 = SmartStringToInt(Getregistrysetting("graphcum5", _
            "none"), 0)

            graphcum6 = SmartStringToInt(Getregistrysetting("graphcum6", _
            "none"), 0)


            ' Six cost type texts fill indexes 1 to 6 of costtype, each defaulting to "none".
            costtype(1) = Getregistrysetting("costtype1", _
            "none")

            costtype(2) = Getregistrysetting("costtype2", _
            "none")

            costtype(3) = Getregistrysetting("costtype3", _
            "none")

            costtype(4) = Getregistrysetting("costtype4", _
            "none")

            costtype(5) = Getregistrysetting("costtype5", _
            "none")

            costtype(6) = Getregistrysetting("costtype6", _
            "none")

            Graph1Type = Getregistrysetting("Graph1Type", _
            "none")

            Graph2Type = Getregistrysetting("Graph2Type", _
            "none")

            NewSettingname = "ishowbaseline"
            default5 = CStr(0)
            iShowBaseline = Getregistrysettinginteger(NewSettingname, default5)
            ' WizardSymbologyType is read again further down with the default "1". That later read
            ' decides the final value, so an unsaved setting ends as "1", not "none".
            WizardSymbologyType = Getregistrysetting("WizardSymbologyType", "none")
            GraphUnits = Getregistrysetting("GraphUnits", _
            "none")

            Graph1Type = Getregistrysetting("Graph1Type", _
            "none")

            ' SelectionFlag defaults to the text "All Tasks".
            SelectionFlag = Getregistrysetting("SelectionFlag", _
            "All Tasks")

            default5 = "iEnterprisefieldsloaded"
            NewSettingname = CStr(0)
            iEnterprisefieldsloaded = Getregistrysettinginteger(default5, NewSettingname)

            NewSettingname = "iMultBase9"
            default5 = CStr(0)
            iMultipleBaseline9 = Getregistrysettinginteger(NewSettingname, default5)

            ' projectrefreshvariable is read again after Setcommonuniqueid has already received
            ' the first value. With nothing saved, Setcommonuniqueid got "uniqueid" while the
            ' field ends as "All Tasks".
            default5 = "projectrefreshvariable"
            NewSettingname = "All Tasks"
            projectrefreshvariable = Getregistrysetting( _
            default5, NewSettingname)
            'retrieve saved setting
            nicknameforbuild = Getregistrysetting("nicknameforbuild", _
            "All Tasks")

            ' Outline level defaults to 0.
            default5 = "useroutlinelevel"
            NewSettingname = CStr(0)
            useroutlinelevel = Getregistrysettinginteger(default5, _
            NewSettingname)

            ' LinesPerPage defaults to 10 lines.
            NewSettingname = "linesperpage"
            default5 = CStr(10)
            LinesPerPage = Getregistrysettinginteger(NewSettingname, _
            default5)
            ' The version number defaults to 10 when no value is saved.
            default5 = "msprojectversion"
            NewSettingname = CStr(10)
            msprojectversion = Getregistrysettinginteger(default5, _
            NewSettingname)
            ' These on/off settings default to 1: ganttshowstatusline, ganttshowdependencies,
            ' iAddProjectSummaryBars, setpercentcompleteforindividualbars, isDateSensitive,
            ' iShowLegend and iShowTaskShading.
            NewSettingname = "ganttshowstatusline"
            default5 = CStr(1)
            ganttshowstatusline = Getregistrysettinginteger(NewSettingname, _
            default5)
            default5 = "ganttshowdependencies"
            NewSettingname = CStr(1)
            ganttshowdependencies = Getregistrysettinginteger(default5, _
            NewSettingname)

            NewSettingname = "iAddProjectSummaryBars"
            default5 = CStr(1)
            iAddProjectSummaryBars = Getregistrysettinginteger(NewSettingname, _
            default5)

            default5 = "setpercentcompleteforindividualbars"
            NewSettingname = CStr(1)
            setpercentcompleteforindividualbars = Getregistrysettinginteger(default5, _
            NewSettingname)


            NewSettingname = "isDateSensitive"
            default5 = CStr(1)
            isDateSensitive = Getregistrysettinginteger(NewSettingname, _
            default5)


            default5 = "iShowLegend"
            NewSettingname = CStr(1)
            iShowLegend = Getregistrysettinginteger(default5, _
            NewSettingname)

            NewSettingname = "iShowTaskShading"
            default5 = CStr(1)
            iShowTaskShading = Getregistrysettinginteger(NewSettingname, _
            default5)

            ' pagedimensions is text and defaults to "All Tasks".
            default5 = "pagedimensions"
            NewSettingname = "All Tasks"
            pagedimensions = Getregistrysetting(default5, NewSettingname)

            ' Key and field names differ here: the key "reducerows" fills iReduceRows, and
            ' "iBestFit" fills iSetBestFit. The second iBestFit read uses the same key and
            ' default.
            NewSettingname = "reducerows"
            default5 = CStr(1)
            iReduceRows = Getregistrysettinginteger(NewSettingname, _
            default5)

            default5 = "iBestFit"
            NewSettingname = CStr(1)
            iSetBestFit = Getregistrysettinginteger(default5, _
            NewSettingname)

            NewSettingname = "WizardSymbologyType"
            default5 = CStr(1)
            WizardSymbologyType = Getregistrysetting(NewSettingname, _
                default5)

            default5 = "iBestFit"
            NewSettingname = CStr(1)
            iSetBestFit = Getregistrysettinginteger(default5, _
                NewSettingname)

            ' AppendFlag is read as an integer and then turned into text, so a saved 1 is stored
            ' as "1".
            NewSettingname = "AppendFlag"
            default5 = CStr(1)
            AppendFlag = CStr(Getregistrysettinginteger(NewSettingname, _
                default5))

            default5 = "IAppendAllTasks"
            NewSettingname = CStr(1)
            IAppendAllTasks = Getregistrysettinginteger(default5, _
                NewSettingname)

            NewSettingname = "iAppendMergeMode"
            default5 = CStr(1)
            iAppendMergeMode = Getregistrysettinginteger(NewSettingname, _
                default5)


            ' These three text settings default to the text "1".
            default5 = "codedsymbolsDropDown2"
            NewSettingname = CStr(1)
            codedsymbolsDropDown2 = Getregistrysetting(default5, _
                NewSettingname)

            NewSettingname = "codedsymbolscolumnheading"
            default5 = CStr(1)
            codedsymbolscolumnheading = Getregistrysetting(NewSettingname, _
                default5)

            default5 = "ptemplatename"
            NewSettingname = CStr(1)
            ptemplatename = Getregistrysetting(default5, _
                NewSettingname)


            ' This step writes instead of reads: the current PercentCompleteField is saved under
            ' "PercentCompleteField", and the field itself is left as it was.
            NewSettingname = "PercentCompleteField"

            Saveregistrysetting(NewSettingname, _
            PercentCompleteField)


            Try

            Catch ex As Exception
            End Try
            NewSettingname = "pagesizex"
            default5 = "11."
            ' Smartstringtodouble reads a dot or the culture's separator, and the default "11."
            ' converts to 11. Text it cannot convert gives -1.
            pagesizex = Smartstringtodouble(Getregistrysetting(NewSettingname, default5))

            ' The key is "pagesizey" and the default is "8.5", converted the same way as
            ' pagesizex.
            default5 = "pagesizey"
            NewSettingname = "8.5"
            pagesizey = Smartstringtodouble(Getregistrysetting(default5, NewSettingname))

        Catch ex As Exception

            ' Any exception from any read jumps here, so the settings after the failing one are
            ' not loaded and keep their earlier values. The failure is logged with the code "E1"
            ' and the method name.
            NewSettingname = "E1"
            Logerrormessage(NewSettingname, "GetRegistrySettings")

        End Try
        errortext = "finish"
    End Sub

    ''' <summary>
    ''' Returns whatever GetTaskValue gives for the requested value on taskin and adds no conversion
    ''' of its own. GetTaskValue takes the task first and ValueX second, the reverse of this
    ''' function's parameter order.
    ''' </summary>
    Public Function Taggedvalue(ByRef ValueX As String, ByRef taskin As Microsoft.Office.Interop.MSProject.Task, _
    ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object) As String
        FNname = "taggedvalue"
        ' Logging comes before the lookup, so the call is recorded even if GetTaskValue throws.
        Logthis("1", "taggedvalue", ObjMilestones)
        Taggedvalue = GetTaskValue(taskin, ValueX, ObjProject, ObjMilestones)
    End Function

End Module
