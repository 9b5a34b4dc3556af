Imports Microsoft.Office.Interop

Partial Module MPCRefreshMain

    Sub GetProjectInformation(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        'ObjProject is Project Object - passed by this macro's caller
        'ObjMilestones  is milestones VB.net dll object - passed by this macro's caller
        FNname = "GetProjectInformation"
        Logthis("1", "GetProjectInformation", ObjMilestones)

        ' All reads in this routine are skipped for XML-backed files, so the globals keep their
        ' earlier values.
        If bIsFileXML = True Then
            Exit Sub  'do not waste time
        End If
        With ObjMilestones
            FNname = "GetProjectInformation"
            'initialize integers in case project information is not available
            pjWeek = 9
            pjday = 7
            pjhour = 5
            pjminute = 3
            errortext = "start"
            If bIsFileXML = False Then 'don't bother with this if we're reading XML
                Try
                    'Get the project information
                    ProjectTitle = CStr(ObjProject.Title)
                    Currentprojectview = objproject.currentview

                    'get the project Working hours per day.
                    HoursPerDay = SmartStringToInt(CStr(ObjProject.HoursPerDay), 8)
                    'get the project default work units - also used for AOS of the project end date
                    defaultworkunits = CStr(ObjProject.DefaultWorkUnits)
                    'get the project default DURATION units - used for duration field units
                    defaultdurationunits = SmartStringToInt(CStr(ObjProject.DefaultDurationUnits), 0)
                    'get the project subject
                    ProjectSubject = CStr(ObjProject.Subject)
                    ProjectCurrentDate = CDate(ObjProject.CurrentDate)
                    projectstatusdate = CStr(ObjProject.StatusDate)
                    'what version of MS Project are we running?
                    Call GetMSProjectVersion(ObjProject, ObjMilestones)
                Catch excGetprojectInformation As Exception
                    Logerrormessage("E1", "GetProjectInformation")
                End Try
            Else
                'get file data from the XML file
                Try
                    ProjectTitle = CStr(.milesxmlgetprojectname())
                    ProjectStartDate = CDate(.milesxmlGetProjectStart())
                    ProjectFinishDate = CDate(.milesxmlGetProjectFinish())
                Catch excGetXMLProjectInformation As Exception
                    Logerrormessage("E2", "GetProjectInformation")
                End Try

            End If
            ' Runs even if the reads above failed, using whatever projectstatusdate already held.
            Try
                'debug - try to proces the project's status date in all situations
                If SmarterIsDate(projectstatusdate, ObjMilestones) Then
                    'project status date is set
                    'project.statusdate is valid - assign it
                    ProjectCurrentDate = CDate(projectstatusdate)
                End If
            Catch exc1_0 As Exception
                Logerrormessage("E2.1", "GetProjectInformation")
            End Try


            'build 2014PI9 added registy entry for ms project version
            Try
                ' If saving fails, the error is logged and the detected version is kept.
                Saveregistrysetting("msprojectversion", CStr(msprojectversion))
            Catch ex0 As Exception
                Logerrormessage("E3", "GetProjectInformation")
            End Try
            errortext = "finish"
        End With
    End Sub
    'END OF SUB UPDATE GET PROJECT INFO
    Sub GetMSProjectVersion(ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        ' sets integer flags to identify the project version for
        'blocking code that may use previous version menu names
        'flags are globalized so should be available for all procedures
        FNname = "getmsprojectversion"
        Logthis("1", "getmsprojectversion", ObjMilestones)

        ' Getintprojectversion handles its own errors, so the fallback below only runs when
        ' reading the version string throws.
        Try
            msprojectversionstring = ObjProject.Application.Version
            msprojectversion = Getintprojectversion(msprojectversionstring, ObjProject, ObjMilestones)
        Catch exc1 As Exception
            Logerrormessage("E1", "getmsprojectversion")
            GoTo g2
        End Try
        Exit Sub
g2:
        Try
            'this code should work for later versions
            msprojectversionstring = CStr(CObj(ObjProject).version)
            msprojectversion = Getintprojectversion(msprojectversionstring, ObjProject, ObjMilestones)
        Catch exc2 As Exception
            Logerrormessage("E2", "getmsprojectversion")
            msprojectversion = 10
        End Try
    End Sub
    ''' <summary>
    ''' Unmatched strings keep the default 14. Examples: "12.0" gives 12, "9.0" gives 9, and "16.0"
    ''' or an empty string gives 14.
    ''' </summary>
    Function Getintprojectversion(ByRef instring As String, ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object) As Integer
        'input string is vba string from msproject.application.version field
        'returns integer version number based on internal flags
        FNname = "getintprojectversion"
        Logthis("1", "getintprojectversion", ObjMilestones)

        'initialize return value
        Getintprojectversion = 14
        Try
            'check for 08 or 09 first
            Select Case Left(instring, 1)
                Case "9"
                    Getintprojectversion = 9
                    Exit Function
                Case "8"
                    Getintprojectversion = 8
                    Exit Function
            End Select
            Select Case Left(instring, 2)
                Case "10"
                    Getintprojectversion = 10
                Case "11"
                    Getintprojectversion = 11
                Case "12"
                    Getintprojectversion = 12
                Case "13"
                    Getintprojectversion = 13
                Case "14"
                    Getintprojectversion = 14
            End Select
        Catch exInt As Exception
            Logerrormessage("E1", "getintmsprojectversion")
        End Try
    End Function

    ''' <summary>
    ''' Returns 1 and records the nickname when the symbol carries one, otherwise 0, including when
    ''' the tag cannot be read.
    ''' </summary>
    Function Checksymbolfornickname(ByVal ntask As Integer, ByVal nsymbol As Integer, ByVal ObjMilestones As Object) As Integer
        Checksymbolfornickname = 0
        Try
            Dim text As String
            Dim array() As String
            text = ObjMilestones.getsymbolproperty(ntask, nsymbol, "SymbolTag")
            array = Split(text, ",")
            ' The nickname is tag field 6, so the tag needs at least seven fields; a one-character
            ' nickname is ignored, and "none" is matched case-sensitively.
            If UBound(array) > 5 Then
                If Len(array(6)) > 1 Then
                    'found a nickname - skip this testing on "none"
                    If array(6) = "none" Then
                        Checksymbolfornickname = 0
                    Else
                        'add this nickname to the list of found nicknames
                        Checksymbolfornickname = 1
                        AddNickNametoListOfNicknames(array(6))
                    End If
                End If
            End If
            Exit Function
        Catch excCheckSymbolfornickname As Exception
            Logerrormessage("E1", "Checksymbolfornickname")
        End Try
    End Function
    ''' <summary>
    ''' The list is 1-based and slot 0 is never used. The array must already be allocated with an
    ''' upper bound of at least 1, because the first entry is written without a ReDim.
    ''' </summary>
    Sub AddNickNametoListOfNicknames(ByVal newnickname As String)
        Dim nickfound As Boolean
        nickfound = False
        If nNicknamesonSchedule < 1 Then
            nNicknamesonSchedule = 1
            NicknamesonSchedule(1) = newnickname
        Else
            Dim kk As Integer
            For kk = 1 To nNicknamesonSchedule
                ' Duplicates are matched case-sensitively, so "Alpha" and "alpha" are kept as two
                ' entries.
                If NicknamesonSchedule(kk) = newnickname Then
                    nickfound = True
                    Exit Sub
                End If
            Next
            'nickname wasn't found - add it to the list
            nNicknamesonSchedule = nNicknamesonSchedule + 1
            ' The array grows one slot at a time, only when the count passes its current upper
            ' bound.
            If nNicknamesonSchedule > UBound(NicknamesonSchedule) Then
                ReDim Preserve NicknamesonSchedule(nNicknamesonSchedule)
            End If
            NicknamesonSchedule(nNicknamesonSchedule) = newnickname
        End If
        'exits above
    End Sub

    ''' <summary>
    ''' Logs nothing unless bDebugging is set; all lines and symbols, counted from 1, go into one
    ''' log entry.
    ''' </summary>
    Sub Writeoutdebugautomationint(ByVal location As String, ByVal ObjMilestones As Object)
        If bDebugging Then
            Try
                If ObjMilestones Is Nothing Then
                    Exit Sub
                End If
                Dim nlines, nsyms, iline, isym As Integer
                Dim msg As String
                nlines = ObjMilestones.getnumberoflines()
                msg = ""
                For iline = 1 To nlines
                    nsyms = ObjMilestones.getnumberofsymbolsinline(iline)
                    For isym = 1 To nsyms
                        ' tempflagval is module-level and is left holding the last symbol's flag.
                        tempflagval = Getsymbolflag(iline, isym, ObjMilestones)
                        msg = msg + "  task:" & iline & "   sym:" & isym & "  flag: " & tempflagval & vbCrLf
                    Next
                Next
                Logthis(msg, location, ObjMilestones)
            Catch excWriteoutdebugautomationint As Exception
                Logerrormessage("1", "Writeoutdebugautomationint")
            End Try
        End If
    End Sub
    Sub Refreshfoundtasks(ByVal textuniqueID As String, ByVal bsymbols As Boolean, ByVal task As MSPROJECT.Task, ByVal ObjProject As MSPROJECT.Project, ByVal ObjMilestones As Object)
        'handles uniqueID field with 2 numbers in it
        'get list of foundtasks in a delimeted format from the nui
        'first integer in list is the number of tasks in the list
        Dim defineduniqueids As String
        Try
            defineduniqueids = ObjMilestones.finduniqueidinsymbol(textuniqueID)
        Catch exc1 As Exception
            Logerrormessage("1 - UniqueID field exceeds 79 characters", "refreshfoundtasks")
            GoTo exitsub1
        End Try
        ' A reply shorter than three characters cannot hold a count and one pair, so it is treated
        ' as no matches.
        If Len(defineduniqueids) < 3 Then
            'no  unique IDs are found - write no tasks message
            Logthis("No results found for unique ID: " & textuniqueID & " ", "RefreshFoundTasks", ObjMilestones)
            GoTo exitsub1
        End If
        Dim arrayuniqueids() As String
        Dim listcount, jj, nsymbolsinline As Integer
        Dim symboltaskname, tempsymboltaskname As String
        'find UBOUND of array from the number of found uniqueids
        Try
            arrayuniqueids = Split(defineduniqueids, "|")
            listcount = SmartStringToInt(arrayuniqueids(0), 0)
            Logthis(CStr(listcount) & " results found for unique ID: " & textuniqueID & " ", "RefreshFoundTasks", ObjMilestones)
        Catch excAsplit As Exception
            Logerrormessage("1 - UniqueID field exceeds 79 characters", "Refreshfoundtasks")
            GoTo exitsub1
        End Try
        If listcount < 1 Then
            'no IDS found
            GoTo exitsub1
        End If
        Dim symrefreshindex As Integer
        Dim x As Object
        ' With bsymbols False the match count is still logged but no symbol is refreshed.
        If Not bsymbols Then
            GoTo exitsymbolloop
        End If
        ' symrefreshindex walks the pairs two fields at a time, so pair n sits at fields 2n-1 and
        ' 2n.
        For jj = 1 To listcount
            symrefreshindex = (jj - 1) * 2
            'cast as integer to work with the ten digit uniqueid field
            Dim tempuid As Integer
            Dim temptimescale As Integer
            Try
                tempuid = SmartStringToInt(CStr(Int(arrayuniqueids(symrefreshindex + 2))), 1)
                'get integers to use for refreshing
                temptimescale = SmartStringToInt(arrayuniqueids(symrefreshindex + 1), 1)
            Catch excGettempuid As Exception
                Logerrormessage("1.2", "Refreshfoundtasks")
                GoTo getnextsymbolint
            End Try
            'get only the tasks for the clicked timescale symbol
            Dim symbolsstring As String
            Dim symbolsarray() As String
            Try
                ' The first argument is the line index and the second the symbol index within that
                ' line, both read from the current pair.
                x = ObjMilestones.getsymbolproperty(temptimescale, tempuid, "Symboltag")
                symbolsstring = x
                symbolsarray = Split(symbolsstring, ",")
            Catch exc3 As Exception
                Logerrormessage("2", "Refreshfoundtasks")
                GoTo getnextsymbolint
            End Try

            Try
                ' nsymbolsinline holds the last field index of the tag, not a symbol count; the
                ' checks below use it to tell which tag fields exist.
                nsymbolsinline = UBound(symbolsarray)
            Catch exc3 As Exception
                Logerrormessage("2.1", "Refreshfoundtasks")
                GoTo getnextsymbolint
            End Try
            Try
                If nsymbolsinline < 2 Then
                    symboltaskname = "name"
                Else
                    symboltaskname = symbolsarray(2) 'the displayed name of  the milestone - either as read from the MS Project TEXT box or from the COL file
                End If
            Catch exc4 As Exception
                Logerrormessage("3", "Refreshfoundtasks")
                GoTo getnextsymbolint
            End Try
            tempsymboltaskname = ""
            Try
                'get the nickname from the symbol - this may have been set to "none"
                If nsymbolsinline < 6 Then
                    thissymbolnickname = ""
                Else
                    thissymbolnickname = symbolsarray(6)
                End If
                ' A tag with only one field throws here, and the symbol is logged and skipped.
                tempsymboltaskname = LCase(symbolsarray(1)) 'tempsymboltaskname should now be clean with no {bn:xx} 2 digit block number strings in it
            Catch exc5 As Exception
                Logerrormessage("4", "Refreshfoundtasks")
                GoTo getnextsymbolint
            End Try

            ' Field 1 is lowercased above, so any name starting with "base" in any case is skipped
            ' without a refresh.
            Select Case Left(tempsymboltaskname, 4)
                Case "base"
                    'skip the base line tasks
                    GoTo getnextsymbolint
            End Select

            Try
                'handle refresh ONLY if nickname is selected and no nickname is highlighted  - also if no nickname is needed skip all this testing
                If iAresymbolstaggedwithNickname = 1 Then
                    If LCase(thissymbolnickname) = LCase(currentrefreshnickname) Then
                        'refresh this symbol - the nicknames match
                        Call RefreshSingleSymbolNUI(temptimescale, tempuid, symbolsarray(0), symbolsarray(1), symboltaskname, task, ObjProject, ObjMilestones)
                    End If
                Else
                    'refresh this symbol - no nickname are needed
                    Call RefreshSingleSymbolNUI(temptimescale, tempuid, symbolsarray(0), symbolsarray(1), symboltaskname, task, ObjProject, ObjMilestones)
                End If
            Catch ex As Exception
                Logerrormessage("5", "Refreshfoundtasks")
                GoTo getnextsymbolint
            End Try
getnextsymbolint:
        Next
exitsymbolloop:
exitsub1:
        'build 2013PI11 - make no calls to draw the screen from here
        ' these calls are made from now from the external caller from two locations in the code
        Dim kk As Integer
        kk = ObjMilestones.getnumberoflines
    End Sub
    ''' <summary>
    ''' Resets "automationint" to 0 on every symbol of every line; with no lines the loop does not
    ''' run.
    ''' </summary>
    Sub ClearAllAutomationIntegers(ByVal objmilestones As Object)
        Dim ntasks As Integer
        'each line of symbols on one task is one object processed here.
        'all tasks in file to be processed here if any tasks were added or deleted.
        'bugfix 20080330 - centralize all clearing of automation integers here.

        ntasks = objmilestones.getnumberoflines
        Dim iline As Integer
        Dim isym As Integer
        Dim nsymbolsonline As Integer
        For iline = 1 To ntasks
            If ntasks > 0 Then
                'count the symbols on this line and clear each one
                nsymbolsonline = objmilestones.GetNumberOfSymbolsInLine(iline)
                If nsymbolsonline > 0 Then
                    For isym = 1 To nsymbolsonline
                        objmilestones.setsymbolproperty(iline, isym, "automationint", 0)
                    Next
                End If
            End If
        Next

    End Sub


End Module
