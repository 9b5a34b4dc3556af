Imports System.Runtime.InteropServices

Partial Module MPCWizFns

    ''' <summary>
    '''  The symbologyindex function returns the number of the index into the defined symbology array for the symbol belonging to the string passed.
    ''' vb6 name: MPCMain.Symbologyindex
    ''' </summary>
    ''' <remarks>converted May 2019</remarks>
    ''' <param name="symbologystring">The string for which we want the index</param>
    ''' <returns>integer result</returns>
    Public Function Symbologyindex(ByVal symbologystring As String) As Integer
        ' Input is matched after lowercasing and removing spaces, so "Bar: S+F" matches "bar:s+f".
        symbologystring = LCase(Replace(symbologystring, " ", ""))
        ' Any name that is not listed falls back to 1, the same as "milestone:finish".
        Dim tempint As Integer = 1
        FNname = "symbologyindex"
        Select Case symbologystring
            Case "milestone:finish"
                tempint = 1
            Case "milestone:start"
                tempint = 2
            Case "milestone:startandfinish"
                tempint = 3
            Case "milestones:s+fandbs+bf"
                tempint = 4
            Case "bar:s+f"
                tempint = 5
            Case "bar:bs+bf"
                tempint = 6
            Case "bar:fwithslip"
                tempint = 7
            Case "bars:s+fandbs+bf"
                tempint = 8
            Case "bar:s+fwithstatus"
                tempint = 9
            Case "bar:s+fwithslips"
                tempint = 10
            Case "bar:bs+bfwithslips"
                tempint = 11
        End Select
        Return tempint
    End Function

    '''<summary>
    ''' Return the legal tag format = Uniqueid =,datetype =,symboltext=,symboltext2=,symboltext3,.....,nickname=,
    ''' given symboltext, symboltext2, symboltext3, a note with the symbol information and the uniqueid, datetype, nickname string.
    ''' vb6 name: MPCMain.getsymboltagstring
    ''' </summary>
    '''<returns> Returns the legal tag format = Uniqueid =,datetype =,symboltext=,symboltext2=,symboltext3,.....,nickname=, </returns>
    Public Function GetSymbolTagString(ByVal uniqueidstring As String, ByVal datetype As String,
                                       ByVal SymbolTextfield As String, ByVal SymbolTextfield2 As String,
                                       ByVal SymbolTextfield3 As String, ByVal symbolnotefield As String) As String
        GetSymbolTagString = ""
        Dim temps As String
        Try
            ' Trim covers only the leading id and date type part. The spaces before the last two
            ' commas survive until FixedUpText strips every space. For example
            ' "12","Start","Cost", then "none" three times, with an empty nicknamestringfortag,
            ' gives "12,start,cost,,,,".
            temps = Trim(uniqueidstring & "," & datetype & ",") & Gettagvalue(SymbolTextfield) &
                         "," & Gettagvalue(SymbolTextfield2) & "," & Gettagvalue(SymbolTextfield3) & " ," & Gettagvalue(symbolnotefield) & " ," & nicknamestringfortag
            ' FixedUpText lowercases the whole tag, including the symbol text values, and removes
            ' all spaces. If any step throws, the result stays "".
            GetSymbolTagString = FixedUpText(temps)
        Catch ex As Exception
            temps = "E1"
            Logerrormessage(temps, "GetSymbolTagString")
        End Try
    End Function

    ''' <summary>
    ''' Given a Double number and an integer which is the type of number that is passed (1= Duration, 2 = Work).
    ''' This is the same as computedays but without the status bar update
    ''' and rounding is done so that 1.333 hours will display as 1.33 hours
    ''' returns the Double value properly formatted as a string with the d or h substituted for the units.
    ''' vb6 name: mpcmain.computedays3()
    ''' </summary>
    ''' <param name="valuein">Double value to be converted as a string</param>
    ''' <returns> If successful, the value in as a string otherwise the original value passed in as a string. </returns>
    Public Function ComputeDays3(ByRef valuein As Double, ByRef whichtype As Integer, ByRef returntype As Integer,
                                    ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project,
                                    ByVal ObjMilestones As Object) As String
        FNname = "ComputeDays3"
        ComputeDays3 = CStr(valuein)
        Dim temps As String
        Dim itemp As Integer
        '# of characters in obtained string
        Dim s() As String
        Dim olddur As Double
        Dim temps1 As String
        Dim conversionunits As Integer
        Try
            FNname = "ComputeDays3"
            ComputeDays3 = CStr(valuein)
            errortext = "Start"
            temps1 = " "
            ' The sign is removed before formatting and put back in front of the formatted text
            ' below.
            Dim tempvalue As Double = Math.Abs(valuein)
            defaultdurationunits = SmartStringToInt(CStr(ObjProject.DefaultDurationUnits), 0)
            defaultworkunits = CStr(ObjProject.DefaultWorkUnits)
            If whichtype = 1 Then
                conversionunits = defaultdurationunits
            Else
                ' The work units setting is held as text and converted to a number here.
                conversionunits = CShort(defaultworkunits)
            End If
            olddur = tempvalue
            ' Project durations are held in minutes, and DurationFormat takes minutes. The value
            ' is rounded to whole minutes first, for example 90.6 becomes 91.
            olddur = Math.Round(olddur, 0)
            Try
                ' If the units are 0, for example when the project value could not be read as a
                ' number, no formatting is done. The result is then " ", or "- " for a negative
                ' value.
                If conversionunits > 0 Then temps1 = ObjProject.Application.DurationFormat(olddur, conversionunits)
            Catch
                Logerrormessage("Error 2 durationdays: " & CStr(tempvalue) & " conversionunits: " & CStr(conversionunits), " ComputeDays3")
            End Try
            If valuein < 0 Then
                ComputeDays3 = "-" & temps1
            Else
                ComputeDays3 = temps1
            End If
            ' Any returntype other than 1 keeps only the number and drops the unit. For example
            ' "1.5 days" gives "1.5", "-2 days" gives "-2" and "3d" gives "3".
            If returntype <> 1 Then
                itemp = InStr(ComputeDays3, " d")
                If itemp > 0 Then
                    s = Split(ComputeDays3, " ")
                Else
                    itemp = InStr(ComputeDays3, " ")
                    If itemp > 0 Then
                        s = Split(ComputeDays3, " ")
                    Else
                        s = Split(ComputeDays3, "d")
                    End If
                End If
                ComputeDays3 = s(0)
            End If
        Catch ex As Exception
            ' On an error the result is whatever was last assigned, which is at least
            ' CStr(valuein).
            temps = "1"
            Logerrormessage(temps, "ComputeDays3")
        End Try
        errortext = "finish"
        FNname = "computedays3"
        errortext = "finish"
    End Function

    ''' <summary>
    ''' Return the legal tag format = Uniqueid =,datetype =,symboltext=,.....,nickname=,
    ''' given symboltext, a note with the symbol information and the uniqueid,datetype and nickname string.
    ''' This version is for optional second and third tags and won't create a tag if it is set to none.
    ''' vb6 name: MPCMain.getoptionalsymboltagstring
    ''' </summary>
    ''' <param name="uniqueidstring">Unique ID string for tags</param>
    ''' <param name="datetype">String for start or finish tag</param>
    ''' <param name="SymbolTextfield">first tag string to be added</param>
    ''' <returns>If successful, Returns the legal tag format with or without a second and third tag otherwise an empty string is returned.</returns>
    Public Function Getoptionalsymboltagstring(ByVal uniqueidstring As String, ByVal datetype As String, ByVal SymbolTextfield As String) As String
        Getoptionalsymboltagstring = ""
        Dim temps As String
        Try
            ' The exact text "none" gives "uniqueid,datetype" with no trailing comma. Any other
            ' value gives "12,finish,cost" for "12","Finish","Cost".
            If SymbolTextfield = "none" Then
                temps = Trim(uniqueidstring & "," & datetype)
                Getoptionalsymboltagstring = FixedUpText(temps)
            Else
                temps = Trim(uniqueidstring & "," & datetype & ",") & Gettagvalue(SymbolTextfield)
                Getoptionalsymboltagstring = FixedUpText(temps)
            End If
            Exit Function
        Catch ex As Exception
            temps = "E1"
            Logerrormessage(temps, "getoptionalsymboltagstring")
        End Try
    End Function


    ''' <summary>
    ''' The formatsymboltext function takes the symboltext or symboltext2 and the possibilities so 
    ''' that it is properly formatted.  It should handle the case where it may have been formatted
    ''' going back and forth through the wizard and shouldn't do anything to it if it has already been formatted.
    ''' vb6 name: MPCMain.FormatSymbolText
    ''' </summary>
    ''' <param name="SymbolText"> string.  Input symboltext value to be properly formatted.</param>
    ''' <param name="whichvalue"></param>
    ''' <returns>Returns the adjusted string sent in.</returns>
    ''' <remarks>converted May 2019</remarks>
    Public Function FormatSymbolText(ByRef SymbolText As String, ByRef whichvalue As String) As String
        FNname = "FormatSymbolText"
        FormatSymbolText = SymbolText
        Try
            ' whichvalue is ByRef, so the caller's variable is rewritten here to its lowercase,
            ' space-free form.
            whichvalue = FixedUpText(whichvalue)
            ' A value not listed below leaves SymbolText unchanged, and "none" blanks it.
            Select Case whichvalue
                Case "none"
                    FormatSymbolText = ""
                Case "svpercent", "sv%", "%workcomplete", "%complete", "percentcomplete", "percentworkcomplete", "cv%",
                         "cvpercent", "physical%complete", "physicalpercentcomplete"
                    'any type of percents
                    FormatSymbolText &= "%"
                    ' Collapsing "%%" keeps a second pass harmless, for example "45%" becomes
                    ' "45%%" and then "45%" again.
                    FormatSymbolText = Replace(FormatSymbolText, "%%", "%")
                Case "baselinecost", "acwp", "actualovertimecost", "actualcost", "baseline1cost", "baseline2cost",
                         "baseline3cost", "baseline4cost"
                    'any individual currency and date items
                    FormatSymbolText = FormatCurrencyxx(SymbolText)
                Case "baseline5cost", "baseline6cost", "baseline7cost", "baseline8cost", "baseline9cost",
                         "baseline10cost", "eac"
                    'any individual currency and date items
                    FormatSymbolText = FormatCurrencyxx(SymbolText)
                Case "bcwp", "bcws", "cost", "cost2", "cost3", "cost4", "cost5", "cost6", "cost7",
                         "cost8", "cost9", "cost10", "costvariance"
                    'any cost, whether current baseline or other baseline
                    FormatSymbolText = FormatCurrencyxx(SymbolText)
                Case "fixedcost", "fixed cost", "overtimecost", "remainingcost", "remainingovertimecost"
                    FormatSymbolText = FormatCurrencyxx(SymbolText)
            End Select
        Catch ex As Exception
            Dim temps As String = "E1"
            Logerrormessage(temps, "FormatSymbolText")
        End Try
    End Function

    ''' <summary>
    ''' Formats a String date to the current Culture's Short Date pattern
    ''' </summary>
    ''' <param name="ObjMilestones">If in Milestones MPX generator.</param>
    ''' <param name="datein">String to be formatted.</param>
    ''' <returns>String in the form of mm/dd/yyyy</returns>
    ''' <remarks>7/15/2018</remarks>
    Public Function FormatTheDateString(ByVal ObjMilestones As Object, ByVal datein As DateTime) As String
        FormatTheDateString = CStr(datein)
        Try
            ' The check runs on the text form of datein. The named "Short Date" format follows the
            ' current culture, not always mm/dd/yyyy.
            If SmarterIsDate(FormatTheDateString, ObjMilestones) = True Then
                FormatTheDateString = Format(datein, "Short Date")
            End If
        Catch ex As Exception
            Dim temps As String = "E1 - converting: " & CStr(datein) & "To date"
            Logerrormessage(temps, "FormatTheDateString")
        End Try
    End Function

    ''' <summary>
    ''' Formats a String date to the culture's Short Date pattern
    ''' </summary>
    ''' <param name="ObjMilestones">If in Milestones MPX generator.</param>
    ''' <param name="datein">String to be formatted.</param>
    ''' <returns>String in the form of mm/dd/yyyy</returns>
    ''' <remarks>6/6/2018</remarks>
    Public Function FormatTheDateString2(ByVal ObjMilestones As Object, ByVal datein As DateTime) As String
        FormatTheDateString2 = CStr(datein)
        Try
            If SmarterIsDate(FormatTheDateString2, ObjMilestones) = True Then
                FormatTheDateString2 = Format(FormatTheDateString2, "Short Date")
            End If
        Catch ex As Exception
            Dim temps As String = "E1 - converting: " & CStr(datein) & "To date"
            Logerrormessage(temps, "FormatTheDateString2")
        End Try
    End Function

    ''' <summary>
    ''' Formats a String date to the culture's Short Date pattern
    ''' </summary>
    ''' <param name="ObjMilestones">If in Milestones MPX generator.</param>
    ''' <param name="datein">String to be formatted.</param>
    ''' <returns>String in the form of mm/dd/yyyy</returns>
    ''' <remarks>6/6/2018</remarks>
    Public Function FormatTheDateStringShort(ByVal ObjMilestones As Object, ByVal datein As DateTime) As String
        FormatTheDateStringShort = CStr(datein)
        Try
            If SmarterIsDate(FormatTheDateStringShort, ObjMilestones) = True Then
                FormatTheDateStringShort = Format(FormatTheDateStringShort, "Short Date")
            End If
        Catch ex As Exception
            Dim temps As String = "E1 - converting: " & CStr(datein) & "To date"
            Logerrormessage(temps, "FormatTheDateStringShort")
        End Try
    End Function

    ''' <summary>
    '''  Gets the bdebugging flag from the registry and if True sets the global debugging flag.
    ''' vb6 name: MPCMain.startlog()
    ''' </summary>
    ''' <param name="ObjMilestones">Object that when true indicates that application is Milestones MPX Generator.</param>
    Public Sub Getdebuggingflag(ByVal ObjMilestones As Object)
        ' The flag is cleared first so that an earlier True does not carry over. bDebugMessages is
        ' only ever set here, never cleared.
        bDebugging = False
        Dim debuggingsetting As String
        debuggingsetting = Getregistrysetting("debugging", "false")
        ' The setting defaults to "false" when missing. LCase lets "True" or "TRUE" also turn
        ' debugging on.
        If LCase(debuggingsetting) = "true" Then
            Logthis("debugging", "getdebuggingflag", ObjMilestones)
            'global variable
            bDebugging = True
            bDebugMessages = True
        Else
            Logthis("not debugging", "getdebuggingflag", ObjMilestones)
        End If
    End Sub

    ''' <summary>
    ''' Function returns string that is all lower case without embedded blanks.
    ''' Vb6 name: FixedUpText
    ''' </summary>
    ''' <param name="instring">String to be returned lower case and with any embedded blanks removed</param>
    ''' <returns>instring as lower case with no embedded blanks.</returns>
    ''' <remarks>7/2/2012, updated 3/8/2019.</remarks>
    Public Function FixedUpText(ByRef instring As String) As String
        FNname = "FixedUpText"
        FixedUpText = instring
        Try
            FixedUpText = LCase(instring)
            ' Only spaces are removed. Tabs and other white space remain.
            FixedUpText = Replace(FixedUpText, " ", "")
            Exit Function
        Catch ex As Exception
            Logerrormessage("E1", "FixedUpText")
        End Try
    End Function

    ''' <summary>
    ''' Returns the string formatted if it is a number. The string is just returned as is if it is not a number.
    ''' </summary>
    ''' <param name="SymbolText">String to be formatted if it is a number.</param>
    ''' <returns>string as currency if it is a number.</returns>
    Public Function FormatCurrencyxx(ByRef SymbolText As String) As String
        FNname = "FormatCurrencyxx"
        FormatCurrencyxx = SymbolText
        Try
            ' Text that sorts before "0", such as empty text, "-5" or "$1,200.00", is returned
            ' unchanged, so an amount already formatted is not formatted twice.
            If SymbolText < "0" Then
            Else
                ' Non-numeric text such as "abc" makes FormatCurrency throw. The Catch logs it and
                ' the original text is returned.
                FormatCurrencyxx = FormatCurrency(SymbolText, 2)
            End If
        Catch
            Logerrormessage("E1", "FormatCurrencyxx")
        End Try
    End Function

    ''' <summary>
    '''  Returns a string with no leading or trailing spaces but in the format of "value = info," if the info is not none.
    ''' vb6 name: MPCMain.gettagvalue
    ''' </summary>
    ''' <param name="whichtype"></param>
    ''' <returns>If successful string with no leading or trailing blanks and in the form of: name="value" , with a terminating comma.</returns>
    Public Function Gettagvalue(ByRef whichtype As String) As String
        FNname = "gettagvalue"
        ' Empty text and "none" both give "", so an unused field still leaves its comma in the tag
        ' and the later fields keep their positions.
        If whichtype < " " Or whichtype = "none" Then
            Gettagvalue = ""
        Else
            Gettagvalue = whichtype
        End If
    End Function

    ''' <summary>
    ''' returns the text identifying the name of the page size if it is one or else Custom (3/13/2012).
    ''' vb6 name: Getpagedimensionsfromsize
    ''' </summary>
    ''' <param name="pagesizex"></param>
    ''' <param name="pagesizey"></param>
    ''' <returns>IF successful ruturns a processed string as listed else "Custom"</returns>
    ''' <remarks>converted 3/24/2019</remarks>
    Public Function Getpagedimensionsfromsize(ByVal pagesizex As Double, ByVal pagesizey As Double) As String
        Getpagedimensionsfromsize = "Custom"
        FNname = "getpagedimensionsfromsize"
        ' Both sizes must match exactly as Doubles. A near value such as 8.268 for 8.27, or the
        ' sizes given the other way round, gives "Custom".
        Select Case pagesizex
            Case 11
                If pagesizey = 8.5 Then Getpagedimensionsfromsize = "Letter Size(11 by 8.5 in)"
            Case 14
                If pagesizey = 8.5 Then Getpagedimensionsfromsize = "Legal Size(14 by 8.5 in)"
            Case 17
                If pagesizey = 11 Then Getpagedimensionsfromsize = "Ansi B(17 by 11 in)"
            Case 22
                If pagesizey = 17 Then Getpagedimensionsfromsize = "Ansi C(22 by 17 in)"
            Case 34
                If pagesizey = 22 Then Getpagedimensionsfromsize = "Ansi D(34 by 22 in)"
            Case 44
                If pagesizey = 34 Then Getpagedimensionsfromsize = "Ansi E(44 by 34 in)"
            Case 11.69
                If pagesizey = 8.27 Then Getpagedimensionsfromsize = "A4(29.7 by 21 cm)"
            Case 16.53
                If pagesizey = 11.69 Then Getpagedimensionsfromsize = "A3(42 by 29.7 cm)"
            Case 23.38
                If pagesizey = 16.53 Then Getpagedimensionsfromsize = "A2(59.4 by 42 cm)"
            Case 33.11
                If pagesizey = 23.38 Then Getpagedimensionsfromsize = "A1(84.1 by 59.4 cm)"
            Case 46.46
                If pagesizey = 33.11 Then Getpagedimensionsfromsize = "A0(118 by 84.1 cm)"
            Case 10.75
                If pagesizey = 7.25 Then Getpagedimensionsfromsize = "Executive Size(10.75 by 7.25 in)"
        End Select
    End Function

    ''' <summary>
    ''' A nice task that waits though it genuinely is useless except for debugging.
    ''' vb6 name: MPCMain.waitloop()
    ''' </summary>
    ''' <param name="howlong">wait time in units of 200 milliseconds; values below 0 or above 10 become 5</param>
    ''' <remarks>7/13/2009, Updated 5/24/2019</remarks>
    Public Sub Waitloop(ByVal howlong As Integer)
        FNname = "waitloop"
        ' The range 0 to 10 maps to 0 to 2000 ms, for example 3 gives 600 ms. Out-of-range values
        ' give 1000 ms, and 0 skips Sleep.
        If howlong < 0 Or howlong > 10 Then howlong = 5
        howlong *= 200
        If howlong > 0 Then System.Threading.Thread.Sleep(howlong)
    End Sub

    ''' <summary>
    '''  Writes out a SPI percent complete bar based on spibar. It then updates the taskscolected to include it if done from the import wizard rather than
    '''  from the import button (see Handles SPIPercentCompleteBar.Click)
    ''' vb6 Name: MPCMain.putoutSPIPercentcompletebar()
    ''' </summary>
    ''' <param name="tsk">project task</param>
    ''' <param name="taskno">task number</param>
    ''' <param name="ObjProject">project being used.</param>
    ''' <remarks>converted 8/3/2019</remarks>
    Public Sub PutOutSpiPercentageBar(ByRef tsk As Microsoft.Office.Interop.MSProject.Task, ByRef taskno As Integer,
                                                    ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project,
                                                    ByVal ObjMilestones As Object)
        'writes out a SPI percent complete bar based on spibar 
        Dim spidouble As Double
        ' Refresh failures, including a missing ObjMilestones, are deliberately ignored so that
        ' the bar is still written.
        Try
            ObjMilestones.refreshtask(taskno)
        Catch
        End Try
        FNname = "PutOutSPIPercentageBar"
        Logthis("1", "PutOutSPIPercentageBar", ObjMilestones)
        errortext = "start, taskno: " & taskno
        ' Only the exact text "date" takes the date path. Any other type reads the field named by
        ' spibarstring as a number.
        If spibartype = "date" Then
            PutOutSpiPercentageBarDate(tsk, taskno, ObjProject, ObjMilestones)
        Else
            spidouble = Smartstringtodouble(GetTaskValue(tsk, spibarstring, ObjProject, ObjMilestones))
            SetSpi(taskno, spidouble, ObjProject, ObjMilestones)
        End If
        ' The imported count goes up on both the date path and the value path.
        NTotalTasksImported = NTotalTasksImported + 1
        errortext = "finish"
    End Sub

End Module
