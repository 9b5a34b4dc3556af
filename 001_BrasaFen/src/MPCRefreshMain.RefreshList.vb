' Refreshes a Milestones schedule from every Microsoft Project schedule named on its refresh list,
' then reports tagged symbols that found no match. Refreshfromrefreshlist first scans the chart
' for nickname tags, sets up the obsolete-symbol style and turns off the logarithmic view. It then
' walks refreshmultifilenames and refreshmultinicknames up to the count returned by
' GetMasterRefreshList, handing each opened project to RefreshASingleMilestonesSchedule together
' with the shared currentrefreshnickname. Afterwards it marks and lists unmatched symbols through
' WriteOutRefreshRecord, copies the report text to the clipboard and a file, and finishes by
' recomputing date ranges and redrawing the chart.
Option Strict Off
Option Explicit On



Partial Module MPCRefreshMain



	''' <summary>
	''' Works entirely through shared module state, with most steps wrapped in their own Try so a
	''' failure is logged and the next step still runs. The Project Server branch opens schedules
	''' through MicrosoftProjectApplication, while the file branch obtains them through
	''' CommonFunctions1.GetObjectForNamedFile.
	''' </summary>
	Public Sub Refreshfromrefreshlist(ByVal MicrosoftProjectApplication As Microsoft.Office.Interop.MSProject.Application, ByVal ObjMilestones As Object)

        Getdebuggingflag(ObjMilestones)
        filenumber = FreeFile()

        ' The index returned by Unusedsymbol is the toolbox symbol used later to mark obsolete
        ' symbols; a value of zero or less skips setting its type below.
        obsoletesymbolindex = Unusedsymbol(ObjMilestones)

		Logthis2("-------------Begin Refresh--------------", ObjMilestones)

		Dim mileslinecount As Integer
		' changecounter carries a short step code ("3", "1", "1.1", "2", "end") to
		' Logerrormessage, so a logged failure can be traced to the step that raised it.
		Dim changecounter As String

		' Cleared first so that it ends up True only if the scan below finds at least one
		' nickname-tagged symbol.
		bDoesThisFileHaveNicknames = False

		mileslinecount = ObjMilestones.getnumberoflines
		Try
			' Every symbol of every row is checked, and a single tagged symbol switches the run
			' into nickname mode. In that mode the file loop takes each entry's nickname from
			' refreshmultinicknames, and ProjectInterfaceType becomes "refreshmulti", which the
			' summary at the end tests.
			For varY = 1 To mileslinecount
				For varZ = 1 To ObjMilestones.getnumberofsymbolsinline(varY)
					If Checksymbolfornickname((varY), (varZ), ObjMilestones) = 1 Then
						iAresymbolstaggedwithNickname = 1
						bDoesThisFileHaveNicknames = True
						ProjectInterfaceType = "refreshmulti"
					End If
				Next
			Next
			Writeoutdebugautomationint("6", ObjMilestones)
		Catch excep As Exception
			changecounter = "3"
			Logerrormessage(changecounter, "MPCmilesrefreshmain")
		End Try

		Try
			If obsoletesymbolindex > 0 Then
                ' The obsolete toolbox symbol's type is set to one of two fixed values depending
                ' on HighlightObsoleteMilestones. The same flag decides later whether unmatched
                ' symbols are switched to this symbol.
                If HighlightObsoleteMilestones = 1 Then
                    ObjMilestones.settoolboxsymbolproperty(obsoletesymbolindex, "Type", 59)
                Else
                    ObjMilestones.settoolboxsymbolproperty(obsoletesymbolindex, "type", 28)
                End If
			End If
		Catch excep As Exception

			changecounter = "1"
			Logerrormessage(changecounter, "MPCmilesrefreshmain")
		End Try


		multiNsymbolsChanged = 0
		Try
			' The logarithmic view is switched off before any refresh; the earlier setting stays
			' in iLogView.
			iLogView = ObjMilestones.getlogarithmicview
			If iLogView = 1 Then
				ObjMilestones.setlogarithmicview((0))
			End If
		Catch excep As Exception
			changecounter = "1.1"
			Logerrormessage(changecounter, "MPCmilesrefreshmain")
		End Try


		Dim refreshprojectname As String

		Dim vartask As Integer
		Dim numberoftasks As Integer
		Dim answer As Integer
		Dim numberofsymbolsinline As Integer

		Dim nickname As String

		Dim iReadOnly As Integer

		Try
			AppendNewTasks = 0

			refreshprojectname = ObjMilestones.GetProjectRefreshList

            ' numberofrefreshfiles bounds both loops below. When it is zero, no schedule is
            ' opened, but the hide, reporting and redraw steps still run.
            numberofrefreshfiles = GetMasterRefreshList(refreshprojectname, ObjMilestones)
            Logthis2("Refreshing using Milestones refresh file List, number of MS Project files: " & numberofrefreshfiles + 1, ObjMilestones)

            numberoftasks = MPCWizMain.nProjectTaskCount

			mileslinecount = ObjMilestones.getnumberoflines

		Catch excep As Exception

			changecounter = "2"

			Logerrormessage(changecounter, "MPCmilesrefreshmain")


		End Try

        If numberofrefreshfiles > 0 Then
			Writeoutdebugautomationint("7", ObjMilestones)


            ' iProjectServerList chooses between getting projects by file name (zero) and opening
            ' them from Project Server (any other value).
            If iProjectServerList = 0 Then

                ' The file branch visits entries 0 through numberofrefreshfiles - 1; with a count
                ' of 3 that is entries 0, 1 and 2.
                For vartask = 0 To numberofrefreshfiles - 1
                    Writeoutdebugautomationint("8 - file: " & vartask, ObjMilestones)
                    refreshprojectname = refreshmultifilenames(vartask)


                    Logthis2("Refreshing from file: " & refreshprojectname, ObjMilestones)


                    ' A nickname is passed on only in nickname mode; otherwise
                    ' currentrefreshnickname is the empty string for every file.
                    If iAresymbolstaggedwithNickname = 1 Then
                        currentrefreshnickname = refreshmultinicknames(vartask)
                    Else
                        currentrefreshnickname = ""
                    End If

                    formstatusformx.StatusField1.Text = refreshprojectname

                    bUsingGetObject = True

                    Dim Projectx As Microsoft.Office.Interop.MSProject.Project = Nothing

                    Try
                        Logthis("opening file: " & refreshprojectname, "RefreshfromOneorMoreProjectSchedules", ObjMilestones)
                        ' If opening fails, the file is skipped, or Cancel ends the list.
                        Projectx = CommonFunctions1.GetObjectForNamedFile(ObjMilestones, refreshprojectname)
                    Catch
                        Logthis2("File listed on refresh file list is missing: " & refreshprojectname, ObjMilestones)
                        answer = MsgBox("File listed on refresh file list is missing: " & refreshprojectname, MsgBoxStyle.OkCancel)
                        If answer = MsgBoxResult.Cancel Then
                            Call CleanupAndEnd2(ObjMilestones)
                            GoTo oneerror
                        End If
                        Continue For


                    End Try

                    CommonFunctions1.MilesSetStatusMessage("Waiting for Microsoft Project.", "", "", ObjMilestones)
                    Waitloop(waitlooplength)

                    Logthis("calling RefreshASingleMilestonesSchedule", "RefreshfromOneorMoreProjectSchedules", ObjMilestones)
                    ' Each project reaches RefreshASingleMilestonesSchedule with
                    ' currentrefreshnickname already set for it. Unlike the server branch, nothing
                    ' here closes the project afterwards.
                    Call RefreshASingleMilestonesSchedule(Projectx, ObjMilestones)
                    Logthis2(" ", ObjMilestones)


                Next
            Else

                refreshoutputstring = "Refreshing a list of Project Server schedules"
                Call WriteOutRefreshRecord(refreshoutputstring, ObjMilestones)

                Logthis2(refreshoutputstring, ObjMilestones)

                ' This branch starts at 1, so entry 0 is never opened here; with a count of 3,
                ' only entries 1 and 2 are refreshed. Nicknames are always read from
                ' refreshmultinicknames, whatever the nickname mode.
                For vartask = 1 To numberofrefreshfiles - 1

                    Dim Projectx As Microsoft.Office.Interop.MSProject.Project

                    refreshprojectname = refreshmultifilenames(vartask)
                    currentrefreshnickname = refreshmultinicknames(vartask)
                    ' The "<>\" prefix makes FileOpenEx treat the name as a schedule stored on
                    ' Project Server rather than a local file path.
                    refreshprojectname = "<>\" & refreshprojectname
                    iReadOnly = 0
                    Logthis2("Refreshing " & refreshprojectname & "nickname: " & currentrefreshnickname, ObjMilestones)

                    formstatusformx.StatusField1.Text = refreshprojectname


                    Dim bprojectopenstatus As String

                    Try
                        Logthis2("Opening " & refreshprojectname & "nickname: " & currentrefreshnickname, ObjMilestones)

                        ' The Boolean result lands in a String under Option Strict Off, which is
                        ' why it is compared against the text "false" below. ActiveProject is then
                        ' taken to be the schedule just opened.
                        bprojectopenstatus = MicrosoftProjectApplication.FileOpenEx(refreshprojectname, True, iReadOnly, True, "", "", True, "", "", "", "", Microsoft.Office.Interop.MSProject.PjPoolOpen.pjDoNotOpenPool, "", "", False)

                        Projectx = MicrosoftProjectApplication.ActiveProject


                        Waitloop(waitlooplength)
                        ' A False result writes two lines to both the refresh record and the log,
                        ' then moves to the next entry without refreshing or closing anything.
                        If LCase(bprojectopenstatus) = "false" Then
                            refreshoutputstring = "Trouble opening this schedule: " & refreshprojectname & "Project_File_Nickname: " & currentrefreshnickname
                            Logthis2(refreshoutputstring, ObjMilestones)

                            Call WriteOutRefreshRecord(refreshoutputstring, ObjMilestones)

                            refreshoutputstring = "If this is a project server schedule, log on to Project Server first"
                            Call WriteOutRefreshRecord(refreshoutputstring, ObjMilestones)

                            Logthis2(refreshoutputstring, ObjMilestones)


                            Continue For
                        End If
                    Catch excep As Exception
                        ' An exception writes the same two messages as a False result, then asks
                        ' the user whether to go on with the rest of the list.
                        refreshoutputstring = "Trouble opening this schedule: " & refreshprojectname & "Project_File_Nickname: " & currentrefreshnickname
                        Call WriteOutRefreshRecord(refreshoutputstring, ObjMilestones)

                        Logthis2(refreshoutputstring, ObjMilestones)


                        refreshoutputstring = "If this is a project server schedule, log on to Project Server first"
                        Call WriteOutRefreshRecord(refreshoutputstring, ObjMilestones)

                        Logthis2(refreshoutputstring, ObjMilestones)


                        answer = MsgBox("Trouble opening this file: " & refreshprojectname, MsgBoxStyle.OkCancel)

                        ' Cancel cleans up and jumps to oneerror, which skips the exception report,
                        ' the clipboard and file output and the results display, but still
                        ' recomputes and redraws.
                        If answer = MsgBoxResult.Cancel Then

                            Call CleanupAndEnd2(ObjMilestones)
                            GoTo oneerror


                        End If
                        Continue For
                    End Try

                    CommonFunctions1.MilesSetStatusMessage("Waiting for Microsoft Project.", "", "", ObjMilestones)
                    Waitloop(waitlooplength)

                    RefreshASingleMilestonesSchedule(Projectx, ObjMilestones)
                    ' Unless iLeaveSchedulesOpen is nonzero, the active project is closed without
                    ' saving once its refresh is done.
                    If iLeaveSchedulesOpen = 0 Then
                        With Projectx

                            .Application.FileCloseEx(Microsoft.Office.Interop.MSProject.PjSaveType.pjDoNotSave, False, True)
                        End With
                    End If


                Next


                Try
                Catch excep As Exception

                End Try

            End If

        End If

		Try

			' The status form is hidden after all entries are processed; a failure here is logged
			' under step "end".
			formstatusformx.Hide()

		Catch
			changecounter = "end"
			Logerrormessage(changecounter, "refreshtheuserschart")


		End Try


		Logthis("3.31", "Refreshfromoneormoreschedules", ObjMilestones)
		Dim miles2symbolintstring As String
		Dim numberwithnomatchtag As Integer

		' Counts unmatched symbols; the first one found also triggers the one-time header.
		numberwithnomatchtag = 0


		' The whole obsolete-symbol report runs only when iReportExceptions is 1, and every symbol
		' on every row is examined.
		If iReportExceptions = 1 Then
			Logthis("Get number of rows in Milestones schedule", "Refreshfromoneormoreschedules", ObjMilestones)
			mileslinecount = SmartStringToInt(ObjMilestones.getnumberoflines, 1)
			Logthis("Number of rows in Milestones schedule " & mileslinecount, "Refreshfromoneormoreschedules", ObjMilestones)

			Logthis("Checking for Obsolete Milestones", "Refreshfromoneormoreschedules", ObjMilestones)
            formstatusformx.StatusField2.Text = "Checking for Obsolete Milestones"

			Logthis("3.32", "Refreshfromoneormoreschedules", ObjMilestones)
			For Y = 1 To mileslinecount

				numberofsymbolsinline = SmartStringToInt(ObjMilestones.getnumberofsymbolsinline(Y), 1)

				If numberofsymbolsinline > 0 Then
					For vX = 1 To numberofsymbolsinline
						nickname = ObjMilestones.getsymbolproperty(Y, vX, "symboltag")
						' Only tags longer than three characters are checked, so "ABCD" is
						' examined while "ABC" is skipped. A flag of 0 from Getsymbolflag is
						' treated as not found: the symbol is reported and counted, and it is
						' restyled if highlighting is on.
						If Len(nickname) > 3 Then
							tempflagval = Getsymbolflag(Y, vX, ObjMilestones)
							If tempflagval = 0 Then
                                If HighlightObsoleteMilestones = 1 Then
                                    ObjMilestones.setsymbolproperty(Y, vX, "SymbolType", obsoletesymbolindex)
                                End If
								miles2symbolintstring = "Row: " & Y & " Symbol: " & vX & " Tag: " & nickname & " not found."
								' The header lines are written only before the first unmatched
								' symbol, so they appear once per run.
								If numberwithnomatchtag = 0 Then
									Call WriteOutRefreshRecord(" ", ObjMilestones)
									Call WriteOutRefreshRecord("Symbols with tags for which no match could be found in Project:", ObjMilestones)
									Call WriteOutRefreshRecord(" ", ObjMilestones)

									Logthis2(" ", ObjMilestones)
									Logthis2("Symbols with tags for which no match could be found in Project:", ObjMilestones)
									Logthis2(" ", ObjMilestones)

								End If
								Call WriteOutRefreshRecord(miles2symbolintstring, ObjMilestones)

								Logthis2(miles2symbolintstring, ObjMilestones)


								numberwithnomatchtag = numberwithnomatchtag + 1

							End If
						End If
					Next

				End If
			Next

			Logthis("3.33", "Refreshfromoneormoreschedules", ObjMilestones)
			' Both branches write the same summary. For example, unmatched symbols at row 2 symbol
			' 1 and row 5 symbol 3 produce the header, two "Row:" lines and " Total of: 2
			' symbols…", while none found produces the no-obsolete message.
			If (ProjectInterfaceType = "refreshmulti") Or (ProjectInterfaceType = "refreshmultipserver") Then
				If numberwithnomatchtag = 0 Then
					Call WriteOutRefreshRecord(" ", ObjMilestones)
					Call WriteOutRefreshRecord("No obsolete symbols were found on the Milestones Professional schedule.", ObjMilestones)
					Call WriteOutRefreshRecord(" ", ObjMilestones)

					Logthis2(" ", ObjMilestones)
					Logthis2("No obsolete symbols were found on the Milestones Professional schedule.", ObjMilestones)
					Logthis2(" ", ObjMilestones)

				End If

                If numberwithnomatchtag > 0 Then

                    miles2symbolintstring = " Total of: " & numberwithnomatchtag & " symbols with tags for which no match could be found in Project."
                    Call WriteOutRefreshRecord(miles2symbolintstring, ObjMilestones)
                    Call WriteOutRefreshRecord(" ", ObjMilestones)

                    Logthis2(miles2symbolintstring, ObjMilestones)
                    Logthis2(" ", ObjMilestones)
                End If


            Else
                If numberwithnomatchtag = 0 Then
                    Call WriteOutRefreshRecord(" ", ObjMilestones)
                    Call WriteOutRefreshRecord("No obsolete symbols were found on the Milestones Professional schedule.", ObjMilestones)
                    Call WriteOutRefreshRecord(" ", ObjMilestones)

                    Logthis2(" ", ObjMilestones)
                    Logthis2("No obsolete symbols were found on the Milestones Professional schedule.", ObjMilestones)
                    Logthis2(" ", ObjMilestones)

                End If

                If numberwithnomatchtag > 0 Then

                    miles2symbolintstring = " Total of: " & numberwithnomatchtag & " symbols with tags for which no match could be found in Project."
                    Call WriteOutRefreshRecord(miles2symbolintstring, ObjMilestones)
                    Call WriteOutRefreshRecord(" ", ObjMilestones)

                    Logthis2(miles2symbolintstring, ObjMilestones)
                    Logthis2(" ", ObjMilestones)
                End If
            End If

            tempmilesobject = ObjMilestones

			' Inactive tasks are reported only when iReportInactiveTasks is nonzero, and only
			' inside the iReportExceptions block.
			If iReportInactiveTasks <> 0 Then


				Call ReportMilestonesNotActive(ObjMilestones)

			End If

			Logthis("3.34", "Refreshfromoneormoreschedules", ObjMilestones)
		End If

		Try
			' When refreshstringxxx is Nothing, neither the clipboard nor refreshfilename is
			' touched. Otherwise the same text goes to the clipboard and replaces the file's
			' contents, because the append argument is False.
			If refreshstringxxx IsNot Nothing Then
				My.Computer.Clipboard.SetText(refreshstringxxx)

				My.Computer.FileSystem.WriteAllText(refreshfilename, refreshstringxxx, False)
			End If
		Catch
			changecounter = "error writing to clipboard"
			Logerrormessage(changecounter, "Refreshtheuserschart")
		End Try


		Try
			' Errors from Displayrefreshresults are swallowed so that the recompute and redraw
			' below still run.
			Call Displayrefreshresults(ObjMilestones)

		Catch

		End Try
' Reached by normal completion and by both Cancel jumps, so date ranges are recomputed and the
' chart refreshed on every path that gets this far.
oneerror:


		Try
			Call RecomputeDateRanges(ObjMilestones)

			ObjMilestones.refresh()

        Catch
        End Try


    End Sub

End Module
