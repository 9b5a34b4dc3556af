' Records vertical connector links between task lines on a chart object that is accessed
' late-bound. AddVerticalConnector asks the chart for the symbol counts of the source and target
' lines. It finds each line's start and finish symbols through GetStartSymbolIndex and
' GetFinishSymbolIndex, then writes connection properties onto one source symbol according to the
' dependency type. TargetTask turns a task's numbered successor name into a task index by a
' case-insensitive search of fullpath, and returns -1 when nothing matches. State is shared
' through the module-level FNname, errortext, successor arrays, fullpath, totaltasks and
' icriticaltasksRed, so these must be filled before the calls are made.
Partial Module MPCTasks
    '# Declare Variables
    '# Variable declarations (arrays)
    '# This array is set because the tasks are  Redim'd to primaryworkdays(totaltasks) In  Sub sortsupportv3
    '#	6/6/2016	Move over the declaration of successor arrays here in order to Redim them when arranknumber is executed

    'Begin 'v8.1 Version 1.8.4 February 9, 2017
    Sub AddVerticalConnector(ByRef starttask As Integer, ByRef which As Integer, ByRef successortype As String, ByRef targettask As Integer, ByVal ObjMilestones As Object)
        '#--------------------------------------------------
        '#	Sub			: 	AddVerticalConnector
        '#	Purpose		: 	This insures that a vertical connector line from a task to its successor is properly drawn
        '#	Modified	: 	30 May 2015
        '#--------------------------------------------------
        FNname = "AddVerticalConnector"
        ' Writes up to three symbol properties on one symbol of the starttask line, pointing it at
        ' a symbol on the targettask line. Nothing is written when a needed symbol cannot be
        ' found, and errors inside the Try blocks are logged rather than raised.
        Logthis("1", "AddVerticalConnector", ObjMilestones)
        Dim tsstartfromsymbol As Integer
        Dim tfstartfromsymbol As Integer
        Dim tsstarttosymbol As Integer
        Dim tfstarttosymbol As Integer
        Dim numbsymbols As Integer
        Dim numbsymbolsto As Integer

        Dim errortitle As String
        Dim errmsg As String

        With ObjMilestones
            Try
                errortext = "Start"
                '# APRIL 17, 2019 NO NEED FOR ANOTHER VJ HEADER OR FOOTER
                numbsymbolsto = SmartStringToInt(.getnumberofsymbolsinline(targettask), 1)
                numbsymbols = SmartStringToInt(.getnumberofsymbolsinline(starttask), 1)
                ' Each index is the first matching symbol on its line, or 0 when none matches, so
                ' a line with no tagged start or finish symbol yields 0 here.
                tsstartfromsymbol = GetStartSymbolIndex(starttask, numbsymbols, ObjMilestones)
                tfstartfromsymbol = GetFinishSymbolIndex(starttask, numbsymbols, ObjMilestones)
                tsstarttosymbol = GetStartSymbolIndex(targettask, numbsymbolsto, ObjMilestones)
                tfstarttosymbol = GetFinishSymbolIndex(targettask, numbsymbolsto, ObjMilestones)

                '# if finish start use start wway
                'November 8, 2018
                If tsstarttosymbol = 0 Then
                    tsstarttosymbol = tfstarttosymbol
                End If
                If tfstartfromsymbol < 1 Then
                    tfstartfromsymbol = tsstartfromsymbol
                End If
                If tfstarttosymbol < 1 Then
                    tfstarttosymbol = tsstarttosymbol
                End If
                ' After the fallbacks, a value below 1 means neither tagged symbol exists on that
                ' line, so the routine leaves without setting any property.
                If (tfstartfromsymbol < 1) Or (tfstarttosymbol < 1) Or (tsstartfromsymbol < 1) Or (tfstarttosymbol < 1) Then
                    '# if both are less than one there is no way to attach the lines
                    GoTo AddVerticalConnector_over
                End If

            Catch ex As Exception
                ' A failure while reading the chart is logged as E1 and skips all property writes.
                errortitle = "E1"
                Logerrormessage(errortitle, "AddVerticalConnector")
                GoTo AddVerticalConnector_over
            End Try
            '# Called from OnearrowColor ScheduleTasksv21
            Try
                ' successortype is a String compared against numeric cases, so "1" through "4"
                ' select a branch. Other numeric values fall into Case Else and change nothing,
                ' while a non-numeric string raises an error that is logged as E2.
                Select Case successortype
            '# SSm 4

                    Case 1
                        ' Stops before pointing at a symbol index beyond the target line's symbol
                        ' count.
                        If numbsymbolsto < tsstarttosymbol Then
                            GoTo AddVerticalConnector_over
                        End If

                        ' Case 1 links the source's finish symbol to the target's start symbol.
                        ' Connector type 1 is the normal case, and type 2 is used when
                        ' icriticaltasksRed is 1; every branch applies this same override.
                        If icriticaltasksRed <> 1 Then
                            ' which is passed as an extra argument only on the two index
                            ' properties, while the connector type is set once per symbol.
                            .setsymbolproperty(starttask, tfstartfromsymbol, "VerticalConnectionLineIndex", targettask, which)
                            .setsymbolproperty(starttask, tfstartfromsymbol, "VerticalConnectionSymbolIndex", tsstarttosymbol, which)
                            .setsymbolproperty(starttask, tfstartfromsymbol, "VerticalConnectorType", 1)
                        Else
                            .setsymbolproperty(starttask, tfstartfromsymbol, "VerticalConnectionLineIndex", targettask, which)
                            .setsymbolproperty(starttask, tfstartfromsymbol, "VerticalConnectionSymbolIndex", tsstarttosymbol, which)
                            .setsymbolproperty(starttask, tfstartfromsymbol, "VerticalConnectorType", 2)
                        End If
                    Case 2
            '# FFm 5
                        If numbsymbolsto < tsstarttosymbol Then
                            GoTo AddVerticalConnector_over
                        End If

                        ' Case 2 anchors on the source's start symbol and the target's start
                        ' symbol, with type 3 unless the icriticaltasksRed override applies.
                        .setsymbolproperty(starttask, tsstartfromsymbol, "VerticalConnectionLineIndex", targettask, which)
                        .setsymbolproperty(starttask, tsstartfromsymbol, "VerticalConnectionSymbolIndex", tsstarttosymbol, which)

                        If icriticaltasksRed = 1 Then
                            .setsymbolproperty(starttask, tsstartfromsymbol, "VerticalConnectorType", 2)
                        Else
                            .setsymbolproperty(starttask, tsstartfromsymbol, "VerticalConnectorType", 3)

                        End If

                    Case 3
            '#SFm 6
                        If numbsymbolsto < tfstarttosymbol Then
                            GoTo AddVerticalConnector_over
                        End If

                        ' Case 3 links the source's start symbol to the target's finish symbol,
                        ' with type 4 unless overridden.
                        .setsymbolproperty(starttask, tsstartfromsymbol, "VerticalConnectionLineIndex", targettask, which)
                        .setsymbolproperty(starttask, tsstartfromsymbol, "VerticalConnectionSymbolIndex", tfstarttosymbol, which)
                        If icriticaltasksRed = 1 Then
                            .setsymbolproperty(starttask, tsstartfromsymbol, "VerticalConnectorType", 2)
                        Else
                            .setsymbolproperty(starttask, tsstartfromsymbol, "VerticalConnectorType", 4)
                        End If
                    Case 4
            '#  SSm  7
                        If numbsymbolsto < tfstarttosymbol Then
                            GoTo AddVerticalConnector_over
                        End If

                        ' Case 4 links the source's finish symbol to the target's finish symbol,
                        ' with type 5 unless overridden.
                        .setsymbolproperty(starttask, tfstartfromsymbol, "VerticalConnectionLineIndex", targettask, which)
                        .setsymbolproperty(starttask, tfstartfromsymbol, "VerticalConnectionSymbolIndex", tfstarttosymbol, which)
                        If icriticaltasksRed = 1 Then
                            .setsymbolproperty(starttask, tfstartfromsymbol, "VerticalConnectorType", 2)
                        Else
                            .setsymbolproperty(starttask, tfstartfromsymbol, "VerticalConnectorType", 5)
                        End If
                    Case Else

                    End Select
                Catch ex As Exception
                    errortitle = "E2"
                    Logerrormessage(errortitle, "AddVerticalConnector")
                End Try
            End With
