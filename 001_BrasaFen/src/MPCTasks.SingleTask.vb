' Writes one Microsoft Project task as a row of the milestones chart object. It relies on
' module-level state that is not set here, such as currenttask, ptemplatename and the per-row
' arrays, and updates that state as it goes. The steps run in order: successors, path and refresh
' value, then tags and outline level, then template-specific symbology, column values, cost and
' schedule stoplights, status text and page breaks. When one of the first five guarded stages
' throws, it logs a code and jumps to FinishUp, which skips every later stage.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.MSProject
Imports Microsoft.Office.Core
Imports System.Runtime.InteropServices.Marshal
Imports System.Windows.Forms

Partial Module MPCTasks

''' <summary>
''' taskno is ByRef, and outside the earned-value branch it is overwritten with currenttask, so the
''' caller sees the new value. A Nothing task leaves only the successor count and cancel flag reset.
''' </summary>
Public Sub PutOutSingleTask(ByRef tsk As Task, ByRef taskno As Integer, ByVal ObjProject As Project, ByVal ObjMilestones As Object)


    '----------------------------------------------------------------------------------------
    ' Procedure : PutOutSingleTask
    ' Date      : 6/27/2019
    ' Purpose   : This proc is used to put out a single task row regardless of project type
    '----------------------------------------------------------------------------------------

    Dim tempstoplight As Integer
    Dim TaskOutlinelevel As Integer
    Dim datechkbool As Boolean
    Dim tempstring2 As String, taskrefreshstring As String
    Dim statusstring As String

    FNname = "PutOutSingleTask"
    Logthis("1", "PutOutSingleTask", ObjMilestones)

    errortext = "start, taskno: " & taskno

    numberofsuccessors = 0
    bcanceltasks = False

    If tsk Is Nothing Then

        'nothing to put out

    Else

        TaskOutlinelevel = SmartStringToInt(tsk.OutlineLevel)

        ' useroutlinelevel only ever grows, so it keeps the deepest outline level seen so far.
        If TaskOutlinelevel > useroutlinelevel Then

            useroutlinelevel = TaskOutlinelevel

        End If

        Call GetSuccessors(tsk, ObjProject, ObjMilestones)

        ' The order matters because fullpathonly reads fullpath at the stored index before
        ' fullpath(currenttask) is overwritten below.
        fullpathindex(currenttask) = fileindex

        ' UniqueID holds whatever field projectrefreshvariable names, not necessarily the Project
        ' unique id.
        UniqueID(currenttask) = GetTaskValue(tsk, projectrefreshvariable, ObjProject, ObjMilestones)

        taskrefreshstring = GetTaskValue(tsk, projectrefreshvariable, ObjProject, ObjMilestones)
        tempstring2 = GetTaskValue(tsk, "uniqueid", ObjProject, ObjMilestones)

        errortext = "PutCell 1"

        fullpathonly(currenttask) = fullpath(fullpathindex(currenttask))

        ' For example, subproject "Sub1" and unique id 42 give "Sub1\42".
        fullpath(currenttask) = Currentsubprojectname & "\" & tempstring2

        tempstring = ""

        If nsuccessors Is Nothing Then

            'do nothing

        Else

            ' Successors are joined with commas up to five, so nsuccessors of 3 gives "a,b,c", and
            ' any beyond five are left out.
            If nsuccessors(currenttask) > 0 Then tempstring = tempstring & successor1(currenttask)
            If nsuccessors(currenttask) > 1 Then tempstring = tempstring & "," & successor2(currenttask)
            If nsuccessors(currenttask) > 2 Then tempstring = tempstring & "," & successor3(currenttask)
            If nsuccessors(currenttask) > 3 Then tempstring = tempstring & "," & successor4(currenttask)
            If nsuccessors(currenttask) > 4 Then tempstring = tempstring & "," & successor5(currenttask)

        End If

        Call Putouttaskcelltags(currenttask, tsk, ObjProject, ObjMilestones)
        Call SetFixOutlineLevel(currenttask, tsk.OutlineLevel, ObjProject, ObjMilestones)

        lastoutlinelevel = SmartStringToInt(tsk.OutlineLevel)

        milesdatestring = FormatTheDateStringShort(ObjMilestones, tsk.Start)

        'we may need to put out the hyperlink here as well
        hyperlinkstring = tsk.HyperlinkAddress
        ' Hyperlinks of three characters or fewer are not written.
        If Len(hyperlinkstring) > 3 Then
            ObjMilestones.SetTasklineHyperlink(currenttask, hyperlinkstring)
        End If

        'now we need to put out the symbology text
        '-----------------------------------------

        ptemplatename = FixedUpText(ptemplatename)

        ' The template name is normalised first, so the lowercase comparisons match. Any name
        ' starting with "roadmap" takes the roadmap path.
        If Left(ptemplatename, 7) = "roadmap" Then

            Call PutOutRoadMap(tsk, taskno, ObjProject, ObjMilestones)

        ElseIf ptemplatename = "aheadbehindschedule" Then

            Call PutOutAheadBehind(tsk, taskno, ObjProject, ObjMilestones)

        Else

            PutOutSingleRowOfSymbology(tsk, taskno, ObjProject, ObjMilestones)

        End If

        If majortypestring = "earnedvalue" And ptemplatename = "graphonschedule" Then
            'fill in these columns for linked views
            'note if there is an outline level and the user chooses detail only
            'this may cause a problem for summary tasks since it will fill in the summary stuff
            Try
                ' The four cost columns are filled only for tasks with no outline children.
                If tsk.OutlineChildren.Count = 0 Then
                    ObjMilestones.putcell(currenttask, 11, tsk.BaselineCost)
                    ObjMilestones.putcell(currenttask, 12, tsk.ACWP)
                    ObjMilestones.putcell(currenttask, 13, tsk.BCWP)
                    ObjMilestones.putcell(currenttask, 14, tsk.BCWS)
                End If
            Catch ex As Exception
                Logerrormessage("E1", "putoutsingletask")
                GoTo FinishUp
            End Try

            Try
                ' Both branches write the absolute value, so a CV of -150 appears as $150.00 and
                ' the sign is not shown in column 2 or 3.
                If tsk.CV >= 0 Then
                    ObjMilestones.putcell(currenttask, 2, Format(tsk.CV, "$#,##0.00;($#,##0.00)"))
                Else
                    ObjMilestones.putcell(currenttask, 2, Format(Math.Abs(tsk.CV), "$#,##0.00;($#,##0.00)"))
                End If
                If tsk.SV >= 0 Then
                    ObjMilestones.putcell(currenttask, 3, Format(tsk.SV, "$#,##0.00;($#,##0.00)"))
                Else
                    ObjMilestones.putcell(currenttask, 3, Format(Math.Abs(tsk.SV), "$#,##0.00;($#,##0.00)"))
                End If
            Catch ex As Exception
                Logerrormessage("E2", "putoutsingletask")
                GoTo FinishUp
            End Try
        Else
            taskno = currenttask

            Call PutOutColumnValues(tsk, taskno, ObjProject, ObjMilestones)
        End If

        datechkbool = False

        ' datechkbool marks a baseline start that fails MDateChk, which the cost stoplight reports
        ' as code 2.
        If Not MDateChk(tsk.BaselineStart, ObjMilestones) Then

            datechkbool = True

        End If


        'add code to put out costs stoplights
        '------------------------------------

        Try
            ' A column index of -1 turns the cost stoplight off. Otherwise code 1 is the default,
            ' 2 means the baseline start is invalid, and 3 means cost is over baseline, for
            ' example a baseline of 100 against a cost of 120.
            If CostStoplightcolumn > -1 Then

                tempstoplight = 1

                If datechkbool = True Then

                    tempstoplight = 2

                ElseIf tsk.BaselineCost < tsk.Cost Then

                    tempstoplight = 3

                End If

                ObjMilestones.putcell(currenttask, CostStoplightcolumn, CStr(tempstoplight))

            End If
        Catch ex As Exception
            Logerrormessage("E3", "putoutsingletask")
            GoTo FinishUp
        End Try

        datechkbool = False

        Try
            ' Schedule codes are 4 for an invalid start and 2 for an invalid baseline start or a
            ' finish equal to the baseline finish. Code 3 means the finish is earlier than the
            ' baseline finish, and 1 means it is later.
            If ScheduleStopLightColumn > -1 Then

                'test for slip
                If Not MDateChk(tsk.Start, ObjMilestones) Then

                    tempstoplight = 4 'means slipped

                Else

                    If MDateChk(tsk.BaselineStart, ObjMilestones) = False Then

                        datechkbool = True
                        tempstoplight = 2

                    End If

                    'test for slip
                    If datechkbool = False Then

                        If MDateChk(tsk.BaselineStart, ObjMilestones) = False Or tsk.BaselineFinish = tsk.Finish Then

                            tempstoplight = 2

                        ElseIf tsk.BaselineFinish > tsk.Finish Then

                            tempstoplight = 3

                        Else

                            tempstoplight = 1

                        End If
                    End If
                End If

                ObjMilestones.putcell(currenttask, ScheduleStopLightColumn, CStr(tempstoplight))

            End If
        Catch ex As Exception
            Logerrormessage("E4", "putoutsingletask")
            GoTo FinishUp
        End Try

        Try
            ' This gives, for example, "Task: 5 Of: 20" when the total is known to be larger, and
            ' "Task: 5" otherwise.
            If numberofrows > currenttask Then

                statusstring = "Task: " & currenttask & " Of: " & numberofrows

            Else

                statusstring = "Task: " & currenttask

            End If

            Refreshstatusform(statusstring, ObjMilestones)

            LinesPerPage = SmartStringToInt(ObjMilestones.getlinesperpage, 10)
        Catch ex As Exception
            Logerrormessage("E5", "putoutsingletask")
            GoTo FinishUp
        End Try

        Try
            currentrow = currenttask


            ' Page sizes below 3 are replaced with 12.
            If LinesPerPage < 3 Then

                LinesPerPage = 12

            End If

            ' For example, currenttask 25 with 12 lines gives Fix(2.08)+1 = 3.
            newPage = SmarterC1INT(Fix(currenttask / LinesPerPage) + 1)

            If newPage > currentpage Then

                ' On entering a new page, two spaces go into column 1 of the next row and
                ' currentpage advances, so each page triggers this only once.
                ObjMilestones.putcell(currenttask + 1, 1, "  ")

                currentpage = newPage

            End If

            'now we do the special bar as overlays
            If ptemplatename = "evspipercentagebar(timephased)" Or ptemplatename = "evspipercentagebar" Then
                ' SPI percentage bars are drawn as overlays after the row and page handling.
                Call PutOutSpiPercentageBar(tsk, taskno, ObjProject, ObjMilestones)
            End If

        Catch ex As Exception
            ' Unlike the earlier stages, this one only logs and falls through to FinishUp.
            Logerrormessage("E6", "putoutsingletask")
            'CAN STILL TRY TO PUT OUT THE BASELINE
        End Try

    End If

' Every error path and the normal path end here, and errortext records that the procedure
' finished.
FinishUp:
    errortext = "finish"

End Sub

End Module
