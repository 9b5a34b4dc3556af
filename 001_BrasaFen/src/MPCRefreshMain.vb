' Loads the schedule-refresh options from the registry into module-level fields and parses the
' refresh list that pairs symbol nicknames with schedule files. getrefreshoptions must run before
' GetMasterRefreshList, because the parser reads ProjectInterfaceType to choose its layout.
' RefreshMainOLD calls getrefreshoptions first, sets the refresh log path, clears automation
' integers and then hands off to RefreshFromOneorMoreProjectSchedules. GetMasterRefreshList fills
' the shared refreshmultinicknames and refreshmultifilenames arrays side by side. It then checks
' them against NicknamesonSchedule, which must already hold nNicknamesonSchedule entries starting
' at index 1.
Option Explicit On
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.MSProject
Imports System.Array
Partial Module MPCRefreshMain
    Dim refreshreportProjectID As String
    Dim thissymbolnickname As String
    Dim refreshreportlastUniqueID As String
    Dim bdynamicrollup As Boolean
    Dim numberofrefreshfiles As Integer
    ''' <summary>
    ''' Bounds run from 0 to 10000, giving 10001 per-task flags; an index above 10000 throws.
    ''' </summary>
    Public bThisTaskChanged(10000) As Boolean
    Public nTasksAppended As Integer
    Public iLeaveSchedulesOpen As Integer
    Public iReportInactiveTasks As Integer
    Public AppendSymbologyRowNumberfield As String
    Public AppendFlag As String
    Public iAppendMergeMode As Integer
    Public IAppendAllTasks As Integer
    Public currentrefreshnickname As String
    'these variables are to tell if it is a repeat symbol;  regular symbols are unique
    Public currentuniqueid As String
    Public currentrefreshdatetype As String
    Public iAresymbolstaggedwithNickname As Integer 'signifies whether this schedule has any nickanes (0=no, 1=yes)
    Public iScanofScheduleshowsnicknames As Integer
    Public iProjectServerList As Integer
    Public bDoesThisFileHaveNicknames As Boolean
    Public iReportProjectTasksNotMatched As Integer
    Public HighlightObsoleteMilestones As Integer
    Public iRefreshOnlyVisibleTasks As Integer
    Public iReportTasksNotTagged As Integer
    Public tempflagval As Integer
    Public refreshSymbolTexttype As Integer
    Public refreshsymbolnotetype As Integer
    Public refreshstringxxx As String
    Public chartcreationversion As Integer
    Public MakeReport As Integer
    Public refreshsplitinfo() As String
    Public constraintvar As String
    Public constraintdatedate As String
    Public ConstraintType As Integer
    Public filenumber As Integer
    Public SetIndividualPercentComplete As Integer
    Public bSomesymbolswrongtype As Boolean
    Public iRefreshSymbolText As Integer
    Public dateschanged As Integer
    Public RefreshPC As Integer
    Public RefreshDependentSymbols As Integer
    Public RefreshAllColumns As Integer
    Public ResetDates As Integer
    Public refreshfilename As String
    Dim obsoletesymbolindex As Integer
    Public iReportExceptions As Integer
    Public AppendNewTasks As Integer
    Dim multiNsymbolsChanged As Integer
    Public nNicknamesonSchedule As Integer
    ''' <summary>
    ''' Filled from index 1: GetMasterRefreshList compares entries 1 through nNicknamesonSchedule,
    ''' so slot 0 is not read there.
    ''' </summary>
    Public NicknamesonSchedule(100) As String
    ''' <summary>
    ''' Parallel to refreshmultinicknames: the same index holds one refresh-list entry's file and
    ''' nickname. Both arrays end at index 100, so a list whose highest index exceeds 100 throws
    ''' while parsing.
    ''' </summary>
    Public refreshmultifilenames(100) As String
    Public refreshmultinicknames(100) As String
    Public bAnyNicknamesmatch As Boolean
    Private ReadOnly symboltypes(65) As Boolean
    Public Sub RefreshMainOLD(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        Dim grompath As String
        Dim thistext As String
        getrefreshoptions()
        iLeaveSchedulesOpen = Getregistrysettinginteger("iLeaveSchedulesOpen", CStr(0))

        Try
            ' If the folder lookup fails, the error is only logged, refreshfilename keeps its
            ' earlier value, and the refresh still goes ahead.
            grompath = ObjMilestones.GetMyDocumentsFolder
            refreshfilename = grompath & "\milesrefreshfile.txt"
        Catch ex As Exception
            thistext = "E1"
            Logerrormessage(thistext, "RefreshMain")
        End Try
        ClearAllAutomationIntegers(ObjMilestones)
        RefreshFromOneorMoreProjectSchedules(ObjProject, ObjMilestones)
    End Sub

    Sub getrefreshoptions()
        'this sub picks up the refresh options from the registry

        iReportInactiveTasks = Getregistrysettinginteger("iReportInactiveTasks", CStr(0)) 'iReportInactiveTasks
        iLeaveSchedulesOpen = Getregistrysettinginteger("iLeaveSchedulesOpen", CStr(0)) 'illeaveschedulesopen

        ' The values refreshmulti and refreshmultipserver mark a refresh from a list of schedules;
        ' they drive the overrides below and the layout choice in GetMasterRefreshList.
        ProjectInterfaceType = Getregistrysetting("ProjectInterfaceType", "build") 'projectinterfaceType
        refreshsymbolnotes = Getregistrysetting("refreshnotes", "none") 'refreshnotes

        iRefreshSymbolText = Getregistrysetting("iRefreshSymbolText", CStr(0)) 'irefreshsymboltext
        ResetDates = Getregistrysetting("ResetDates", CStr(0)) 'resetdates
        RefreshAllColumns = Getregistrysetting("RefreshAllColumns", CStr(0)) 'refreshallcolumns

        AppendNewTasks = Getregistrysetting("iAppendtasks", CStr(0))

        icriticaltasksRed = Getregistrysetting("icriticaltasksred", CStr(0)) 'highlight critical tasks red
        icriticaltasksRed = 0

        iReportTasksNotTagged = Getregistrysetting("IReportTasksNotTagged", CStr(0)) 'reportnottagged
        SetIndividualPercentComplete = Getregistrysetting("SetIndividualPercentComplete", CStr(0)) 'percentcompleteflag
        highlightchangeddates = Getregistrysetting("highlightchangeddates", CStr(0))  'highlightchangeddates
        HighlightObsoleteMilestones = Getregistrysetting("HighlightObsoleteMilestones", CStr(0)) 'highlight obsolete milestones
        RefreshPC = Getregistrysetting("RefreshPC", CStr(0)) 'refreshpercentcomplete
        IgnoreTimes = Getregistrysetting("IgnoreTimes", CStr(0))

        ' Appending new tasks is turned off for any list-based refresh, whatever the stored
        ' iAppendtasks value, so this line must stay after the read of that key.
        If ProjectInterfaceType = "refreshmulti" Or ProjectInterfaceType = "refreshmultipserver" Then AppendNewTasks = 0
        ' As the refresh page's Load sets it: read for a refresh list, else cleared, so a refresh
        ' does not match symbols by the nicknames of an earlier refresh list.
        iAresymbolstaggedwithNickname = 0
        If ProjectInterfaceType = "refreshmulti" Or ProjectInterfaceType = "refreshmultipserver" Then iAresymbolstaggedwithNickname = Getregistrysettinginteger("iAresymbolstaggedwithNickname", "0")
        ' Each refresh reports only itself, as the add-in's "Refresh Results: None" starts it.
        refreshstringxxx = ""

        iReportProjectTasksNotMatched = Getregistrysetting("iReportProjectTasksNotMatched", CStr(0)) 'reportmismatch
        iRefreshOnlyVisibleTasks = Getregistrysetting("IRefreshOnlyVisibleTasks", CStr(0)) 'refreshonlyvisible
        ' RefreshAllColumns, iRefreshSymbolText, highlightchangeddates and ResetDates are each
        ' read twice in this sub; the later read wins, so the later line is the one that takes
        ' effect.
        RefreshAllColumns = Getregistrysetting("RefreshAllColumns", CStr(0))

        iRefreshSymbolText = Getregistrysetting("IRefreshSymbolText", CStr(0)) 'refreshsymbols
        iReportExceptions = Getregistrysetting("IReportExceptions", CStr(0)) 'reportexceptions
        highlightchangeddates = Getregistrysetting("highlightchangeddates", CStr(0)) 'highlightchangeddates
        ResetDates = Getregistrysetting("ResetDates", CStr(0))

        PercentCompleteField = Getregistrysetting("PercentCompleteField", "none")

        FinishSymbolTextLine1 = Getregistrysetting("FinishSymbolTextLine1", "none")
        FinishSymbolTextLine2 = Getregistrysetting("FinishSymbolTextLine2", "none")
        FinishSymbolTextLine3 = Getregistrysetting("FinishSymbolTextLine3", "none")
        StartSymbolTextLine1 = Getregistrysetting("StartSymbolTextLine1", "none")
        StartSymbolTextLine2 = Getregistrysetting("StartsymbolTextLine2", "none")
        StartSymbolTextLine3 = Getregistrysetting("StartSymbolTextLine3", "none")

        StartSymbolNoteField = Getregistrysetting("StartSymbolNoteField", "none")
        FinishSymbolNoteField = Getregistrysetting("FinishSymbolNoteField", "none")
        RefreshDependentSymbols = Getregistrysetting("RefreshDependentSymbols", CStr(0))

        ' Defaults to UniqueID when no setting is stored; Setcommonuniqueid gets the chosen field
        ' name, so it must run after this read.
        projectrefreshvariable = Getregistrysetting("projectrefreshvariable", "UniqueID")
        Setcommonuniqueid(projectrefreshvariable)
    End Sub

    ''' <summary>
    ''' Returns the highest array index it filled (the UBound of the split), or 0 when the string is
    ''' too short, no symbol is tagged, or no nickname matches. Example:
    ''' "&lt;A&gt;f1.mpp||||&lt;B&gt;f2.mpp" splits into two pieces, fills slots 0 and 1, and
    ''' returns 1.
    ''' </summary>
    Public Function GetMasterRefreshList(ByVal instring As String, ByVal ObjMilestones As Object) As Integer
        Dim refreshmultispaces As Integer
        Dim i As Integer
        ' This local hides the module field of the same name, so the module field is not changed
        ' by this function.
        Dim numberofrefreshfiles As Integer
        Dim StartPos As Integer
        Dim RestOfString As String
        Dim leftlength As Integer
        Dim k As Integer
        Dim refreshsplitnames() As String
        Dim ReportMessage As String
        ' Strings under 10 characters count as having no list: the function returns 0 without
        ' touching the arrays.
        If Len(instring) < 10 Then
            GetMasterRefreshList = 0
            GoTo M999
        End If
        Try
            refreshsplitnames = Split(instring, "||||")
            ' UBound equals the separator count, which is the number of pieces minus one; a string
            ' with no separator gives 0 and takes the error branch below.
            numberofrefreshfiles = UBound(refreshsplitnames)
            ' Assigned before parsing, so a later exception still leaves this count as the result.
            GetMasterRefreshList = numberofrefreshfiles
            If numberofrefreshfiles < 1 Then
                ReportMessage = "there is a problem with the file's refresh string"
                WriteOutRefreshRecord(ReportMessage, ObjMilestones)
                DoStandardMessageBox("there is a problem with the file's refresh string")
                CleanupAndEnd2(ObjMilestones)
            End If
            If ProjectInterfaceType = "refreshmultipserver" Then
                iProjectServerList = 1
            Else
                iProjectServerList = 0
            End If
            ' An entry 0 containing SERVERL also selects the server-list layout, even when the
            ' interface type is not refreshmultipserver.
            If InStr(refreshsplitnames(0), "SERVERL") > 0 Then iProjectServerList = 1
            If iProjectServerList = 1 Then
                ' In the server-list layout entry 0 is not parsed. Entries 1 through
                ' numberofrefreshfiles go into the slots with the same index.
                For i = 2 To numberofrefreshfiles + 1
                    RestOfString = refreshsplitnames(i - 1)
                    refreshmultispaces = Len(RestOfString)
                    ' Everything up to and including the first > becomes the nickname, and the
                    ' rest becomes the file name. For "<Ops>C:\a.mpp", > is at position 5 of 13,
                    ' giving "<Ops>", which becomes "Ops" after the replaces, and the 8-character
                    ' "C:\a.mpp". With no >, StartPos is 0, the nickname is empty and the whole
                    ' piece is the file name.
                    StartPos = InStr(RestOfString, ">")
                    leftlength = refreshmultispaces - StartPos
                    refreshmultinicknames(i - 1) = Mid(RestOfString, 1, StartPos)
                    refreshmultifilenames(i - 1) = Right(RestOfString, leftlength)
                    refreshmultinicknames(i - 1) = Replace(refreshmultinicknames(i - 1), "<", "")
                    refreshmultinicknames(i - 1) = Replace(refreshmultinicknames(i - 1), ">", "")
                Next
            Else
                For i = 0 To numberofrefreshfiles
                    RestOfString = refreshsplitnames(i)
                    refreshmultispaces = Len(RestOfString)
                    ' Same split as the server-list loop, but over every piece starting at 0.
                    StartPos = InStr(RestOfString, ">")
                    leftlength = refreshmultispaces - StartPos
                    refreshmultinicknames(i) = Mid(RestOfString, 1, StartPos)
                    refreshmultifilenames(i) = Right(RestOfString, leftlength)
                    refreshmultinicknames(i) = Replace(refreshmultinicknames(i), "<", "")
                    refreshmultinicknames(i) = Replace(refreshmultinicknames(i), ">", "")
                Next
            End If
            'check for matches
            bAnyNicknamesmatch = False

            ' With no nicknames on the schedule no entry can match, so the function shows the
            ' message, saves it to the refreshreportstring setting and returns 0.
            If nNicknamesonSchedule = 0 Then
                DoStandardMessageBox("This schedule has a refresh list but the symbols are not tagged with nicknames.")
                refreshoutputstring = "This schedule has a refresh list but the symbols are not tagged with nicknames."
                refreshstringxxx = refreshoutputstring
                Saveregistrysetting("refreshreportstring", refreshoutputstring)
                GetMasterRefreshList = 0
                GoTo M999
            End If
            ' The comparison ignores case, and a single match anywhere accepts the whole list;
            ' entries that match nothing are not reported here.
            For i = 0 To numberofrefreshfiles
                For k = 1 To nNicknamesonSchedule
                    If LCase(NicknamesonSchedule(k)) = LCase(refreshmultinicknames(i)) Then
                        bAnyNicknamesmatch = True
                    End If
                Next
            Next
            ' Same reporting path as the untagged case: message box, registry report string,
            ' return value 0.
            If bAnyNicknamesmatch = False Then
                refreshoutputstring = "This schedule has a refresh list.  It has some symbols tagged with nicknames.  However, none of the symbol nicknames match nicknames on the refresh list."
                refreshstringxxx = refreshoutputstring
                DoStandardMessageBox(refreshoutputstring)
                Saveregistrysetting("refreshreportstring", refreshoutputstring)
                GetMasterRefreshList = 0
                GoTo M999
            End If

        Catch ex As Exception
            ReportMessage = "E1"
            Logerrormessage(ReportMessage, "GetMasterRefreshList")
        End Try
M999:
    End Function

End Module
