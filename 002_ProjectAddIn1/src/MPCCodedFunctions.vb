Option Explicit On
Imports System.Math
Imports System.Drawing
Module MPCCodedFunctions

    ' Coded milestones settings
    Public dbCodedRowNumber As Integer
    Public dbcodedSymbology As String
    Public dbCodedToolbox As Integer
    Public dbCodedColor As Integer
    Public dbCodedcode As String
    Public TitleFieldForCodedSymbolsAndBars As String
    Public bCodedInitialized As Boolean
    Public dbCodedTitle As String
    ''' <summary>
    ''' Each entry is a 32-bit ARGB value that GetTitles turns into a Color; the loops here use
    ''' slots from 1 up, never slot 0.
    ''' </summary>
    Public codedcolor(100) As Integer
    ''' <summary>
    ''' Count of active codes that IsCodeOnCodeList and GetTitles loop up to; CurrentCodesGetSet
    ''' sets it to 30 on save and, on load, to the count stored in the last key it reads.
    ''' </summary>
    Public numberofcodedcodes As Integer
    Public codedtitle(100) As String
    Public codedcode(100) As String
    Public codedsymbology(100) As String
    Public IusingCustomCodedTemplate As Integer
    Public Toolbox_Row As Integer
    Public codedsymbolsandbarsRowNumber As String
    Public codedmilestonesrow(100) As Integer
    Public codedtoolboxrow(100) As Integer
    Public numberofcodes As Integer
    Public codedsymbolsandbarsSymbology As String
    Public codedsymbolsandbarsToolbox As String
    Public codedsymbolsandbarsStatusField As String
    Public codedsavedsets As String
    Public codedsymbolsShowBar As Integer
    Public codedsymbolscolumnheading As String
    Public codedformname As String
    Public codedsymbolsDropDown2 As String
    Public codedsymbolsDropDown3 As String
    Public codedsymbolsDropDown4 As String
    Public codedsymbolsDropDown5 As String
    Public codedsymbolsDropDown6 As String
    Public codedsymbolsCheckbox1 As Integer
    Public codedsymbolsDropDown7 As String
    Public codedpresentationtimelinestartdate As String
    Public codedpresentationtimelinefinishdate As String
    Public codedpresentationtimelineSymbologyTypeField As String
    Public codedpresentationtimelineSymbolTextField As String
    Public codedpresentationtimelineCodeField As String
    Public codedpresentationtimelinemilestonesperrow As Integer
    Public CodeFieldforDynamicRollup As String
    Public CompareCodeLength As Integer
    'Coded code list storage
    Public codelist(100) As String ' Array to store codes for use to check if milestone is on code list
    Public codelistrow(100) As Integer  '0 = tasklist
    Public codelistsymbology(100) As Integer
    Public codelisttoolboxrow(100) As Integer
    ''' <summary>
    ''' Also serves as the loop counter inside IsCodeOnCodeList, so every call to that function
    ''' overwrites it.
    ''' </summary>
    Public Ncount As Integer ' Number of items in code array
    '___________________________________________________________________________________________
    Public Function IsCodeOnCodeList(ByVal codein As String) As Boolean
        ' Check if an input code is on the code list and return whether or not it is
        IsCodeOnCodeList = False
        ' Linear scan of codelist slots 1 to numberofcodedcodes with a plain string match. Because
        ' the counter is the module-level Ncount, after the call it holds the matching index, or
        ' numberofcodedcodes + 1 when nothing matched.
        For Ncount = 1 To numberofcodedcodes
            If codein = codelist(Ncount) Then
                IsCodeOnCodeList = True
                Exit For
            End If
        Next Ncount
    End Function
    Public Sub GetTitles()
        'Getting this setting as it is not saved in Coded code settings
        fnname = "GetTitles"
        Dim I As Integer

        For I = 1 To numberofcodedcodes
            ' Color.FromArgb reads the integer as packed alpha, red, green and blue bytes, so a
            ' stored 0 gives fully transparent black.
            Tasknamecolor(I) = Color.FromArgb(codedcolor(I))
            ' Codes and titles are lowercased and trimmed before they are copied, e.g. " ABC "
            ' becomes "abc".
            Tasknamecodelist(I) = Trim$(LCase$(codedcode(I))) ' 6/6/09
            Tasknamelist(I) = Trim$(LCase$(codedtitle(I))) ' 6/6/09
        Next I
    End Sub
    Public Sub SaveAllCodeSettingsToRegistry()
        ' Save all codes info
        Try

            ' Writes slots 1 to 30 of each array under its own numbered key, such as codedcode1 to
            ' codedcode30, with integers passed through CStr; slots above 30 are not written.
            Dim countner As Integer

            'change to ALL code data 8/28/15

            For countner = 1 To 30
                tempstring = "codedcode" & countner
                Saveregistrysetting(tempstring, codedcode(countner))
            Next
            For countner = 1 To 30
                tempstring = "codedtitle" & countner
                Saveregistrysetting(tempstring, codedtitle(countner))
            Next
            For countner = 1 To 30
                tempstring = "codedsymbology" & countner
                Saveregistrysetting(tempstring, codedsymbology(countner))
            Next
            For countner = 1 To 30
                tempstring = "codedtoolbox" & countner
                Saveregistrysetting(tempstring, CStr(codedtoolboxrow(countner)))
            Next
            For countner = 1 To 30
                tempstring = "codedcolor" & countner
                Saveregistrysetting(tempstring, CStr(codedcolor(countner)))
            Next
        Catch ex As Exception
            ' An error stops the remaining writes, and keys already written keep their new values.
            Logerrormessage("E1", "savecodedselect2codesettings")
        End Try
    End Sub

    Public Sub Deletefilter(ByVal currentfilter As String)
        Dim I As Integer
        Dim X As Integer
        Dim Y As Integer
        Dim Z As String

        For I = 1 To 49
            If ListOfCodedSets(I) = currentfilter Then
                Y = I
                Exit For
            End If
        Next I
        If I > 49 Then Exit Sub

        ' Later names move up one slot to close the gap and slot 49 is blanked, e.g. deleting "Set
        ' 2" from "Set 1","Set 2","Mine" leaves "Set 1","Mine","".
        If Y < 49 Then
            For X = Y To 48
                ListOfCodedSets(X) = ListOfCodedSets(X + 1)
            Next X
            ListOfCodedSets(49) = ""
        Else
            ListOfCodedSets(Y) = ""
        End If

        ' The first name shorter than two characters marks the end of the list. X includes that
        ' blank slot, so the saved value ends with a comma, e.g. "Set 1,Mine,". If no slot is
        ' blank, nothing is saved.
        For I = 1 To 49
            If Len(ListOfCodedSets(I)) < 2 Then
                X = I
                Exit For
            End If
        Next I
        If I > 49 Then Exit Sub

        Z = ListOfCodedSets(1)
        ' When slot 1 is blank, meaning the list is now empty, the registry value is left as it
        ' was.
        If X < 2 Then Exit Sub
        For I = 2 To X
            Z = Z & "," & ListOfCodedSets(I)
        Next I
        Saveregistrysetting("codedsavedsets", Z)
    End Sub
    '______________________________________________________________________________________________________________
    Public Sub FilterGetSetGet(ByVal getset As Integer, ByVal currentfilter As String)
        Dim temp As String
        ' Sized to hold the 150 packed values of the save branch; in the load branch Split
        ' replaces it with an array of exactly the stored length.
        Dim setting(190) As String
        Dim tasklistpointer As Integer
        Dim tempstring As String
        Dim Ndata As Integer
        Dim tempint As Integer
        fnname = "Filtergetsetget"
        Logthis("1", "FilterGetSetGet")
        Try

            Select Case getset
                Case 1  'get --> set the working settings
                    ' The registry value is named after the set itself. The " " default splits
                    ' into a single item with UBound 0, so a missing set is treated as a bad set.
                    temp = Getregistrysetting(currentfilter, " ") 'get all the setting in one string with commas between elements
                    setting = Split(temp, ",")  'turn into array
                    ' UBound is one less than the number of items. With fewer than 11 items
                    ' nothing is loaded; with more than 121 items each field gets 30 slots,
                    ' otherwise 15. A value written by the save branch has 150 items plus an empty
                    ' one after the final comma, so its UBound is 150 and 30 slots are read.
                    Ndata = UBound(setting)
                    'new reg entry 8/28/2018
                    If Ndata < 10 Then

                        GoTo BadSet
                    ElseIf Ndata > 120 Then
                        tasklistpointer = 29
                    Else
                        tasklistpointer = 14
                    End If
                    ' The value holds five consecutive blocks of tasklistpointer + 1 items: codes,
                    ' titles, symbology, colors and toolbox rows. With 30 per block, colors come
                    ' from items 90 to 119 and toolbox rows from items 120 to 149; with 15 per
                    ' block, those two blocks start at items 45 and 60. An item list shorter than
                    ' the chosen layout raises an index error, which the Catch logs after the
                    ' earlier slots are already filled.
                    For tempint = 0 To tasklistpointer ''190 Task format settings
                        codedcode(tempint + 1) = LTrim$(setting(tempint))

                    Next
                    For tempint = 0 To tasklistpointer ''190 Task format settings

                        codedtitle(tempint + 1) = LTrim$(setting(tasklistpointer + 1 + tempint))

                    Next
                    For tempint = 0 To tasklistpointer ''190 Task format settings

                        codedsymbology(tempint + 1) = LTrim$(setting(tasklistpointer + 1 + tasklistpointer + 1 + tempint))

                    Next
                    For tempint = 0 To tasklistpointer '190 Task format settings

                        codedcolor(tempint + 1) = SmartStringToInt(setting(tasklistpointer + 1 + tasklistpointer + 1 + tasklistpointer + 1 + tempint), 0) 'Tasknamecolor has color names (don't have them here yet)

                    Next
                    For tempint = 0 To tasklistpointer '190 Task format settings

                        codedtoolboxrow(tempint + 1) = SmartStringToInt(setting(tasklistpointer + 1 + tasklistpointer + 1 + tasklistpointer + 1 + tasklistpointer + 1 + tempint), 1)
                    Next
                Case 2  ' update the setting for current filter
                    ' Adds the set name to the saved-set list before the set's contents are
                    ' written.
                    Call Updatefilterlist(currentfilter)
                    tasklistpointer = 29
                    ' Always packs 30 slots per field, in the same block order the load branch
                    ' reads; integer colors and rows become strings when assigned.
                    For tempint = 0 To tasklistpointer
                        setting(tempint) = codedcode(tempint + 1) ' Task format codedcode settings
                    Next
                    For tempint = 0 To tasklistpointer
                        setting(tempint + 30) = codedtitle(tempint + 1) 'Tasknamelist settings
                    Next
                    For tempint = 0 To tasklistpointer
                        setting(tempint + 60) = codedsymbology(tempint + 1) 'Tasknamesymbology settings
                    Next
                    For tempint = 0 To tasklistpointer
                        setting(tempint + 90) = codedcolor(tempint + 1) 'Tasknamecolor settings
                    Next
                    For tempint = 0 To tasklistpointer
                        setting(tempint + 120) = codedtoolboxrow(tempint + 1) 'Toolbox row settings
                    Next
                    tempstring = ""
                    ' Each of the 150 items is followed by a comma, including the last one.
                    For tempint = 0 To 149

                        tempstring = tempstring & setting(tempint) & ","
                    Next
                    Saveregistrysetting(currentfilter, tempstring)
            End Select
        Catch ex As Exception
            Logerrormessage("E1", "FilterGetSet")
        End Try
