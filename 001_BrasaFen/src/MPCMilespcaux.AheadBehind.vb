' Places milestone symbols for a project task's current finish and baseline finish on a shared
' chart object. Tasks above the minimum outline level, or with dates that fail the early/late or
' MDateChk checks, get no symbols. Every path ends at the finish label, which resets the text
' position of toolbox symbols 1 and 2.
Imports Microsoft.Office.Interop

Partial Module MPCMilespcaux

    Public Sub PutOutAheadBehind(ByRef tsk As MSProject.Task, ByRef taskno As Integer, ByVal ObjProject As MSProject.Project,
                                 ByVal ObjMilestones As Object)
        'when called from Processtasks the ObjMilestones object variable is set to main module variable obj
        'so no real need to send it as yet another argument ??????
        Dim symbolValue As String
        Dim tdate As Date
        Dim startsymbolvaluetextline1 As String
        Dim finishsymbolvaluetextline1 As String
        MPCWizMain.FNname = "PutOutAheadBehind"
        errortext = ("start, taskno: " & taskno)

        ' Tasks whose outline level is below LowestOutlineLevel skip all symbol work but still
        ' reach the reset at finish.
        If tsk.OutlineLevel < LowestOutlineLevel Then

        Else
            Try
                ' If either date check throws, E1 is logged and control jumps straight to the
                ' reset, so no symbols are added.
                CheckEarlyLateDates(CDate(tsk.Start))
                CheckEarlyLateDates(CDate(tsk.Finish))
            Catch ex As Exception
                Logerrormessage("E1", "PutOutAheadBehind")
                GoTo finish
            End Try

            Try

                ' A setting of "none" means no label text is fetched. A failure here logs E2, and
                ' symbol placement still goes ahead.
                If StartSymbolTextLine1 <> "none" Then
                    startsymbolvaluetextline1 = GetTaskValue(tsk, StartSymbolTextLine1, ObjProject, ObjMilestones)
                Else
                    startsymbolvaluetextline1 = ""
                End If
                If FinishSymbolTextLine1 <> "none" Then
                    finishsymbolvaluetextline1 = GetTaskValue(tsk, FinishSymbolTextLine1, ObjProject, ObjMilestones)
                Else
                    finishsymbolvaluetextline1 = ""
                End If

            Catch ex As Exception
                Logerrormessage("E2", "PutOutAheadBehind")
            End Try
            Try

                ' If either the start or the finish fails MDateChk, the task gets no symbols.
                If MDateChk(tsk.Start, ObjMilestones) = False Or MDateChk(tsk.Finish, ObjMilestones) = False Then GoTo finish
                errortext = "non-summary"
                tdate = CDate(tsk.Start)

                nhour = Hour(CDate(tsk.Start))
                nMinute = Minute(CDate(tsk.Start))
                milesdatestring = FormatTheDateStringShort(ObjMilestones, tdate)

                symbolValue = "  " & tsk.Name & "  "

                'late dates
                If tsk.Finish <> "" Then
                    milesdatestring = FormatTheDateStringShort(ObjMilestones, CDate(tsk.Finish))
                    ' The current finish is drawn with toolbox symbol 2, on the module-level
                    ' currenttask row.
                    ObjMilestones.AddSymbol(currenttask, milesdatestring, 2, 1, 0, 0, 0, 1, 12, 0, "", "", "")
                End If
                'finally baseline finish if entered
                If tsk.BaselineFinish <> "" Then
                    milesdatestring = FormatTheDateStringShort(ObjMilestones, CDate(tsk.BaselineFinish))
                    ' The baseline finish uses toolbox symbol 1, so the two dates show as
                    ' different symbols on the same row.
                    ObjMilestones.AddSymbol(currenttask, milesdatestring, 1, 1, 0, 0, 0, 1, 12, 0, "", "", "")
                End If


            Catch ex As Exception
                Logerrormessage("E3", "PutOutAheadBehind")
            End Try
        End If
finish:
        'need to change back to include text on both sides - others use text on both sides and
        'not setting back messes up the others
        ObjMilestones.settoolboxsymbolproperty(1, "TextPosition", 10)
        ObjMilestones.settoolboxsymbolproperty(2, "TextPosition", 13)
        errortext = "finish"
        ' The object was passed ByVal, so clearing it here releases only the local reference and
        ' leaves the caller's variable unchanged.
        ObjMilestones = Nothing


    End Sub


End Module
