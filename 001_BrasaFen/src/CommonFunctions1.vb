Imports MSProject = Microsoft.Office.Interop.MSProject

''' <summary>
''' The engine's copy of the add-in's shared helpers (CommonFunctions1) over the same settings
''' store, with the status window and the row and task globals that the chart routines share.
''' </summary>
Module CommonFunctions1

    Public ObjProject As MSProject.Project
    Public bDebugging As Boolean
    Public iShowNotesOnSchedule As Integer

    ''' <summary>
    ''' The status window shown while a chart is built or refreshed.
    ''' </summary>
    Public formstatusformx As New FormStatusform

    Public currenttask As Integer
    Public currentrow As Integer
    Public TS As MSProject.Task
    Public NTotalTasksImported As Integer
    Public bSetupTheColumns As Boolean
    Public bNeedToSortSymbols As Boolean
    Public bnotesok As Boolean
    Public IUseCustomCodedSymbolsAndBarsTemplate As Integer
    Public iShowTaskShading As Integer
    Public columnfontsize As Integer
    Public columncharsleft1, columncharsleft2, columncharsleft3, columncharsleft4, columncharsleft5 As Integer
    Public columncharsright1, columncharsright2, columncharsright3, columncharsright4, columncharsright5 As Integer
    Public TempStartSymText1, TempStartSymtext2, TempStartSymtext3 As String
    Public TempFinishSymtext1, TempFinishSymtext2, TempFinishSymtext3 As String
    Public projectstatusdate As String
    Public CustomTaskLinksShown As Integer
    Public LegendHeight As Double
    Public hyperlinkstring As String
    Public nextleftcolumn As Integer
    Public CostStoplightcolumn As Integer
    Public BGetTaskValueDateValid As Boolean
    Public bSummary As Boolean
    Public numberofindicators As Integer
    Public ganttaddstoplightcolumn As Integer

    ''' <summary>
    ''' Column format codes, as the add-in's SetColumnProperties writes them.
    ''' </summary>
    Public Const FORMATTEXT As Integer = 2
    Public Const FORMATCOST As Integer = 3
    Public Const FORMATPERCENT As Integer = 5

    Public Sub Saveregistrysetting(ByRef keyname As String, ByRef valtosave As String)

        Try
            If valtosave IsNot Nothing Then
                SaveSetting("milestones", "milespc", LCase(keyname), valtosave)

            Else
                ' Nothing is stored as an empty string. Save failures are ignored.
                SaveSetting("milestones", "milespc", LCase(keyname), "")

            End If
        Catch ex As Exception
        End Try


    End Sub

    Public Function Smartstringtodouble(ByVal instringx As String) As Double
        'use this to 'smartly' get numbers out of text string like 3 days and return a double
        Try

            Dim nindex As Integer
            Dim instring As String

            Dim theseparator As String = Getnumberdecimalseparator()

            fnname = "smartstringtodouble"

            instring = instringx
            ' Only the first "." is considered. With no dot, trailing text is dropped until the
            ' rest is numeric, so "3 days" gives 3.
            nindex = InStr(instringx, ".")

            If nindex = 0 Then
                'drop trailing text such as a unit
                Do While Len(instring) > 0 AndAlso Not IsNumeric(instring)
                    instring = Microsoft.VisualBasic.Left(instring, Len(instring) - 1)
                Loop

            Else
                nindex = InStr(instringx, ".")

                'Use numberdecimalseparator for locale respect
                If nindex = Len(instringx) Then
                    instring = Microsoft.VisualBasic.Left(instring, nindex - 1)
                Else
                    ' Keeps at most two digits after the dot and cuts the rest without rounding.
                    ' "3.14159 days" becomes "3.14", "2.999" becomes 2.99, and "3.5 days" becomes
                    ' "3.5 ", which converts to 3.5.
                    If nindex + 2 < Len(instringx) Then
                        instring = Microsoft.VisualBasic.Left(instring, nindex + 2)

                    End If
                End If


                ' CDbl parses with the current culture, so the dot is swapped for that culture's
                ' separator. Where the comma is the separator, "3.5" becomes "3,5".
                instring = Replace(instring, ".", theseparator)
            End If

            Smartstringtodouble = CDbl((instring))

        Catch ex As Exception
            Logerrormessage("SmartStringtoDouble Function caught an error converting: " & instringx, "smartstringtodouble")

            ' A failure result of -1 cannot be told apart from a real -1 in the text.
            Smartstringtodouble = -1

        End Try


    End Function

    ''' <summary>
    ''' Extension is passed without a dot. For example "emf" gives "%TEMP%\40718253.emf".
    ''' </summary>
    Public Function MakeTempFileName(ByRef Extension As String) As String
		' tihs should make a tempfile name in windows and leave it open, but I could not get that to work.
	Dim Afile As String, Fileny As String, i As Integer, l As Integer
    	Dim nfilenum As Integer
		' occurs in FormWizardchartTitle, FormWizardChartText, FormwizardCodedMain, additext
    ' D3.20.15.2
    	MakeTempFileName = ""
	Try
		fnname = "maketempfilename"
    	l = 0
    ' D3.3.9.5 2/1/2024
    	nfilenum = FreeFile()
Again5:
		Err.Clear()
    	Afile = IO.Path.GetTempPath()
		For i = 1 To 8
			' CShort rounds, so Rnd * 10 gives 0 to 10. Mid keeps only the first character, so 10
			' becomes "1".
			Afile = Afile & Mid(LTrim(Str(CShort(Rnd * 10))), 1, 1)
		Next i
		Fileny = Trim(Afile) & "." & Extension
		' Opening for Output and closing again leaves an empty file, so the name exists on disk
		' when it is returned.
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
	    ' This last assignment decides the result. The function returns an empty string if any
	    ' step throws.
	    MakeTempFileName = Fileny
	Catch ex As Exception
		Call Logerrormessage("E1", "maketempfilename")
	End Try
    End Function

    Sub MoveTheForm(formname As System.Windows.Forms.Form)
        Dim useleft
        Dim usetop
        useleft = Getregistrysettinginteger("ProjectLeftPos", 100)
        usetop = Getregistrysettinginteger("ProjectTopPos", 100)
        ' Stored positions of -100 or less are ignored and the form stays where it is. With
        ' nothing stored, the default 100,100 is used.
        If useleft > -100 And usetop > -100 Then
            ' The +200 offset is undone by the Left/Top assignments below, so the form ends at
            ' useleft, usetop with its size kept.
            formname.SetBounds(useleft + 200, usetop + 200, formname.Width, formname.Height)
            formname.Left = useleft
            formname.Top = usetop
        End If
    End Sub

    ''' <summary>
    ''' Shows the progress text in the status window and lets it repaint.
    ''' </summary>
    Public Sub Refreshstatusform(ByVal msgstring As String, ByVal ObjMilestones As Object)
        Try
            formstatusformx.StatusField1.Text = msgstring
            formstatusformx.Refresh()
            Application.DoEvents()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Puts the three message parts on the chart program's status line and in the status window.
    ''' </summary>
    Public Sub MilesSetStatusMessage(ByVal msg1 As String, ByVal msg2 As String, ByVal msg3 As String, ByVal ObjMilestones As Object)
        Try
            ObjMilestones.setstatusmessage(msg1 & msg2 & msg3)
        Catch ex As Exception
        End Try
        Refreshstatusform(msg1 & msg2 & msg3, ObjMilestones)
    End Sub

    ''' <summary>
    ''' A task's value for a named field, as Project shows it in text ("none", an empty name or a
    ''' name Project does not know gives ""). While assignment data is read, the value comes from
    ''' the task's assignment instead.
    ''' </summary>
    Public Function GetTaskValue(ByVal tsk As MSProject.Task, ByRef whichvalue As String, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object) As String
        Dim FieldId As Long
        GetTaskValue = ""
        If bGettingAssignmentData Then
            GetTaskValue = GetTaskValueAssignmentData(tsk, whichvalue, ObjProject, ObjMilestones)
            Exit Function
        End If
        Try
            If tsk Is Nothing Then Exit Try
            If Len(whichvalue) < 1 Or LCase(whichvalue) = "none" Then Exit Try
            FieldId = ObjProject.Application.FieldNameToFieldConstant(FixedUpText(whichvalue), MSProject.PjFieldType.pjTask)
            GetTaskValue = tsk.GetField(FieldId)
        Catch ex As Exception
            Logerrormessage("E1 value:" & whichvalue, "GetTaskValue")
        End Try
    End Function

    ''' <summary>
    ''' The value of a named field on the task's assignment to the current resource (resourcename),
    ''' or the task's own value when it has no such assignment or the assignment lacks the field.
    ''' </summary>
    Public Function GetTaskValueAssignmentData(ByVal tsk As MSProject.Task, ByRef whichvalue As String, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object) As String
        Dim objAssignment As MSProject.Assignment
        Dim FieldId As Long
        GetTaskValueAssignmentData = ""
        Try
            For Each objAssignment In tsk.Assignments
                If objAssignment.ResourceName = resourcename Then
                    GetTaskValueAssignmentData = CStr(CallByName(objAssignment, FixedUpText(whichvalue), CallType.Get))
                    Exit Function
                End If
            Next
        Catch ex As Exception
        End Try
        Try
            If Len(whichvalue) < 1 Or LCase(whichvalue) = "none" Then Exit Try
            FieldId = ObjProject.Application.FieldNameToFieldConstant(FixedUpText(whichvalue), MSProject.PjFieldType.pjTask)
            GetTaskValueAssignmentData = tsk.GetField(FieldId)
        Catch ex As Exception
            Logerrormessage("E1 value:" & whichvalue, "GetTaskValueAssignmentData")
        End Try
    End Function

    ''' <summary>
    ''' Opens a listed Project file and returns its project, as GetObject does for a file name.
    ''' A file that cannot be opened throws to the caller.
    ''' </summary>
    Public Function GetObjectForNamedFile(ByVal ObjMilestones As Object, ByVal filename As String) As MSProject.Project
        GetObjectForNamedFile = GetObject(filename)
    End Function

    ''' <summary>
    ''' Records whether the chart as loaded shows the task links (CustomTaskLinksShown 1 or 0), so a
    ''' custom template keeps its choice after the rows are rebuilt.
    ''' </summary>
    Public Sub GetCustomTaskLinksShown(ByVal ObjMilestones As Object)
        CustomTaskLinksShown = 0
        Try
            If LCase(ObjMilestones.GetShowLinks()) = "on" Then CustomTaskLinksShown = 1
        Catch ex As Exception
            Logerrormessage("E1", "GetCustomTaskLinksShown")
        End Try
    End Sub

End Module