' Reached after either branch, after a caught error, and by the jump for a too-short set, so the
' name is always offered to the saved-set list. After the save branch, the name is normally
' already listed.
BadSet:
        Call Updatefilterlist(currentfilter)
    End Sub
    Public Function Isstandardset(ByVal currentfilter As String) As Boolean
        ' if this set is one of the 10 predefined sets (Set 1 - set 10, then report yes (old stuff)
        Dim I As Integer
        Isstandardset = False
        ' Matches only the exact names "Set 1" to "Set 10"; Trim$ turns the number into text
        ' without padding.
        For I = 1 To 10
            If currentfilter = "Set " & Trim$(I) Then Isstandardset = True
        Next I
    End Function
    Public Sub Updatefilterlist(ByVal currentfilter As String)
        Dim I As Integer
        Dim X As Integer
        ' Reloads the list from the registry first, so any in-memory edits to ListOfCodedSets that
        ' were not saved are replaced.
        Call GetListOfCodedSavedSets()
        ' Returns at once if the name is already listed; otherwise X becomes the first slot whose
        ' name is shorter than two characters. If all 49 slots hold names, X stays 0 and the name
        ' goes into slot 0.
        For I = 1 To 49
            If ListOfCodedSets(I) = currentfilter Then Exit Sub
            If Len(ListOfCodedSets(I)) < 2 Then
                X = I
                Exit For
            End If
        Next I
        ListOfCodedSets(X) = currentfilter
        Dim Y As String
        Y = ListOfCodedSets(1)
        ' The joined value ends with the new name, e.g. the ten default sets plus "Mine" save "Set
        ' 1,Set 2,...,Set 10,Mine". When X is below 2 nothing is written, which covers both an
        ' empty list and a full one.
        If X < 2 Then Exit Sub
        For I = 2 To X
            Y = Y & "," & ListOfCodedSets(I)
        Next I
        Saveregistrysetting("codedsavedsets", Y)
    End Sub
    Public Sub GetListOfCodedSavedSets()
        Dim setting() As String
        Dim I As Integer
        Dim Ndata As Integer
        ' A missing value comes back as the empty default. Any value under ten characters is
        ' treated as no list and replaced with the ten default names, which are also saved.
        codedsavedsets = Getregistrysetting("codedsavedsets", "")
        If Len(codedsavedsets) < 10 Then
            codedsavedsets = "Set 1,Set 2,Set 3,Set 4,Set 5,Set 6,Set 7,Set 8,Set 9,Set 10"
            For I = 1 To 49
                ListOfCodedSets(I) = ""
            Next I
            For I = 1 To 10
                ListOfCodedSets(I) = "Set " & Trim$(I)
            Next I
            Saveregistrysetting("codedsavedsets", codedsavedsets)

        Else


            setting = Split(codedsavedsets, ",")
            Ndata = UBound(setting)
            If Ndata > 0 Then
                For I = 0 To Ndata
                    ListOfCodedSets(I + 1) = setting(I)

                Next I
            End If

        End If
    End Sub

    Public Sub CurrentCodesGetSet(ByVal getset As Integer)
        ' Version 1.4 Separate Registry Keys
        ' Save and load the current codes, current names, current symbols, and current toolbox rows
        ' getting them as a separate setting and 
        ' after loading current setting -> the current codes setting codelist updated and prepared to use

        Dim tempstring As String
        Dim instring As String
        Dim setting() As String
        Dim numberofsettings As Integer
        Dim tempentry(420) As String
        Dim I As Integer
        'save all register entries for codedcode(30) codedsymbology(30)&codedtoolboxrow(30) into different registry entries

        Try


            If getset = 1 Then

                'get the settings and load them
                instring = "currentcodedcodes"
                tempstring = " "
                ' A missing entry returns the blank default, which is read as a count of zero.
                tempstring = Getregistrysetting(instring, tempstring)
                setting = Split(tempstring, ",")
                numberofcodedcodes = 0
                ' A stored count of 2 or less ends the load here with numberofcodedcodes at 0, so
                ' none of the other keys are read.
                numberofsettings = SmartStringToInt(setting(0), 0)
                If numberofsettings > 2 Then
                    For I = 1 To numberofsettings
                        codedcode(I) = LTrim$(setting(I))
                        ' Items from Split are never Nothing, so this counter ends equal to the
                        ' stored count.
                        If codedcode(I) Is Nothing = False Then numberofcodedcodes = numberofcodedcodes + 1
                    Next
                Else
                    numberofcodedcodes = 0
                    Exit Sub
                End If
                ' Any count above 2 then reloads exactly 30 codes, so the stored list must hold at
                ' least 30 items. Otherwise the index error is caught and logged, and the later
                ' keys stay unread.
                If numberofcodedcodes > 2 Then
                    numberofcodedcodes = 30
                    For I = 1 To numberofcodedcodes
                        codedcode(I) = LTrim$(setting(I))
                    Next
                End If
                ''''''''
                instring = "currentcodedtitles"
                tempstring = " "
                tempstring = Getregistrysetting(instring, tempstring)
                setting = Split(tempstring, ",")
                ' Each key replaces numberofcodedcodes with its own stored count, so the value
                ' left after loading is the count stored with the colors.
                numberofcodedcodes = SmartStringToInt(setting(0), 0)
                If numberofcodedcodes > 2 Then

                    For I = 1 To numberofcodedcodes
                        codedtitle(I) = LTrim$(setting(I))
                    Next
                End If

                instring = "currentcodedtoolbox"
                tempstring = " "
                tempstring = Getregistrysetting(instring, tempstring)
                setting = Split(tempstring, ",")
                numberofcodedcodes = SmartStringToInt(setting(0), 0)
                If numberofcodedcodes > 2 Then

                    For I = 1 To numberofcodedcodes
                        codedtoolboxrow(I) = SmartStringToInt(setting(I), 1)
                    Next
                End If

                instring = "currentcodedsymbology"
                tempstring = " "
                tempstring = Getregistrysetting(instring, tempstring)
                setting = Split(tempstring, ",")
                numberofcodedcodes = SmartStringToInt(setting(0), 0)
                If numberofcodedcodes > 2 Then

                    For I = 1 To numberofcodedcodes
                        codedsymbology(I) = LTrim$(setting(I))
                    Next
                End If
                instring = "currentcodedmilestonesrow"
                tempstring = " "
                tempstring = Getregistrysetting(instring, tempstring)
                setting = Split(tempstring, ",")
                numberofcodedcodes = SmartStringToInt(setting(0), 0)
                If numberofcodedcodes > 2 Then

                    For I = 1 To numberofcodedcodes
                        codedmilestonesrow(I) = SmartStringToInt(setting(I), 1)
                    Next
                End If
                instring = "currentcodedcolors"
                tempstring = " "
                tempstring = Getregistrysetting(instring, tempstring)
                setting = Split(tempstring, ",")
                numberofcodedcodes = SmartStringToInt(setting(0), 0)
                If numberofcodedcodes > 2 Then

                    For I = 1 To numberofcodedcodes
                        codedcolor(I) = SmartStringToInt(setting(I), 0)

                    Next
                End If

            Else
                tempstring = ""
                ' Saving always writes 30 slots per key, whatever the last load found, and leaves
                ' numberofcodedcodes at 30.
                numberofcodedcodes = 30
                ' Integers assigned to the String array are converted to text, so item 0 reads
                ' back as "30".
                tempentry(0) = numberofcodedcodes ' Number of codes
                For I = 1 To numberofcodedcodes
                    tempentry(I) = codedcode(I)
                Next
                tempstring = ""
                For I = 0 To numberofcodedcodes
                    tempstring = tempstring & tempentry(I) & ","
                Next
                instring = "currentcodedcodes"
                Saveregistrysetting(instring, tempstring)
                ' Current codedcode last names 
                tempstring = ""
                tempentry(0) = numberofcodedcodes
                For I = 1 To numberofcodedcodes

                    tempentry(I) = codedtitle(I)
                Next
                For I = 0 To numberofcodedcodes
                    tempstring = tempstring & tempentry(I) & ","
                Next

                instring = "currentcodedtitles"
                Saveregistrysetting(instring, tempstring)
                ' Current codedcode last symbology
                tempstring = ""
                tempentry(0) = numberofcodedcodes
                For I = 1 To numberofcodedcodes
                    tempentry(I) = codedsymbology(I)
                Next
                For I = 0 To numberofcodedcodes
                    tempstring = tempstring & tempentry(I) & ","
                Next

                instring = "currentcodedsymbology"
                Saveregistrysetting(instring, tempstring)
                ' Current codedcode last colors
                tempstring = ""
                tempentry(0) = numberofcodedcodes
                For I = 1 To numberofcodedcodes
                    tempentry(I) = (codedcolor(I))
                Next
                For I = 0 To numberofcodedcodes
                    tempstring = tempstring & tempentry(I) & ","
                Next

                instring = "currentcodedcolors"
                Saveregistrysetting(instring, tempstring)
                ' Current codedcode last toolboxname
                tempstring = ""
                ' Here the values are filled before the count, but item 0 still ends up as 30, as
                ' in the other keys.
                For I = 1 To numberofcodedcodes

                    tempentry(I) = (codedtoolboxrow(I))
                Next
                tempentry(0) = numberofcodedcodes
                For I = 0 To numberofcodedcodes
                    tempstring = tempstring & tempentry(I) & ","
                Next

                instring = "currentcodedtoolbox"
                Saveregistrysetting(instring, tempstring)
                ' Current milestones last toolboxname
                tempstring = ""
                For I = 1 To numberofcodedcodes

                    tempentry(I) = (codedmilestonesrow(I))
                Next
                tempentry(0) = numberofcodedcodes
                For I = 0 To numberofcodedcodes
                    tempstring = tempstring & tempentry(I) & ","
                Next

                instring = "currentcodedmilestonesrow"
                Saveregistrysetting(instring, tempstring)
                ' The rollup field name is written only when it is longer than four characters,
                ' and CompareCodeLength only when it is above 1; this module never reads either
                ' value back.
                If Len(CodeFieldforDynamicRollup) > 4 Then
                    instring = "CodeFieldforDynamicRollup"
                    Saveregistrysetting(instring, CodeFieldforDynamicRollup)
                End If

                If CompareCodeLength > 1 Then
                    instring = "comparecodelength"
                    ' The round trip through text leaves CompareCodeLength unchanged.
                    tempstring = CompareCodeLength
                    Saveregistrysetting(instring, tempstring)
                    CompareCodeLength = CInt(tempstring)
                End If
            End If

        Catch ex As Exception
            Logerrormessage("E1", "CurrentCodesGetSet")
        End Try
    End Sub

End Module
