' Builds the schedule preview and the field-name lists that the wizard offers, and saves wizard
' options to the registry. updatepic drives the preview: it makes sure OBJMilestonesTemp exists,
' loads a template through the wizard form or LoadTemplate2, renders an EMF into a temp file, and
' puts the resulting CurrentImage into the picture box of the calling form. BNeedToGetTemplate and
' bNeedToUpdatePreview are shared flags. LoadTemplate2 sets bNeedToUpdatePreview after it decides
' to load, and updatepic clears both flags when it finishes. saveregistrysettings writes the
' MPCWizMain option values one registry key at a time. The three list builders each return a fresh
' ArrayList whose entry 0 is "none".
Partial Public Module CommonFunctions1

	Public Sub updatepic(Formname As Windows.Forms.Form)
		' D3.20.46.8 removed try from this rtn so that the error would show 4/8/2024
		If Formname.Name = "FormMainWindow" Then Exit Sub
		' Later steps call methods on OBJMilestonesTemp, so it is created on first use.
		If OBJMilestonesTemp Is Nothing Then Call GetMilestones()
		showmessage("updatepic 1")
		' In wizard mode the symbology form loads the template and applies its settings; in every
		' other mode LoadTemplate2 loads it by the registry name.
		If MPCWizMain.WhichMain = "wizard" Then
			If BNeedToGetTemplate Then Call FormWizardChooseSymbologyx.LoadTemplateForWizardAndApplySettings()
		Else
	' D3.20.23.26  This sub adds all the sub groups in a loop
			If BNeedToGetTemplate Then Call LoadTemplate2()
		End If
		' The image is rebuilt only when flagged; otherwise the CurrentImage from an earlier call
		' is shown again.
		If bNeedToUpdatePreview Then
			Dim templatestring As String
			' getemf supplies a file path, saveemf writes the rendered schedule into that file,
			' and the bytes are then read back into memory.
			templatestring = getemf()
	' D3.1.27.12
			OBJMilestonesTemp.saveemf(templatestring)
			' Read through a stream, so the file is not held open while the image is in use.
			CurrentImage = System.Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(templatestring)))
		End If
		showmessage("updatepic 6")
		' The empty Catch drops any error raised while assigning the image, so a failure here
		' leaves the picture box unchanged.
		Try
			' A form's picture box is set only when its initialized flag is true, so a form whose
			' controls are not built yet is left alone.
			Select Case Formname.Name
				Case "FormWizardCustomTemplate"
					If MPCWizMain.bcustom1Initialized Then FormWizardCustomTemplatex.Picture3.Image = CurrentImage
				Case "FormWizardCustomOptions"
					If MPCWizMain.bCustomOptionsInitialized Then FormWizardCustomOptionsx.Picture2.Image = CurrentImage
				Case "FormWizardChooseSymbology"
					If MPCWizMain.bChooseSymbologyInitialized Then FormWizardChooseSymbologyx.Schedulepic.Image = CurrentImage
				Case "FormWizardDatagraphs"
					If MPCWizMain.bdatagraphInitialized Then FormWizardDataGraphsx.Picture3.Image = CurrentImage
				Case "FormWizardDataGraph2"
					If MPCWizMain.bDataGraph2Initialized Then FormWizardDataGraph2x.Picture3.Image = CurrentImage
				Case "FormWizardChartTitle"
					If MPCWizMain.bFormWizardChartTitleInitialized Then FormWizardChartTitlex.Picture3.Image = CurrentImage
				Case "FormWizardSymbologyOptions"
					If MPCWizMain.bSymbologyOptionsInitialized Then FormWizardSymbologyOptionsx.Schedulepic.Image = CurrentImage
				Case "FormWizardChooseColumns"
					If MPCWizMain.bChooseColumnsInitialized Then FormWizardChooseColumnsx.Picture1.Image = CurrentImage
				Case "FormWizardStoplights"
					If MPCWizMain.bStopsInitialized Then FormWizardStoplightsx.Picture6.Image = CurrentImage

				Case "FormWizardScheduleLayoutOptions"
					If MPCWizMain.bFinalOptionsInitialized Then FormWizardScheduleLayoutOptionsx.Picture2.Image = CurrentImage
	' D3.1.30 fix color theme form
				Case "FormWizardColorTheme"
					If MPCWizMain.bFinalOptions2Initialized Then FormWizardColorThemex.picture2.Image = CurrentImage
				Case "FormWizardAddText"
					If MPCWizMain.bFormWizardChartTextInitialized Then FormWizardAddTextx.PictureBox1.Image = CurrentImage
				' Either coded form causes both coded forms' picture boxes to receive the same
				' image.
				Case "FormWizardCodedMain", "FormWizardCodedSymbolsNew"
					If MPCCodedFunctions.bCodedInitialized Then
						FormWizardCodedMainx.Picture1.Image = CurrentImage
	' D3.3.13.14 - 3/1/2024
	' D3.7.2.2 3/28/2024
						FormWizardCodedSymbolsNewx.Picture1.Image = CurrentImage
					End If
				Case "FormWizardChartTypes"
					If MPCWizMain.bChartTypesInitialized Then FormWizardChartTypesx.Picture1.Image = CurrentImage
			End Select
		Catch ex As Exception
		End Try
		' Both flags are cleared even when nothing was rendered, so the next call neither reloads
		' nor re-renders until another routine sets them again.
		bNeedToUpdatePreview = False
		bNeedToGetTemplate = False
	End Sub
	Public Sub FormatScheduleUsingLastSettings() '3/7/2023
	End Sub
	''' <summary>
	''' Each option is written under its own key. An exception stops the remaining writes and is
	''' logged as "E3", but keys written before it stay saved.
	''' </summary>
	Public Sub saveregistrysettings()
		Dim colormatched As Object
		Const FctThisProcedure As String = "getsetregistrysettings"
		Dim subid As Object = "7"
		Try
    ' D3.20.11.6.7
	' D3.20.24.14

		Call Saveregistrysetting("customptemplatename", MPCWizMain.customptemplatename)
		Call Saveregistrysetting("ganttshowstatusline", MPCWizMain.ganttshowstatusline)
		Call Saveregistrysetting("ganttshowdependencies", MPCWizMain.ganttshowdependencies)
		Call Logthis("ganttshowdependencies=" & MPCWizMain.ganttshowdependencies, "savereg")
		Call Saveregistrysetting("graph1type", MPCWizMain.Graph1Type)
		Call Saveregistrysetting("graph2type", MPCWizMain.Graph2Type)
	' 4/17/2021 3.8e6
		Call Saveregistrysetting("graphcum1", MPCWizMain.graphcum1)
		Call Saveregistrysetting("graphcum2", MPCWizMain.graphcum2)

		Call Saveregistrysetting("ganttshowcurrentdateline", MPCWizMain.ganttshowcurrentdateline)
	'D3.10.24.28
		Call Saveregistrysetting("GraphUnits", GraphUnits)
		subid = "8"
		Call Saveregistrysetting("icriticaltasksred", MPCWizMain.icriticaltasksRed)
		Call Saveregistrysetting("iOverrideTitle", MPCWizMain.iOverrideTitle) '3.1.26.1 4/14/2020
		Call Saveregistrysetting("iBestFit", MPCWizMain.iSetBestFit) '3.5.8.16' 1-29-2021
	 '4/10/2022
		Call Saveregistrysetting("iShowBaseline", MPCWizMain.iShowBaseline)
		Call Saveregistrysetting("iAddProjectSummaryBars", MPCWizMain.iAddProjectSummaryBars)
		Call Saveregistrysetting("iShowLegend", MPCWizMain.iShowLegend)
		Call Saveregistrysetting("isdatesensitive", MPCWizMain.isDateSensitive)
		Call Saveregistrysetting("iShowNotesOnSchedule", iShowNotesOnSchedule)
		Call Saveregistrysetting("LinesPerPage", MPCWizMain.LinesPerPage)

		Call Saveregistrysetting("majortypestring", MPCWizMain.majortypestring)
		Call Saveregistrysetting("minortypestring", MPCWizMain.ptemplatename)
		Call Saveregistrysetting("ptemplatename", MPCWizMain.ptemplatename)
		Call Saveregistrysetting("OptionalConnector1", MPCWizMain.ganttoptionalconnector(1))
		Call Saveregistrysetting("OptionalConnector2", MPCWizMain.ganttoptionalconnector(2))
		Call Saveregistrysetting("OptionalConnector3", MPCWizMain.ganttoptionalconnector(3))
		Call Saveregistrysetting("OptionalConnector4", MPCWizMain.ganttoptionalconnector(4))
	' D3.7.15.56 to fix european page sizes
		Dim spagesizex As String = MPCWizMain.pagesizex
		Dim spageSizey As String = MPCWizMain.pagesizey
		' Decimal commas are turned into periods, so a size such as "8,5" is stored as "8.5"
		' whatever the regional settings are.
		spagesizex = Replace(spagesizex, ",", ".")
		spageSizey = Replace(spageSizey, ",", ".")
		' In custom-template mode the paper size and page dimensions keys are left as they were.
		If Not MPCWizMain.WhichMain = "customtemplate" Then
			Call Saveregistrysetting("papersizestring", MPCWizMain.papersizestring)
			Call Saveregistrysetting("pagesizex", spagesizex)
			Call Saveregistrysetting("pagesizey", spageSizey)
		End If
	'D3.4.13 /5.6.21  finallim color matching remove
		subid = "9"
	' D3.5.30.8 7/31/2021
		Call Saveregistrysetting("shrink", MPCWizMain.iReduceRows)
		Call Saveregistrysetting("shadetaskrowpercent", MPCWizMain.shadetaskrowpercent)
		Call Saveregistrysetting("stoplight1", MPCWizMain.ganttstoplight1)
		Call Saveregistrysetting("stoplight2", MPCWizMain.ganttstoplight2)
		Call Saveregistrysetting("stoplight3", MPCWizMain.ganttstoplight3)
		Call Saveregistrysetting("stoplight4", MPCWizMain.ganttstoplight4)
		Call Saveregistrysetting("stoplight5", MPCWizMain.ganttstoplight5)
		Call Saveregistrysetting("stoplighttype", MPCWizMain.Stoplighttype)
		Call Saveregistrysetting("showlegend", MPCWizMain.iShowLegend)
		Call Saveregistrysetting("showstoplightcomparecolumns", colormatched)
		Call Setcommonuniqueid(projectrefreshvariable)

		subid = "10"
		Call Saveregistrysetting("UseMatchingColors", MPCWizMain.UseMatchingColors)
		Call Saveregistrysetting("valuesetalignment", MPCWizMain.valuesetalignment) '6/8/2019 mpcwizmain
		Call Saveregistrysetting("WhichSymbologyToolbox", MPCWizMain.WhichSymbologyToolbox)
	'D3.10.14.22

		Exit Sub

	Catch ex As Exception
		Call Logerrormessage("E3", FctThisProcedure)
	End Try
