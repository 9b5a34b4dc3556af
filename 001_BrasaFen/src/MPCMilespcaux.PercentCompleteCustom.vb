' Maps a task's progress value onto the percent-complete overrides of the milestone symbols drawn
' in a Gantt row. Both routines read the row given by the module-level currenttask through a
' late-bound milestone object and count the symbols whose toolbox usage is "normal". Depending on
' the module flag setpercentcompleteforindividualbars, they then set "percent1override" on one
' symbol or call setpercentcomplete for the whole row. The custom routine sorts the row first and
' takes its value from the task field named by ganttoptionalsymbolsnumericstatusfield, while the
' milestone routine uses PercentComplete reduced to 0 or 100. Both do nothing when bIsFileXML is
' True, and they log failures instead of raising them.
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports Microsoft.Office.Interop.MSProject

Partial Module MPCMilespcaux

    ''' <summary>
    ''' Reads the chosen numeric field of tsk, then finds the row's normal symbols and its
    ''' start-tagged symbol. A row with one normal symbol shows either 0 or full completion, never a
    ''' partial value.
    ''' </summary>
    Public Sub MilesSetPercentCompleteCustom(ByVal tsk As MSProject.Task, ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        If ganttoptionalsymbolsnumericstatusfield = "none" Then Exit Sub
        'note: all milestones checked in the same information field must have the same number of symbols
        Dim newfinishdate As Double
        Dim currentsymboltype As Integer, currentsymboltypetext As String
        Dim percentcomplete As Double                'percent
        Dim usagetext As String
        Dim numberofsymbols As Integer              ' numbers of symbols
        Dim numberofvisiblenormalsymbols As Integer
        Dim firstnormalsymbol As Integer
        Dim symbolnumber As Integer
        Dim startsymbolindicator As Integer
        ' These module-level fields are overwritten on every call, even when the XML check below
        ' exits straight away.
        FNname = "MilesSetPercentCompleteCustom"
        errortext = "percent complete"
        If bIsFileXML = True Then Exit Sub
        'check to see if we have any milestone symbols shown
        numberofvisiblenormalsymbols = 0
        firstnormalsymbol = 0
        Try
            ' The setting is passed through FixedUpText before matching, so the case labels are
            ' its normalized forms. Any name that doesn't match falls back to the task's
            ' PercentComplete.
            Select Case FixedUpText(ganttoptionalsymbolsnumericstatusfield)
                Case "%complete", "percentcomplete"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.PercentComplete)
                Case "physical%complete", "physicalpercentcomplete"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.PhysicalPercentComplete)
                Case "%workcomplete", "percentworkcomplete"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.PercentWorkComplete)
                Case "number1"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number1)
                Case "number2"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number2)
                Case "number3"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number3)
                Case "number4"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number4)
                Case "number5"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number5)
                Case "number6"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number6)
                Case "number7"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number7)
                Case "number8"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number8)
                Case "number9"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number9)
                Case "number10"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number10)
                Case "number11"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number11)
                Case "number12"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number12)
                Case "number13"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number13)
                Case "number14"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number14)
                Case "number15"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number15)
                Case "number16"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number16)
                Case "number17"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number17)
                Case "number18"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number18)
                Case "number19"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number19)
                Case "number20"
                    percentcomplete = Smartobjecttostringtodouble2(tsk.Number20)
                Case Else
                    percentcomplete = Smartobjecttostringtodouble2(tsk.PercentComplete)
            End Select
        Catch ex As Exception
            ' If reading the field fails, percentcomplete keeps its default of 0, and the second
            ' block still runs with that value.
            Logerrormessage("E1", "MilesSetPercentCompleteCustom")
        End Try

        Try
            ' Symbols are looked up on currenttask, not on tsk, and are sorted first so that
            ' symbolnumber follows the sorted order.
            Call ObjMilestones.sortsymbols(currenttask)
            startsymbolindicator = 0
            ' CInt rounds to the nearest integer, with halves going to even, so slightly
            ' out-of-range values pass this test: -0.4 becomes 0 and 100.5 becomes 100.
            If CInt(percentcomplete) >= 0 And CInt(percentcomplete) <= 100 Then
                '=======================================================================================
                'first fix the row of the symbol indicating the start of the milestone range covered
                numberofsymbols = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(currenttask), 1)

                'find the start indicator symbol and get the first symbol in the list?
                For symbolnumber = 1 To numberofsymbols
                    ' The tag is lower-cased so that a tag such as "Start" still matches the InStr
                    ' test below.
                    currentsymboltypetext = LCase(ObjMilestones.getsymbolproperty(currenttask, symbolnumber, "symboltag"))
                    currentsymboltype = SmartStringToInt(ObjMilestones.getsymbolproperty(currenttask, symbolnumber, "symboltype"), 1)
                    ' A type outside 1..64 jumps to the end label and abandons the whole row, so
                    ' no override is written even when earlier symbols qualified.
                    If currentsymboltype < 1 Or currentsymboltype > 64 Then GoTo skipmilestonesetpercentcompleteword        'in NOT a toolbox symbol then exit the sub
                    usagetext = ObjMilestones.gettoolboxsymbolproperty(currentsymboltype, "usage")

                    If LCase(usagetext) = "normal" Then
                        numberofvisiblenormalsymbols = numberofvisiblenormalsymbols + 1
                        ' Keeps the lowest-numbered normal symbol; later normal symbols only add
                        ' to the count.
                        If firstnormalsymbol = 0 Then firstnormalsymbol = symbolnumber
                    End If

                    ' Each match overwrites the previous one, so when several tags contain "start"
                    ' the last of them wins.
                    If InStr(currentsymboltypetext, "start") > 0 Then
                        startsymbolindicator = symbolnumber
                    End If

                Next symbolnumber
                '=======================================================================================
                newfinishdate = percentcomplete  'send value into percent overrides buffer!

                ' Only values such as -0.4, which passed the rounded range test, reach this line;
                ' they are clamped to 0.
                If newfinishdate < 0 Then newfinishdate = 0

                If setpercentcompleteforindividualbars = 1 Then

                    ' With several normal symbols, the real value goes on the start indicator.
                    ' With zero or one, it becomes all-or-nothing: below 100 the first normal
                    ' symbol gets 0, otherwise the start indicator gets exactly 100. For example,
                    ' 60 with three normal symbols writes 60, and 60 with one writes 0.
                    If numberofvisiblenormalsymbols > 1 Then
                        If startsymbolindicator > 0 Then
                            Call ObjMilestones.setsymbolproperty(currenttask, startsymbolindicator, "percent1override", newfinishdate)
                        End If
                    Else
                        If newfinishdate < 100 Then
                            ' With no normal symbols, firstnormalsymbol is still 0 and nothing is
                            ' written.
                            If firstnormalsymbol > 0 Then
                                Call ObjMilestones.setsymbolproperty(currenttask, firstnormalsymbol, "percent1override", 0)
                            End If
                        Else
                            If startsymbolindicator > 0 Then
                                Call ObjMilestones.setsymbolproperty(currenttask, startsymbolindicator, "percent1override", 100)
                            End If
                        End If
                    End If
                Else
                    ' This row-wide path mirrors the per-symbol one, except that a row with no
                    ' normal symbols is left untouched and full completion passes the value
                    ' through instead of a fixed 100.
                    If numberofvisiblenormalsymbols > 1 Then
                        'set the percent complete for the first and last symbol...
                        Call ObjMilestones.setpercentcomplete(currenttask, newfinishdate)
                    Else
                        If numberofvisiblenormalsymbols > 0 Then
                            If newfinishdate < 100 Then
                                Call ObjMilestones.setpercentcomplete(currenttask, 0)
                            Else
                                Call ObjMilestones.setpercentcomplete(currenttask, newfinishdate)
                            End If
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            Logerrormessage("E2", "MilesSetPercentCompleteCustom")
        End Try
skipmilestonesetpercentcompleteword:
        ' ObjMilestones is passed ByVal, so this clears only the local reference.
        ObjMilestones = Nothing
    End Sub

    ''' <summary>
    ''' Passing 0 for newfirstnormalsymbol lets the first normal symbol in the row be chosen.
    ''' Symbols are read from currenttask, but the override is written to currentmilesrow.
    ''' </summary>
    Public Sub MilesSetPercentCompleteMilestone(ByVal tsk As MSProject.Task, currentmilesrow As Integer, newfirstnormalsymbol As Integer, ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        'note: all milestones checked in the same information field must have the same number of symbols
        Dim currentsymbolnumber As Integer
        Dim currentsymboltype As Integer
        Dim percentcomplete As Double                'percent
        Dim usagetext As String
        Dim numberofsymbols As Integer              ' numbers of symbols
        Dim numberofvisiblenormalsymbols As Integer
        Dim newfirstnormalsymbol1 As Integer
        FNname = "MilesSetPercentCompleteMilestone"
        ' A working copy, so the search below can fill it in without changing the argument.
        newfirstnormalsymbol1 = newfirstnormalsymbol
        errortext = "percent complete"
        numberofvisiblenormalsymbols = 0
        ' Unlike the custom routine, there is no "none" check here; only the XML check applies.
        If bIsFileXML = True Then Exit Sub

        Try
            'check to see if we have any milestone symbols shown
            numberofsymbols = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(currenttask), 1)

            ' This inner Try lets a failing symbol lookup be logged while the override step still
            ' runs with whatever was found so far.
            Try
                'what type of symbol and what row do we use?
                For currentsymbolnumber = 1 To numberofsymbols
                    currentsymboltype = SmartStringToInt(ObjMilestones.getsymbolproperty(currenttask, currentsymbolnumber, "symboltype"), 1)
                    ' An out-of-range type leaves the routine entirely, skipping the override even
                    ' when the caller supplied a valid symbol number.
                    If currentsymboltype < 1 Or currentsymboltype > 64 Then GoTo skipmilestonesetpercentcomplete        'in NOT a toolbox symbol then exit the sub
                    usagetext = ObjMilestones.gettoolboxsymbolproperty(currentsymboltype, "usage")
                    If LCase(usagetext) = "normal" Then
                        numberofvisiblenormalsymbols = numberofvisiblenormalsymbols + 1
                        ' A nonzero number supplied by the caller is never replaced by the search.
                        If newfirstnormalsymbol1 = 0 Then newfirstnormalsymbol1 = currentsymbolnumber
                    End If
                Next currentsymbolnumber
            Catch ex As Exception
                Logerrormessage("E2", "MilesSetPercentComplete")
            End Try
            ' With no caller value and no normal symbol in the row, there is nothing to mark.
            If newfirstnormalsymbol1 < 1 Then GoTo skipmilestonesetpercentcomplete
            If CInt(tsk.PercentComplete) >= 0 And CInt(tsk.PercentComplete) <= 100 Then
                percentcomplete = Smartobjecttostringtodouble2(tsk.PercentComplete)
                ' Milestones are all-or-nothing: 99.9 becomes 0 and 100 stays 100. The next check
                ' only catches small negatives, such as -0.4, that passed the rounded range test.
                If percentcomplete < 100 Then percentcomplete = 0
                If percentcomplete < 0 Then percentcomplete = 0
                ' This covers a caller-supplied symbol number on a row that has no symbols at all.
                If numberofsymbols > 0 Then
                    If setpercentcompleteforindividualbars = 1 Then
                        Call ObjMilestones.setsymbolproperty(currentmilesrow, newfirstnormalsymbol1, "percent1override", percentcomplete)
                    Else
                        Call ObjMilestones.setpercentcomplete(currentmilesrow, percentcomplete)
                    End If
                End If
            End If

        Catch ex As Exception
            Logerrormessage("E1", "MilesSetPercentCompleteMilestone")
        End Try
skipmilestonesetpercentcomplete:
        ' Clears only the local ByVal reference, on the normal path and on the skip path alike.
        ObjMilestones = Nothing
    End Sub


End Module
