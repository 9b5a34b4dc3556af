' Resolves a text field key such as "finish", "fn" or "b3f" to the matching date on the task held
' in tsk, and returns it as a Date. Symboldatefield first looks the key up in a fixed table of
' full names and short forms. If no case matches, or a read throws and is logged, it passes the
' key with the project and milestones objects to GetTaskValue. Whichever path supplies the value,
' it is then turned into a Date, with Project's "NA" mapped to the empty Date.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.MSProject
Imports System.Windows.Forms
Imports System.Convert


Partial Module MPCRefreshMain

    ''' <summary>
    ''' ObjProject and ObjMilestones are not used by the Select Case table; they are only forwarded
    ''' to GetTaskValue when the table yields nothing. Several spellings can map to one field; for
    ''' example "baselinefinish", "bf" and "finishbaselinedate" all read BaselineFinish.
    ''' </summary>
    Function Symboldatefield(matchtype As String, ObjProject As Project, ObjMilestones As Object) As Date

        ' Determines which DATE field to output. Handles both field names and abbreviations.
        Dim result As Object = Nothing
        ' Any exception from reading a field is caught and logged, leaving result as Nothing so
        ' the GetTaskValue fallback still runs.
        Try
            Select Case matchtype
                Case "start", "st", "startdate"
                    result = tsk.Start
                Case "finish", "fn", "finishdate"
                    result = tsk.Finish
                Case "finish1", "fn1"
                    result = tsk.Finish1
                Case "finish2", "fn2"
                    result = tsk.Finish2
                Case "finish3", "fn3"
                    result = tsk.Finish3
                Case "finish4", "fn4"
                    result = tsk.Finish4
                Case "finish5", "fn5"
                    result = tsk.Finish5
                Case "finish6", "fn6"
                    result = tsk.Finish6
                Case "finish7", "fn7"
                    result = tsk.Finish7
                Case "finish8", "fn8"
                    result = tsk.Finish8
                Case "finish9", "fn9"
                    result = tsk.Finish9
                Case "finish10", "fn10"
                    result = tsk.Finish10
                Case "start1", "st1"
                    result = tsk.Start1
                Case "start2", "st2"
                    result = tsk.Start2
                Case "start3", "st3"
                    result = tsk.Start3
                Case "start4", "st4"
                    result = tsk.Start4
                Case "start5", "st5"
                    result = tsk.Start5
                Case "start6", "st6"
                    result = tsk.Start6
                Case "start7", "st7"
                    result = tsk.Start7
                Case "start8", "st8"
                    result = tsk.Start8
                Case "start9", "st9"
                    result = tsk.Start9
                Case "start10", "st10"
                    result = tsk.Start10
                Case "baseline1finish", "b1f"
                    result = tsk.Baseline1Finish
                Case "baseline2finish", "b2f"
                    result = tsk.Baseline2Finish
                Case "baseline3finish", "b3f"
                    result = tsk.Baseline3Finish
                Case "baseline4finish", "b4f"
                    result = tsk.Baseline4Finish
                Case "baseline5finish", "b5f"
                    result = tsk.Baseline5Finish
                Case "baseline6finish", "b6f"
                    result = tsk.Baseline6Finish
                Case "baseline7finish", "b7f"
                    result = tsk.Baseline7Finish
                Case "baseline8finish", "b8f"
                    result = tsk.Baseline8Finish
                Case "baseline9finish", "b9f"
                    result = tsk.Baseline9Finish
                Case "baseline10finish", "b10f"
                    result = tsk.Baseline10Finish

                Case "baseline1start", "b1s"
                    result = tsk.Baseline1Start
                Case "baseline2start", "b2s"
                    result = tsk.Baseline2Start
                Case "baseline3start", "b3s"
                    result = tsk.Baseline3Start
                Case "baseline4start", "b4s"
                    result = tsk.Baseline4Start
                Case "baseline5start", "b5s"
                    result = tsk.Baseline5Start
                Case "baseline6start", "b6s"
                    result = tsk.Baseline6Start
                Case "baseline7start", "b7s"
                    result = tsk.Baseline7Start
                Case "baseline8start", "b8s"
                    result = tsk.Baseline8Start
                Case "baseline9start", "b9s"
                    result = tsk.Baseline9Start
                Case "baseline10start", "b10s"
                    result = tsk.Baseline10Start

                Case "baselinefinish", "bf", "finishbaselinedate"
                    result = tsk.BaselineFinish
                Case "baselinestart", "bs", "startbaselinedate"
                    result = tsk.BaselineStart
                Case "latefinish", "lf"
                    result = tsk.LateFinish
                Case "actualstart", "as"
                    result = tsk.ActualStart
                Case "actualfinish", "af"
                    result = tsk.ActualFinish
                Case "earlystart", "es"
                    result = tsk.EarlyStart
                Case "earlyfinish", "ef"
                    result = tsk.EarlyFinish
                Case "latestart", "ls"
                    result = tsk.LateStart
                Case "deadline", "dl"
                    result = tsk.Deadline
                ' "stop" is one of the few keys here with no short form.
                Case "stop"
                    result = tsk.Stop
                Case "resume", "rs"
                    result = tsk.Resume
                Case "created", "cr"
                    result = tsk.Created
                Case "constraintdate", "csd"
                    result = tsk.ConstraintDate

                Case "date1", "dt1"
                    result = tsk.Date1
                Case "date2", "dt2"
                    result = tsk.Date2
                Case "date3", "dt3"
                    result = tsk.Date3
                Case "date4", "dt4"
                    result = tsk.Date4
                Case "date5", "dt5"
                    result = tsk.Date5
                Case "date6", "dt6"
                    result = tsk.Date6
                Case "date7", "dt7"
                    result = tsk.Date7
                Case "date8", "dt8"
                    result = tsk.Date8
                Case "date9", "dt9"
                    result = tsk.Date9
                Case "date10", "dt10"
                    result = tsk.Date10
                Case Else
                    ' Setting the return value does not leave the function. result stays Nothing,
                    ' so execution still reaches the fallback, and the final If overwrites this
                    ' assignment.
                    Symboldatefield = Nothing
            End Select

        Catch ex As Exception
            ' The frame tag and the function name are both handed to Logerrormessage to identify
            ' where the failure happened.
            Dim Frame As String = "E1"

            Logerrormessage(Frame, "Symboldatefield")

        End Try

        ' Example: "text5" matches no Case, so result is still Nothing here and the lookup goes to
        ' GetTaskValue with the same key.
        If result Is Nothing Then
            result = GetTaskValue(tsk, matchtype, ObjProject, ObjMilestones)
        End If

        ' Project reports an unset date as the text "NA". LCase makes "NA" and "na" both match,
        ' and the function then returns Nothing, which for a Date is its default value rather than
        ' a null.
        If LCase(CStr(result)) = "na" Then
            Symboldatefield = Nothing

        Else

            ' Any other value, such as the date read for "st" from tsk.Start, is converted with
            ' CDate.
            Symboldatefield = CDate(result)

        End If

    End Function

End Module