End Sub
''' <summary>
''' Loads the template named in the registry into OBJMilestonesTemp. A coded template is tried first
''' and can short-circuit, and the built-in .mlq file in the system folder is the fallback.
''' </summary>
Public Sub LoadTemplate2()
	Dim sFileTemplate As String '3/29/2020
	Dim iReturnCode As Integer
    ' D3.20.24.23, 12/13/2022, copied from D3.20.19.9

	'4/30/2017 where I went through here to set a return code and exit the rtn if the template isn't there
	' it used to show a message that the template might be locked

	MPCWizMain.ptemplatename = Getregistrysetting("ptemplatename", "basicgantt") '3.7.20.16 finallim 6.8.2021
	If OBJMilestonesTemp Is Nothing Then
		Call GetMilestones()
	End If
' D3.20.23.26  This sub adds all the sub groups in a loop
	If BNeedToGetTemplate = False Then Exit Sub
	' Set before loading, so updatepic will re-render even if the load below fails.
	bNeedToUpdatePreview = True
	With OBJMilestonesTemp
		MPCWizMain.ptemplatename = FixedUpText(Getregistrysetting("ptemplatename", "basicgantt"))
		' Names under five characters fall back to "basicgantt"; for example, an empty registry
		' value gives length 0 and so "basicgantt".
		If Len(MPCWizMain.ptemplatename) < 5 Then
			MPCWizMain.ptemplatename = "basicgantt"
		End If
		' The registry flag is reset to 0 on every load, whatever
		' MPCCodedFunctions.IusingCustomCodedTemplate currently holds.
		Call Saveregistrysetting("IusingCustomCodedTemplate", 0)
		Dim sfolderold As String
		' The folder is joined directly to "msp\", so the stored value must end with a path
		' separator; "C:\m\" gives "C:\m\msp\basicgantt.mlq".
		sfolderold = Getregistrysetting("sysfolder", "milestones")
	' D3-20.15.7
		If MPCWizMain.ptemplatename = "codedsymbolsandbars" Or MPCWizMain.ptemplatename = "codedsymbolsandbars2" Then
			If MPCCodedFunctions.IusingCustomCodedTemplate = 1 Then
				sfileTemplate = Getregistrysetting("codedsymbolsandbarstemplate", "")
	' D3.7.2.8 2/8/2024  The version used in Project 8.7
			Else
				sFileTemplate = Trim(sfolderold & "msp\" & MPCWizMain.ptemplatename & ".mlq")
			End If
			' Paths of 10 characters or fewer are skipped, which covers an empty custom-template
			' registry value.
			If Len(sFileTemplate) > 10 Then
				Try
					iReturnCode = SmartStringToInt(OBJMilestonesTemp.LoadFileAsTemplateRC(sFileTemplate), 1)
					' A nonzero code means the coded template loaded, so the built-in load is
					' skipped. A zero code or an exception falls through to load the built-in file
					' of the same name.
					If iReturnCode <> 0 Then GoTo LoadRoughcopy
				Catch
					Call Logerrormessage("Unable to load a needed template: " & sFileTemplate, "loadtemplate2")
				End Try
			End If
		End If
		' The return text is converted with SmartStringToInt (second argument 1); a zero result is
		' logged as a failed load, and the template flag is still cleared afterwards.
		sFileTemplate = Trim(sfolderold & "msp\" & MPCWizMain.ptemplatename & ".mlq")
		Try
			iReturnCode = SmartStringToInt(OBJMilestonesTemp.LoadFileAsTemplateRC(sFileTemplate), 1)
			If iReturnCode = 0 Then
				Call Logerrormessage("Unable to load a needed template: " & sFileTemplate, "loadtemplate2")
			End If
		Catch
			Call Logerrormessage("Unable to load a needed template: " & sFileTemplate, "LoadTemplate2")
		End Try
LoadRoughcopy:
		' Cleared on success and on failure alike, so a failed load is not retried until the flag
		' is set again.
		BNeedToGetTemplate = False
	End With
End Sub
    ''' <summary>
    ''' Extension is passed without a dot. For example "emf" gives "40718253.emf" in the temp folder.
    ''' </summary>
    Public Function MakeTempFileName(ByRef Extension As String) As String
		' tihs should make a tempfile name in windows and leave it open, but I could not get that to work.
	Dim Afile As String, Fileny As String, i As Integer, l As Integer
    	Dim nfilenum As Integer
		' occurs in FormWizardchartTitle, FormWizardChartText, FormwizardCodedMain, additext
    ' D3.20.15.2
    	MakeTempFileName = ""
	' On any exception the function logs "E1" and returns the empty string it started with.
	Try
		fnname = "maketempfilename"
    	l = 0
    ' D3.3.9.5 2/1/2024
    	nfilenum = FreeFile()
Again5:
		Err.Clear()
    	' The name is the temp folder path followed by eight random digits, e.g.
    	' "...\Temp\40718253.emf".
    	Afile = IO.Path.GetTempPath()
		' Each digit comes from CShort(Rnd * 10), which can round up to 10. Str gives " 10", LTrim
		' gives "10", and Mid keeps only "1", so every character is a single digit.
		For i = 1 To 8
			Afile = Afile & Mid(LTrim(Str(CShort(Rnd * 10))), 1, 1)
		Next i
		Fileny = Trim(Afile) & "." & Extension
		' Opening for output creates the file empty, and it is closed again before returning, so
		' the caller receives an existing, empty file.
		FileOpen(nfilenum, Fileny, OpenMode.Output)
	' D3.3.9.10)
    	Debug.Print(Fileny)
		Err.Clear()
		If Err.Number > 0 Then
			GoTo Again5
		End If
    ' D3.3.9.4
	    FileClose(nfilenum)
	    MakeTempFileName = Fileny & "A"
	    MakeTempFileName = "A" & Fileny
	    ' The path is returned as built, without the "A" variants assigned just above.
	    MakeTempFileName = Fileny
	Catch ex As Exception
		Call Logerrormessage("E1", "maketempfilename")
	End Try
    End Function
	''' <summary>
	''' Returns the numeric field names for choosing a field, with "none" at index 0. It also sets
	''' numberfieldlistcountNoEnterprise and numberfieldlistcount for use elsewhere.
	''' </summary>
	Public Function GetNumberArrayList() As ArrayList
		Dim numberfieldlistax As Object
		Dim sfield As String
		Dim inumberfieldcount As Integer
		Const FctThisProcedure As String = "SetupNumberFields"
		' D3.20.12.0
		Dim Numberfieldlista As New ArrayList
		fnname = "setupnumberfields"
		Try
			numberfieldlistax = False
			Dim i As Integer
			For i = 1 To 20
				sfield = "number" & Trim(Str(i))
			Next i

			' The order here fixes each field's index. Enterprise fields always follow the
			' built-in ones, so their indices start at numberfieldlistcountNoEnterprise.
			Numberfieldlista.Add("none")
			Numberfieldlista.Add("Actual Cost")
			Numberfieldlista.Add("Actual Overtime Cost")
			Numberfieldlista.Add("Actual Overtime Work")
			Numberfieldlista.Add("ACWP")
			Numberfieldlista.Add("Baseline Cost")
			' Str puts a leading space before positive numbers and Trim removes it, giving names
			' such as "Baseline 1 Cost".
			For i = 1 To 10
				sfield = "Baseline " & Trim(Str(i)) & " Cost"
				Numberfieldlista.Add(sfield)
			Next i
			Numberfieldlista.Add("bcwp")
			Numberfieldlista.Add("bcws")
			Numberfieldlista.Add("Cost")
			For i = 1 To 10
				sfield = "Cost " & Trim(Str(i))
				Numberfieldlista.Add(sfield)
			Next i
			Numberfieldlista.Add("Cost Variance")
			Numberfieldlista.Add("CPI")
			Numberfieldlista.Add("CV")
			Numberfieldlista.Add("EAC")
			Numberfieldlista.Add("Fixed Cost")
			For i = 1 To 20
				sfield = "Number " & Trim(Str(i))
				Numberfieldlista.Add(sfield)
			Next i
			Numberfieldlista.Add("Remaining Cost")
			Numberfieldlista.Add("Remaining Overtime Cost")
			Numberfieldlista.Add("VAC")
			' The built-in part holds 57 entries counting "none": 6, then 10 baseline costs, 3
			' more, 10 costs, 5 more, 20 numbers and 3 more.
			inumberfieldcount = Numberfieldlista.Count
			If nEnterpriseCostFields > 0 Then
				' The enterprise name arrays are read from index 1 up to their counts, with cost
				' fields added before number fields.
				For i = 1 To nEnterpriseCostFields
					sfield = EnterpriseCostFieldNames(i)
					Numberfieldlista.Add(sfield)
				Next i
			End If
			numberfieldlistcountNoEnterprise = inumberfieldcount
			If nEnterpriseNumberFields > 0 Then
				For i = 1 To nEnterpriseNumberFields
					sfield = EnterpriseNumberFieldNames(i)
					Numberfieldlista.Add(sfield)
				Next i
			End If
			' D3.20.2.8)  This was off by one, because it adds an extra "none" in position 0
			numberfieldlistcount = Numberfieldlista.Count
		Catch ex As Exception
			' After an error the partial list is still returned, and any counter not yet reached
			' keeps its previous value.
			Call Logerrormessage("E1", FctThisProcedure)
		End Try
		Return Numberfieldlista
	End Function
	''' <summary>
	''' Builds a fixed list of 92 date field names with "none" at index 0. Each numbered group holds
	''' 1 to 10.
	''' </summary>
	Public Function GetDatearrayList() As ArrayList
		' gets all the date names of project, not including schedule variable names
		' D3.20.12.0
		Dim sValueName As String
		Dim Datefieldlista As New ArrayList
		Datefieldlista.Add("none")
		Datefieldlista.Add("Actual  Finish")
		Datefieldlista.Add("Actual  Start")
		Datefieldlista.Add("Baseline Start")
		For j = 1 To 10
			' Concatenating an Integer with & adds no leading space, so the names read "Baseline 1
			' Start" and so on.
			Dim sbaseline As String = "Baseline " & j
			sValueName = sbaseline & " Start"
			Datefieldlista.Add(sValueName)
		Next j
		Datefieldlista.Add("Baseline Finish")
		For j = 1 To 10
			Dim sbaseline As String = "Baseline " & j
			sValueName = sbaseline & " Finish"
			Datefieldlista.Add(sValueName)
		Next j
		Datefieldlista.Add("Baseline Deliverable Finish")
		Datefieldlista.Add("Baseline Deliverable Start")
		For j = 1 To 10
			Dim sbaseline As String = "Baseline " & j
			sValueName = sbaseline & " Deliverable Finish"
			Datefieldlista.Add(sValueName)
		Next j
		For j = 1 To 10
			Dim sbaseline As String = "Baseline " & j
			sValueName = sbaseline & " Deliverable Start"
			Datefieldlista.Add(sValueName)
		Next j

		Datefieldlista.Add("Constraint Date")
		Datefieldlista.Add("Created")
		For i = 1 To 10
			sValueName = "Date " & i
			Datefieldlista.Add(sValueName)
		Next i
		Datefieldlista.Add("Deadline")
		Datefieldlista.Add("Deliverable Finish")
		Datefieldlista.Add("Deliverable Start")
		Datefieldlista.Add("Early Finish")
		Datefieldlista.Add("Early Start")
		Datefieldlista.Add("Finish")
		For i = 1 To 10
			sValueName = "Finish " & i
			Datefieldlista.Add(sValueName)
		Next i
		Datefieldlista.Add("Late Finish")
		Datefieldlista.Add("Late Start")
		Datefieldlista.Add("Preleveled Finish")
		Datefieldlista.Add("Preleveled Start")
		Datefieldlista.Add("Resume")
		Datefieldlista.Add("Start")
		For i = 1 To 10
			sValueName = "Start " & i
			Datefieldlista.Add(sValueName)
		Next i
		Datefieldlista.Add("Stop")
		Return Datefieldlista
	End Function
	''' <summary>
	''' Builds the 45 value-set field names with "none" at index 0.
	''' </summary>
	Public Function GetValueSetArrayList() As ArrayList
		Dim j As Integer
		Dim sValueName As String
	' D3.20.12.0
		Dim ValueSetFieldlista As New ArrayList
		ValueSetFieldlista.Add("none")
		ValueSetFieldlista.Add("Actual Cost")
		ValueSetFieldlista.Add("Actual Fixed Cost")
		ValueSetFieldlista.Add("Actual Overtime Work")
		ValueSetFieldlista.Add("Actual Work")
		ValueSetFieldlista.Add("ACWP")
		ValueSetFieldlista.Add("Baseline Cost")
		For j = 1 To 10
			' CStr adds no space, so these names read "Baseline1 Cost" and "Baseline1 Work",
			' unlike the spaced names built in GetNumberArrayList.
			sValueName = "Baseline" & CStr(j) & " Cost"
			ValueSetFieldlista.Add(sValueName)
		Next j
		ValueSetFieldlista.Add("Baseline Work")
		For j = 1 To 10
			sValueName = "Baseline" & CStr(j) & " Work"
			ValueSetFieldlista.Add(sValueName)
		Next j
		ValueSetFieldlista.Add("BCWP")
		ValueSetFieldlista.Add("BCWS")
		ValueSetFieldlista.Add("Cost")
		ValueSetFieldlista.Add("CPI")
		ValueSetFieldlista.Add("Cumulative Cost")
		ValueSetFieldlista.Add("Cumulative Percent Complete")
		ValueSetFieldlista.Add("Cumulative Work")
		ValueSetFieldlista.Add("CV")
		ValueSetFieldlista.Add("CVP")
		ValueSetFieldlista.Add("Fixed Cost")
		ValueSetFieldlista.Add("Overallocation")
		ValueSetFieldlista.Add("Overtime Work")
		ValueSetFieldlista.Add("Percent Complete")
		ValueSetFieldlista.Add("SPI")
		ValueSetFieldlista.Add("SV")
		ValueSetFieldlista.Add("SVP")
		ValueSetFieldlista.Add("Work")
		Return ValueSetFieldlista
	End Function

End Module
