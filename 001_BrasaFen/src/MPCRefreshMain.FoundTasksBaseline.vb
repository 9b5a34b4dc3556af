' Refreshes items in an external milestone chart object from one Microsoft Project task.
' RefreshFoundTasksBaseline asks the chart for symbols that carry a unique ID. It passes each
' baseline-tagged symbol to RefreshSingleSymbolNUI, then ends at the refreshcolumns label, which
' calls RefreshcolumnsforSingleMicrosoftProjectTextUniqueID to rewrite matching cells and percent
' complete. Both chart lookups return a pipe-delimited string: a match count followed by two
' numbers per match. Module-level switches such as RefreshAllColumns, RefreshPC and
' currentrefreshnickname decide which column work runs.
Imports Microsoft.Office.Interop
Imports System.Math
Imports System.Xml
Imports Microsoft.VisualBasic.FileIO



Partial Module MPCRefreshMain



	''' <summary>
	''' The early exits and the error handlers all jump to refreshcolumns, so the column refresh
	''' still runs when no symbol is found or a step fails.
	''' </summary>
	Public Sub RefreshFoundTasksBaseline(ByVal textuniqueID As String, ByVal bsymbols As Boolean, ByVal task As MSProject.Task, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
		Dim FoundUniqueIDs As String
		Dim tempstring As String
		Dim Str() As String
		Dim Strpos() As String
		Dim numberoffoundtasks As Integer
		Dim ifoundtasks As Integer
		Dim itasknumber As Integer
		Dim isymbol As Integer
		Dim isymID As Integer

		Dim thiscolumn As Integer
		Dim totalnumberoflines As Integer
		Dim SymbolTextfield As String
		Dim sbaselines As String
		Dim ssv As String
		Dim thismatchtype As String
		Dim svm As String


		Try
			FoundUniqueIDs = ObjMilestones.finduniqueidinsymbol(textuniqueID)
		Catch ex As Exception
			Logerrormessage("1 - UniqueID field exceeds 79 characters", "RefreshFoundTasksBaseline")
			GoTo refreshcolumns
		End Try

		Try
			' A reply shorter than three characters, such as "" or "0", cannot hold a count plus
			' one pair.
			If Len(FoundUniqueIDs) < 3 Then
				GoTo refreshcolumns 'Not an ID
			End If
			'Have Task.UniqueID
			Try
				' For example, "2|5|3|7|1" gives a count of 2 and the pairs (5,3) and (7,1), each
				' read as symbol ID then symbol index.
				Str = Split(FoundUniqueIDs, "|")
				numberoffoundtasks = SmartStringToInt(Str(0), 0)
			Catch ex As Exception
				Logerrormessage("2", "RefreshFoundTasksBaseline")
				GoTo refreshcolumns
			End Try

			If numberoffoundtasks < 1 Then
				Logthis(" no matches found for unique ID " & textuniqueID, "  RefreshFoundTasksBaseline ", ObjMilestones)
				GoTo refreshcolumns
			Else
				Logthis(numberoffoundtasks & " matches found for unique ID " & textuniqueID, "  RefreshFoundTasksBaseline ", ObjMilestones)
			End If
			' ifoundtasks is the offset of the current pair and grows by 2 per match; in the
			' example, the second pass reads Str(3)=7 and Str(4)=1.
			ifoundtasks = 0
			If bsymbols Then

				For itasknumber = 1 To numberoffoundtasks
					isymbol = SmartStringToInt(Int(Str(ifoundtasks + 2)), 1)
					isymID = SmartStringToInt(Str(ifoundtasks + 1), 1)
					Try
						tempstring = ObjMilestones.getsymbolproperty(isymID, isymbol, "Symboltag")

						' Tag fields: 0 is the unique ID text, 1 the baseline marker passed on as
						' the match type, 2 the task text field, and 3 to 6 optional values;
						' missing trailing fields take the defaults below.
						Strpos = Split(tempstring, ",")
					Catch ex As Exception

						Logerrormessage("3", "RefreshFoundTasksBaseline")
						' The offset still advances so that later pairs stay aligned.
						ifoundtasks = ifoundtasks + 2
						GoTo nextsymbol

					End Try

					Logthis("Symboltag " & tempstring, " RefreshFoundTasksBaseline", ObjMilestones)
					thiscolumn = UBound(Strpos)
					If thiscolumn < 2 Then
						SymbolTextfield = "name"
					Else
						SymbolTextfield = Strpos(2)
					End If
					If thiscolumn < 3 Then
						thismatchtype = "none"
					Else
						thismatchtype = Strpos(3)
					End If

					If thiscolumn < 4 Then
						ssv = "none"
					Else
						ssv = Strpos(4)
					End If
					If thiscolumn < 5 Then
						svm = "none"
					Else
						svm = Strpos(5)
					End If
					' thissymbolnickname is module-level, so it keeps the nickname of the last tag
					' read.
					If thiscolumn < 6 Then
						thissymbolnickname = ""
					Else
						thissymbolnickname = Strpos(6)
					End If

					' A tag with no comma has no index 1, so it is treated as not a baseline
					' symbol.
					sbaselines = If(thiscolumn < 1, "", LCase(Strpos(1)))
					' Only tags whose second field starts with "base" in any case, such as
					' "Baseline1", are refreshed; other tags still use up their pair.
					If Left(sbaselines, 4) <> "base" Then
						ifoundtasks = ifoundtasks + 2
					Else

						RefreshSingleSymbolNUI(isymID, isymbol, Strpos(0), Strpos(1), SymbolTextfield, task, ObjProject, ObjMilestones)
						ifoundtasks = ifoundtasks + 2
					End If
nextsymbol:
				Next
			End If



		Catch ex As Exception
			Logerrormessage("E1", "RefreshFoundTasksBaseline")
		End Try

refreshcolumns:
		totalnumberoflines = ObjMilestones.getnumberoflines
		RefreshcolumnsforSingleMicrosoftProjectTextUniqueID(task, ObjProject, ObjMilestones)

	End Sub

	Public Sub RefreshSingleSymbolNUI(ByRef mlstask As Integer, ByRef mlssym As Integer, ByRef uniqueIDtext As String, ByRef matchtype As String, ByRef SymbolTextfield As String, ByVal tsk As MSProject.Task, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
		FNname = "RefreshSingleSymbolNUI"

		' uniqueIDtext is ByRef, so the caller's argument receives the fixed-up text.
		uniqueIDtext = FixedUpText(uniqueIDtext)

		Dim mnickname As String
		Dim Sdate As String
		Dim smap As String
		Dim stype As Integer
		Dim q As String
		Dim symboltext As String
		Dim Stype2 As Integer

		Try

			symboltext = Trim(ObjMilestones.getsymbolproperty(mlstask, mlssym, "Symboltag"))
			mnickname = FixedUpText(symboltext)

			Sdate = ObjMilestones.getsymbolproperty(mlstask, mlssym, "Date")
			smap = ObjMilestones.getsymbolproperty(mlstask, mlssym, "SymbolType")
			stype = SmartStringToInt(smap, 1)

			q = LCase(ObjMilestones.gettoolboxsymbolproperty(stype, "usage"))

			' Highlight is cleared before any branch, so symbols that are later skipped also lose
			' it.
			ObjMilestones.setsymbolproperty(mlstask, mlssym, "highlight", 0)

			' Status-usage symbols never reach RefreshSymbol; for an active task they are only
			' given flag 4.
			If q = "status" Then


				If tsk.Active = True Then
					Setsymbolflag(mlstask, mlssym, 4, ObjMilestones)
				End If

				GoTo setstatus
			End If

			If MDateChk(tsk.ActualFinish, ObjMilestones) = False Then
				Stype2 = 1
			End If
			tempflagval = Getsymbolflag(mlstask, mlssym, ObjMilestones)
			' Flag 4 symbols leave here without a refresh, and Exit Sub also skips the status
			' message.
			If tempflagval = 4 Then
				Exit Sub
			End If

			If tsk.Active = True Then

				' Flag 0 is raised to 1 before the refresh; any other flag value is kept.
				If tempflagval = 0 Then
					Setsymbolflag(mlstask, mlssym, 1, ObjMilestones)
				End If

				RefreshSymbol(matchtype, SymbolTextfield, mlstask, mlssym, tsk, ObjProject, ObjMilestones)

			Else
				' Marking an inactive task's symbol with flag 4 makes later calls return at the
				' flag check above.
				Setsymbolflag(mlstask, mlssym, 4, ObjMilestones)


			End If




		Catch ex As Exception
			Logerrormessage("E1", "RefreshSingleSymbolNUI")
		End Try
' This line is reached after a refresh, after the status branch and after a caught exception.
setstatus:
		MilesSetStatusMessage("Updating symbols on task:" & mlstask, "", "", ObjMilestones)



	End Sub


	Public Sub RefreshcolumnsforSingleMicrosoftProjectTextUniqueID(ByVal tsk As MSProject.Task, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
		FNname = "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID"
		' Nothing happens unless RefreshAllColumns or RefreshPC equals 1.
		If RefreshAllColumns <> 1 And RefreshPC <> 1 Then
			Exit Sub
		End If

		Dim uniqueIDtext As String = ""

		Dim cellvalue As String
		Dim taskvalue As String
		Dim FoundUniqueIDs As String = ""
		Dim Str() As String
		Dim thiscolumn As Integer
		Dim nchanges As Integer
		Dim runningnumber As Integer
		Dim itasknumber As Integer
		Dim icolumnnumber As Integer
		Dim celltag() As String
		Dim celltagstring As String
		Dim checktype As String
		Dim rownumber As Integer

		Try

			' The registry names the task field that holds the ID, with "uniqueid" as the default;
			' if the read throws, the previous module value stays.
			projectrefreshvariable = FixedUpText(Getregistrysetting("projectrefreshvariable", "uniqueid"))

		Catch ex As Exception
			Logerrormessage("E1", "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID")
		End Try
		Try

			uniqueIDtext = GetTaskValue(tsk, projectrefreshvariable, ObjProject, ObjMilestones)

		Catch ex As Exception
			Logerrormessage("E2", "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID UniqueID: " & uniqueIDtext)

		End Try

		Try

			FoundUniqueIDs = ObjMilestones.FindUniqueIDInCell(uniqueIDtext)
		Catch ex As Exception
			Logerrormessage("E3", "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID")

		End Try
		Str = Split(FoundUniqueIDs, "|")

		Try


			nchanges = SmartStringToInt(Str(0), 0)
		Catch ex As Exception
			Logerrormessage("E4", "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID nchanges: " & nchanges)

		End Try
		If nchanges < 1 Then
			Exit Sub
		End If
		runningnumber = 0
		' In each pair, the first value goes to thiscolumn and the second to rownumber; at
		' nexttask the offset moves by 2 even after an error.
		For itasknumber = 1 To nchanges

			Try

				rownumber = SmartStringToInt(Int(Str(runningnumber + 2)), 1)
				thiscolumn = SmartStringToInt(Str(runningnumber + 1), 1)
			Catch ex As Exception
				Logerrormessage("E5", "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID nchanges: " & nchanges)
				GoTo nexttask
			End Try

			celltagstring = ""

			If RefreshAllColumns = 1 Then

				Try


					celltagstring = ObjMilestones.GetCellTag(thiscolumn, rownumber)
					' Removing spaces lets "a, b" compare equal to "a,b".
					celltagstring = Replace(celltagstring, " ", "")
				Catch ex As Exception
					Logerrormessage("E5", "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID celltag: " & celltagstring)

					GoTo nexttask
				End Try

				celltag = Split(celltagstring, ",")
				Try
					icolumnnumber = UBound(celltag)

					' A tag with no comma is not filtered; otherwise its second field must match
					' currentrefreshnickname, ignoring case.
					If icolumnnumber > 0 Then
						checktype = LCase(celltag(1))
						If checktype <> LCase(currentrefreshnickname) Then
							' This jump also bypasses the percent-complete step below.
							GoTo nexttask
						End If
					End If


					taskvalue = ObjMilestones.getcolumnproperty(rownumber, "columntag")

				Catch ex As Exception
					Logerrormessage("E6", "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID celltag: " & celltagstring)

					GoTo nexttask
				End Try
				Try
					' An empty column tag leaves the cell unchanged.
					If Len(taskvalue) > 0 Then


						cellvalue = Taggedvalue(taskvalue, tsk, ObjProject, ObjMilestones)



						If RefreshAllColumns = 1 Then
							ObjMilestones.putcell(thiscolumn, rownumber, cellvalue)
						End If

					End If
				Catch ex As Exception
					Logerrormessage("E7", "RefreshcolumnsforSingleMicrosoftProjectTextUniqueID celltag: " & celltagstring)

					GoTo nexttask
				End Try

			End If
			If RefreshPC = 1 Then
				' Only pairs whose second value is 1 refresh percent complete, and thiscolumn is
				' passed as the milestone row, as the log text shows.
				If rownumber = 1 Then
					Logthis("Refreshing Percent Complete for Milestones Row " & thiscolumn, " RefreshColumns", ObjMilestones)

					Refreshpercentcomplete(tsk, thiscolumn, ObjProject, ObjMilestones)

				End If
			End If
nexttask:
			runningnumber = runningnumber + 2
		Next
	End Sub



End Module