' Early exits and the normal path both end here, outside the With block, leaving errortext as
' "finish".
AddVerticalConnector_over:
            errortext = "finish"
        End Sub
        ''' <summary>
        ''' Resolves the successor stored in slot whichsuccess (1 to 5) of task whichtask to the
        ''' index of the task whose fullpath matches it, ignoring case. For example, successor2(4) =
        ''' "Design\Review" with fullpath(9) = "design\review" gives 9.
        ''' </summary>
        Function TargetTask(ByRef whichtask As Integer, ByRef whichsuccess As Integer, ByVal ObjMilestones As Object) As Integer
            '#--------------------------------------------------
            '#	Sub			: 	TargetTask
            '#	Purpose		: 	This returns the taret task
            '#	Requires	: Array successor1()
            '#	Modified	: 	June 7, 2016
            '#--------------------------------------------------
            FNname = "TargetTask"
            Logthis("1", "TargetTask", ObjMilestones)
            errortext = "Start"
            ' -1 stays the result for a missing array, a slot outside 1 to 5, a "none" entry, no
            ' match, or an error.
            TargetTask = -1   '# default to minus one to signify that one was not rfound
            Try
                ' These checks run only in debug builds; in release builds a bad index is handled
                ' by the Catch below.
                Debug.Assert(whichtask >= 0)
                Debug.Assert(whichtask < totaltasks)
                Dim stsuccessor As String = "none"  'Successor as string
                Select Case whichsuccess
                    Case 1
                        If successor1 Is Nothing Then
                        Else
                            stsuccessor = successor1(whichtask)
                        End If
                    Case 2
                        If successor2 Is Nothing Then
                        Else
                            stsuccessor = successor2(whichtask)
                        End If
                    Case 3
                        If successor3 Is Nothing Then
                        Else
                            stsuccessor = successor3(whichtask)
                        End If
                    Case 4
                        If successor4 Is Nothing Then
                        Else
                            stsuccessor = successor4(whichtask)
                        End If
                    Case 5
                        If successor5 Is Nothing Then
                        Else
                            stsuccessor = successor5(whichtask)
                        End If
                End Select

                ' "none" is both the starting value and a stored value, and either way it means
                ' the successor slot is empty.
                If stsuccessor = "none" Then
                    TargetTask = -1
                    GoTo TargetTask_Over
                End If
                Dim countwhichsuccess As Integer
                ' Searches indexes 1 to totaltasks and stops at the first match, so duplicate
                ' paths resolve to the lowest index.
                For countwhichsuccess = 1 To totaltasks
                    Dim assignedsuccessor As String = StrConv(stsuccessor, VbStrConv.Lowercase)
                    Dim actualtask As String = StrConv(fullpath(countwhichsuccess), VbStrConv.Lowercase)

                    If assignedsuccessor = actualtask Then
                        TargetTask = countwhichsuccess
                        GoTo TargetTask_Over
                    End If
                Next
            Catch ex As Exception
                ' An index outside an array is caught here and logged, and the result stays -1.
                Dim errortitle As String = "E1"
                Logerrormessage(errortitle, "TargetTask")
            End Try
TargetTask_Over:
            errortext = "finish"
        End Function

        '#------------------------------------------------------------------------------------------------------------------
        '#------------------------------------------------------------------------------------------------------------------

        Function GetFinishSymbolIndex(ByRef target As Integer, ByRef numbsymbs As Integer, ByVal ObjMilestones As Object) As Integer
            '#<summary>
            '#	Function	:	GetFinishSymbolIndex
            '#	Purpose	:	This retruns the number oif the finish symbol on this line
            '#	Requires : None
            '#	Modified : Mar 3, 2016
            '#</summary>
            GetFinishSymbolIndex = 0
            ' Returns the 1-based position of the first symbol on line target whose "symboltag"
            ' contains ",finish" after at least one leading character. It returns 0 when numbsymbs
            ' is below 1, when no symbol matches, or when reading fails.
            FNname = "GetFinishSymbolIndex"
            Logthis("1", "GetFinishSymbolIndex", ObjMilestones)
            Dim strfind As String
            Try
                GetFinishSymbolIndex = 0

                With ObjMilestones
                    Dim testsymbolstring As String
                    Dim pointer As Integer
                    Dim counter2 As Integer
                    For counter2 = 1 To numbsymbs
                        testsymbolstring = .getsymbolproperty(target, counter2, "symboltag")
                        pointer = InStr(1, testsymbolstring, ",finish")
                        ' Requiring pointer > 1 skips a tag that begins with ",finish":
                        ' "t3,finish" gives 3 and matches, while ",finish" gives 1 and does not.
                        ' Because InStr finds substrings, a longer word that starts with "finish"
                        ' after the comma also matches.
                        If pointer > 1 Then
                            GetFinishSymbolIndex = counter2
                            GoTo GetFinishSymbolIndex_over
                        End If
                    Next
                End With
            Catch ex As Exception
                Dim errortitle As String = "E1"
                Logerrormessage(errortitle, "GetFinishSymbolIndex")
            End Try
GetFinishSymbolIndex_over:
        End Function
        '#------------------------------------------------------------------------------------------------------------------
        Function GetStartSymbolIndex(ByRef target As Integer, ByRef numbsymbs As Integer, ByVal ObjMilestones As Object) As Integer
            '#<summary>
            '#	Function	:	GetStartSymbolIndex
            '#	Purpose	:	This retruns the number of the start symbol on this line
            '#	Requires : None
            '#	Modified : Mar 3, 2016
            '#</summary>
            FNname = "GetStartSymbolIndex"
            ' Mirrors GetFinishSymbolIndex with ",start" in place of ",finish", returning the
            ' first matching symbol position or 0.
            Logthis("1", "GetStartSymbolIndex", ObjMilestones)
            Dim strfind As String
            GetStartSymbolIndex = 0
            Try
                GetStartSymbolIndex = 0

                With ObjMilestones
                    Dim testsymbolstring As String
                    Dim pointer As Integer
                    Dim counter2 As Integer
                    For counter2 = 1 To numbsymbs
                        testsymbolstring = .getsymbolproperty(target, counter2, "symboltag")
                        pointer = InStr(1, testsymbolstring, ",start")
                        ' For example, the tag "t3,start" gives a pointer of 3 and returns this
                        ' counter, while a tag of just ",start" gives 1 and is passed over.
                        If pointer > 1 Then
                            GetStartSymbolIndex = counter2
                            GoTo GetStartSymbolIndex_over
                        End If
                    Next
                End With
            Catch ex As Exception
                Dim errortitle As String = "E1"
                Logerrormessage(errortitle, "GetStartSymbolIndex")
            End Try
GetStartSymbolIndex_over:
        End Function

    End Module
'## End of Module File
