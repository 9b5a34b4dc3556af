' Keeps the coded-code settings in module-wide parallel arrays and moves them to and from the
' registry through Saveregistrysetting and Getregistrysetting. Index N of codedcode, codedtitle,
' codedsymbology, codedcolor, codedtoolboxrow and codedmilestonesrow together describe one code,
' and the loops here start at index 1. A named set is stored as one comma-joined string under its
' own name. The list of set names is held in ListOfCodedSets and persisted as the comma-joined
' "codedsavedsets" value. FilterGetSetGet loads or saves a set and then calls Updatefilterlist,
' which reloads the name list before adding a name. CurrentCodesGetSet keeps a separate working
' copy, one count-prefixed string per array.
Imports System.Exception

Module MPCCodedFunctions
    ''' <summary>
    ''' The dbCoded* values describe a single code; AddorChangeCodedCode copies them into one index
    ''' of the parallel arrays when its action flag is 1.
    ''' </summary>
    Public dbCodedRowNumber As Integer
    Public dbcodedSymbology As String
    Public dbCodedToolbox As Integer
    Public dbCodedColor As Integer
    Public dbCodedcode As String
    Public dbCodedTitle As String
    Public TitleFieldForCodedSymbolsAndBars As String
    Public codedsavedsets As String
    Public codedsymbolsShowBar As Integer
    Public codedsymbolscolumnheading As String

    Public codedsymbolsandbarsRowNumber As String
    Public codedsymbolsandbarsSymbology As String
    Public codedsymbolsandbarsToolbox As String
    Public codedsymbolsandbarsStatusField As String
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

    ''' <summary>
    ''' Parallel arrays with room for 201 entries, but every save and load here handles only indices
    ''' 1 to 30, so entries above 30 are never persisted.
    ''' </summary>
    Public codedcolor(200) As Integer
    Public codedtitle(200) As String
    Public codedcode(200) As String
    Public codedsymbology(200) As String
    Public codedmilestonesrow(200) As Integer  'just used as a temporary storage when saving to registry
    Public codedtoolboxrow(200) As Integer    'just used as a temporary storage when saving to registry

    'Different code system for MPC
    Public codelist(100) As String  'used to store coded list = list of codes used in this instance of the program
    Public codelistrow(100) As Integer 'same as codedmilestones but for coded list
    Public codelistsymbology(100) As Integer
    Public codelisttoolboxrow(100) As Integer

    ''' <summary>
    ''' Slots 1 to 49 hold saved set names in list order; a slot whose text is shorter than 2
    ''' characters counts as free. Deletefilter and Updatefilterlist both rely on this rule.
    ''' </summary>
    Public ListOfCodedSets(50) As String

    ''' <summary>
    ''' Module-level counter, so after IsCodeOnCodeList returns it still holds the matching index,
    ''' or the count plus one when no code matched.
    ''' </summary>
    Public Ncount As Integer

    '/////////////////////// some functions to name current filter etc. for CODED MPC
    Public Function IsCodeOnCodeList(codein As String) As Boolean
        'Ncount is a global counter
        Dim returnvalue As Boolean
        Dim numberofcodes As Integer
        returnvalue = False
        ' The count comes from the module-wide numberofcodedcodes, which CurrentCodesGetSet sets;
        ' with a count of 0 the loop is skipped and the result is False.
        numberofcodes = numberofcodedcodes
        For Ncount = 1 To numberofcodes
            ' The comparison is exact and whole-string, so a code with extra spaces does not
            ' match.
            If codein = codelist(Ncount) Then
                returnvalue = True
                Exit For
            End If
        Next Ncount
        Return returnvalue
    End Function

    Public Sub SaveAllCodeSettingsToRegistry()

        Dim ij As Integer
        Dim valuein As String
        Dim keyin As String

        FNname = "SaveAllCodeSettingsToRegistry"

        Try
            'this code doesn't seem to have a main function like the codedsymbolsfinal etc.
            'so will store them like we do for the milestones in CodedFunctions

            For ij = 1 To 30
                keyin = "codedcode" & ij
                Call Saveregistrysetting(keyin, codedcode(ij))
            Next ij

            For ij = 1 To 30
                keyin = "codedtitle" & ij
                Call Saveregistrysetting(keyin, codedtitle(ij))
            Next ij

            For ij = 1 To 30
                keyin = "codedsymbology" & ij
                Call Saveregistrysetting(keyin, codedsymbology(ij))
            Next ij

            For ij = 1 To 30
                keyin = "codedtoolbox" & ij
                ' The Integer is converted to a String by assignment, so the registry holds the
                ' decimal text, for example "3".
                valuein = codedtoolboxrow(ij)
                Call Saveregistrysetting(keyin, valuein)
            Next ij

            For ij = 1 To 30
                keyin = "codedcolor" & ij
                valuein = codedcolor(ij)
                Call Saveregistrysetting(keyin, valuein)
            Next ij

        Catch ex2 As Exception
            ' Any failure in the loops ends the routine, so keys after the failing one keep their
            ' old registry values.
            valuein = "E1"
            Logerrormessage(valuein, "savecodedselect2codesettings")
        End Try

    End Sub

    '////////////////////////////////////////////////////////////////////////////////////////////
    ' this section contains functions to save and retrieve preset sets for CODED milestones
    '////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub Deletefilter(ByVal currentfilter As String)
        'remove the filter => reorganise the list
        Dim NN As Integer
        Dim reducinglist As String
        Dim minbccount As Integer
        Dim length As Integer
        Dim freeslot As Integer
        '-----------------------------------------------------------

        For NN = 1 To 49
            If ListOfCodedSets(NN) = currentfilter Then
                minbccount = NN
                Exit For
            End If
        Next NN
        If minbccount = 0 Then Exit Sub

        'reorganise the list ..

        If minbccount < 49 Then
            For NN = minbccount To 48
                ListOfCodedSets(NN) = ListOfCodedSets(NN + 1)
            Next NN
            ListOfCodedSets(49) = ""
        Else
            ListOfCodedSets(minbccount) = ""
        End If

        ' replay reducing the list ..
        For NN = 1 To 49
            length = Len(ListOfCodedSets(NN))
            If length < 2 Then
                freeslot = NN
                Exit For
            End If
        Next NN
        If freeslot = 0 Then Exit Sub
        'we're now at the position of the next free slot in listofcodedsets
        reducinglist = ListOfCodedSets(1)
        ' When slot 1 is free the list is empty and nothing is written to the registry.
        If freeslot < 2 Then Exit Sub
        For NN = 2 To freeslot
            reducinglist = reducinglist & "," & ListOfCodedSets(NN)
        Next NN
        Call Saveregistrysetting("codedsavedsets", reducinglist)
        Exit Sub
        '---------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' A getset of 1 loads the named set into the arrays, and 2 saves the arrays under that name.
    ''' Every path, including a skipped load, ends by registering the name through Updatefilterlist.
    ''' </summary>
    Public Sub FilterGetSetGet(ByVal getset As Integer, ByVal currentfilter As String)
        Dim filtervalues As String
        Dim ValuesArray() As String
        Dim fieldArray(190) As String
        Dim N As Integer
        Dim ent As Integer
        Dim fields As String
        Dim I As Integer
        Dim arraysize As Integer
        '//////////////////////////////////////////////////////////////////////

        FNname = "Filtergetsetget"


        Try
            Select Case getset
                Case 1 '==============================================================================================================
                    ' The stored string is 5 blocks of values in the order code, title, symbology,
                    ' color and toolbox row, and each value is followed by a comma.
                    filtervalues = Getregistrysetting(currentfilter, " ")

                    ValuesArray = Strings.Split(filtervalues, ",")
                    arraysize = UBound(ValuesArray)
                    ' A value with at most 10 commas, such as the " " default for a missing key,
                    ' is treated as no saved set. In that case the arrays are left untouched.
                    If arraysize < 10 Then
                        GoTo UpdateList
                    End If

                    ' A string saved by case 2 has 150 values plus a trailing empty element, so
                    ' UBound is 150 and ent is 29, giving blocks of 30. A string with blocks of 15
                    ' has UBound 75 and ent 14. When a value holds fewer than five full blocks,
                    ' the index goes out of range and the Catch logs it, and entries already
                    ' copied stay changed.
                    If arraysize > 120 Then ' no isthedefaultmasterpoint() in coded
                        ent = 29
                    Else
                        ent = 14
                    End If

                    'note this array has nothing for spare slot one, whereas the milestones have a row
                    'number for spare 1, hence the offsets in the array of ValuesArray
                    'this limits the availability to 14 at present added ok to 29
                    For I = 0 To ent
                        codedcode(I + 1) = LTrim(ValuesArray(I))
                    Next I
                    For I = 0 To ent
                        codedtitle(I + 1) = LTrim(ValuesArray(ent + 1 + I))
                    Next I
                    For I = 0 To ent
                        ' Block k starts at (ent + 1) * k. With ent = 29, symbology is read from
                        ' 60 to 89, colors from 90 to 119 and toolbox rows from 120 to 149.
                        codedsymbology(I + 1) = LTrim(ValuesArray(((ent + 1) * 2) + I))
                    Next I
                    For I = 0 To ent
                        ' A color defaults to 0 and a toolbox row defaults to 1, matching the
                        ' defaults CurrentCodesGetSet uses for the same arrays.
                        codedcolor(I + 1) = SmartStringToInt(ValuesArray(((ent + 1) * 3) + I), 0)
                    Next I
                    For I = 0 To ent
                        codedtoolboxrow(I + 1) = SmartStringToInt(ValuesArray(((ent + 1) * 4) + I), 1)
                    Next I
                Case 2 '=============================================================================================================
                    ' The name is registered before saving. The call after End Try then finds it
                    ' already listed and returns at once.
                    Call Updatefilterlist(currentfilter)
                    ent = 29
                    For I = 0 To ent

                        ' Always writes 30 entries per block at offsets 0, 30, 60, 90 and 120, so
                        ' a save produces the 150-value layout that case 1 reads back with ent =
                        ' 29.
                        fieldArray(I) = codedcode(I + 1)
                        fieldArray(I + 30) = codedtitle(I + 1)
                        fieldArray(I + 60) = codedsymbology(I + 1)
                        fieldArray(I + 90) = codedcolor(I + 1)
                        fieldArray(I + 120) = codedtoolboxrow(I + 1)

                    Next I
                    fields = ""
                    For N = 0 To 149
                        ' Every field, including the last, gets a trailing comma, which gives the
                        ' 151 split elements expected on load.
                        fields = fields & fieldArray(N) & ","
                    Next N
                    Call Saveregistrysetting(currentfilter, fields)
            End Select
        Catch ex As Exception
            filtervalues = "E1"
            Call Logerrormessage(filtervalues, "FilterGetSet")
        End Try
        'unique return value = 1
        N = 1
UpdateList:
        ' Reached both after the Try block and by the jump for a short value. It is also reached
        ' when getset is neither 1 nor 2.
        Call Updatefilterlist(currentfilter)


    End Sub
    Public Function Isstandardset(ByVal currentfilter As String) As Boolean
        Dim N As Integer
        Dim returnvalue As Boolean = False
        For N = 1 To 10
            ' Trim turns N into text, so the names matched are exactly "Set 1" through "Set 10",
            ' the same names GetListOfCodedSavedSets creates as defaults.
            If currentfilter = "Set " & Trim(N) Then returnvalue = True
        Next N
        Return returnvalue
    End Function

    Public Sub Updatefilterlist(ByVal currentfilter As String)
        'This sub updates the current list of filters for CODED MPC
        'that are availble to the user.

        Dim N As Integer
        Dim NFreeSlot As Integer
        Dim reducinglist As String
        '------------------------------------------------------------

        Call GetListOfCodedSavedSets() 'load existing lists into memory

        'Check if there's a free slot available for the new list

        'check for list already exisiting
        For N = 1 To 49
            ' An existing name stops the routine before any slot or registry change, so adding the
            ' same name twice is harmless.
            If ListOfCodedSets(N) = currentfilter Then Exit Sub
            If Len(ListOfCodedSets(N)) < 2 Then
                NFreeSlot = N
                Exit For
            End If
        Next N


        'we're now at the position of the next free slot in listofmilestonesets
        ListOfCodedSets(NFreeSlot) = currentfilter
        reducinglist = ListOfCodedSets(1)
        If NFreeSlot < 2 Then Exit Sub
        For N = 2 To NFreeSlot
            reducinglist = reducinglist & "," & ListOfCodedSets(N)
        Next N
        Call Saveregistrysetting("codedsavedsets", reducinglist)

    End Sub
    Public Sub GetListOfCodedSavedSets()

        Dim ttt As String
        Dim N As Integer

        Dim temppredeterminedmilestonelist() As String
        Dim Nsize As Integer

        ttt = "codedsavedsets"

        ' A stored list shorter than 10 characters, including a missing one, is replaced by the
        ' ten default names, and those names are written back to the registry.
        codedsavedsets = Getregistrysetting(ttt, "")
        If Len(codedsavedsets) < 10 Then
            codedsavedsets = "Set 1,Set 2,Set 3,Set 4,Set 5,Set 6,Set 7,Set 8,Set 9,Set 10"
            For N = 1 To 49
                ListOfCodedSets(N) = ""  'clear previous savings in memory
            Next N
            For N = 1 To 10
                ListOfCodedSets(N) = "Set " & Trim(N)
            Next N
            Call Saveregistrysetting("codedsavedsets", codedsavedsets)
        Else
            ' Element N goes to slot N+1. Slots past the parsed count keep whatever memory already
            ' held. A stored value with no comma gives Nsize 0, so nothing is copied.
            temppredeterminedmilestonelist = Strings.Split(codedsavedsets, ",")
            Nsize = UBound(temppredeterminedmilestonelist)
            If Nsize > 0 Then
                For N = 0 To Nsize
                    ListOfCodedSets(N + 1) = temppredeterminedmilestonelist(N)
                Next N
            End If
        End If
    End Sub
    Public Sub AddorChangeCodedCode(ByVal currentcode As String, ByVal currentcodeindex As Integer, ByVal actionflag As Integer)
        '------------------------------------------------------------------------------
        Select Case actionflag
            ' Only flag 1 writes, copying the staged dbCoded* values into the slot at
            ' currentcodeindex.
            Case 1
                codedmilestonesrow(currentcodeindex) = dbCodedRowNumber
                codedtoolboxrow(currentcodeindex) = dbCodedToolbox
                codedsymbology(currentcodeindex) = dbcodedSymbology
                codedtitle(currentcodeindex) = dbCodedTitle
                codedcolor(currentcodeindex) = dbCodedColor
                codedcode(currentcodeindex) = dbCodedcode
            Case 2
            Case 3
        End Select

    End Sub
    Public Sub CurrentCodesGetSet(ByVal getset As Integer, ByVal objMilestonesMain As Object)
        Dim filtervalues As String
        Dim numberofcodes As Integer
        Dim ValuesArray(400) As String
        Dim N As Integer
        Dim Ncodes As String
        Dim newcodedarray(420) As String

        Call Logthis("1", "currentcodegetset", objMilestonesMain)

        'used just to store the current codes for the onload event on the milestones form
        Try
            Select Case getset
                Case 1
                    ' Each key holds the entry count followed by the values, for example
                    ' "30,A,B,...," as written by the save branch below.
                    filtervalues = Getregistrysetting("currentcodedcodes", " ")

                    ValuesArray = Strings.Split(filtervalues, ",")


                    numberofcodedcodes = 0

                    ' note number of coded codes has also been loaded
                    numberofcodes = SmartStringToInt(ValuesArray(0), 0)
                    If numberofcodes > 2 Then
                        For N = 1 To numberofcodes
                            codedcode(N) = LTrim(ValuesArray(N)) 'this is a string and can not have null
                            ' Elements returned by Split are never Nothing, so this count ends
                            ' equal to the stored count.
                            If codedcode(N) IsNot Nothing Then numberofcodedcodes = numberofcodedcodes + 1
                        Next N
                    Else
                        numberofcodedcodes = 0
                        Exit Sub
                    End If
                    If numberofcodedcodes > 2 Then
                        ' After a count above 2, exactly 30 codes are read whatever count was
                        ' stored. The string must therefore hold at least 30 values after the
                        ' count, or the Catch logs the failure.
                        numberofcodedcodes = 30
                        For N = 1 To numberofcodedcodes
                            codedcode(N) = LTrim(ValuesArray(N)) ' there can be an empty code ""
                        Next N
                    End If

                    filtervalues = Getregistrysetting("currentcodedtitles", " ")
                    ValuesArray = Strings.Split(filtervalues, ",")

                    ' note number of coded codes has also been loaded
                    numberofcodedcodes = SmartStringToInt(ValuesArray(0), 0)
                    If numberofcodedcodes > 2 Then
                        For N = 1 To numberofcodedcodes
                            codedtitle(N) = LTrim(ValuesArray(N)) 'this is a string and can not have null
                        Next N
                    End If
                    Call Logthis("filtervalues titles: " & filtervalues, "currentcodegetset", objMilestonesMain)

                    filtervalues = Getregistrysetting("currentcodedtoolbox", " ")
                    ValuesArray = Strings.Split(filtervalues, ",")

                    ' note number of coded codes has also been loaded
                    numberofcodedcodes = SmartStringToInt(ValuesArray(0), 0)
                    If numberofcodedcodes > 2 Then
                        For N = 1 To numberofcodedcodes
                            codedtoolboxrow(N) = SmartStringToInt(ValuesArray(N), 1)
                        Next N
                    End If

                    filtervalues = Getregistrysetting("currentcodedsymbology", " ")
                    ValuesArray = Strings.Split(filtervalues, ",")

                    ' note number of coded codes has also been loaded
                    numberofcodedcodes = SmartStringToInt(ValuesArray(0), 0)
                    If numberofcodedcodes > 2 Then
                        For N = 1 To numberofcodedcodes
                            codedsymbology(N) = LTrim(ValuesArray(N)) 'this is a string and can not have null
                        Next N
                    End If

                    filtervalues = Getregistrysetting("currentcodedmilestonesrow", " ")
                    ValuesArray = Strings.Split(filtervalues, ",")

                    ' note number of coded codes has also been loaded
                    numberofcodedcodes = SmartStringToInt(ValuesArray(0), 0)
                    If numberofcodedcodes > 2 Then
                        For N = 1 To numberofcodedcodes
                            ' Row numbers and toolbox rows use 1 as the second argument to
                            ' SmartStringToInt, and colors use 0.
                            codedmilestonesrow(N) = SmartStringToInt(ValuesArray(N), 1)
                        Next N
                    End If

                    filtervalues = Getregistrysetting("currentcodedcolors", " ")
                    ValuesArray = Strings.Split(filtervalues, ",")

                    ' note number of coded codes has also been loaded
                    numberofcodedcodes = SmartStringToInt(ValuesArray(0), 0)
                    If numberofcodedcodes > 2 Then
                        For N = 1 To numberofcodedcodes
                            codedcolor(N) = SmartStringToInt(ValuesArray(N), 0)
                        Next N
                    End If

                Case Else
                    Ncodes = ""

                    ' The save always writes 30 entries and leaves the global count at 30, so a
                    ' following load reads back the 30-value layout.
                    numberofcodedcodes = 30
                    ' Slot 0 holds the count, so each saved string is "30," followed by 30 values,
                    ' each with its own trailing comma.
                    newcodedarray(0) = numberofcodedcodes
                    For N = 1 To numberofcodedcodes
                        newcodedarray(N) = codedcode(N)
                    Next N
                    Ncodes = ""
                    For N = 0 To numberofcodedcodes
                        Ncodes = Ncodes & newcodedarray(N) & ","
                    Next N
                    Call Saveregistrysetting("currentcodedcodes", Ncodes)


                    Ncodes = ""

                    newcodedarray(0) = numberofcodedcodes
                    For N = 1 To numberofcodedcodes
                        newcodedarray(N) = codedtitle(N)
                    Next N

                    For N = 0 To numberofcodedcodes
                        Ncodes = Ncodes & newcodedarray(N) & ","
                    Next N
                    Call Saveregistrysetting("currentcodedtitles", Ncodes)

                    Ncodes = ""

                    newcodedarray(0) = numberofcodedcodes
                    For N = 1 To numberofcodedcodes
                        newcodedarray(N) = codedsymbology(N)
                    Next N

                    For N = 0 To numberofcodedcodes
                        Ncodes = Ncodes & newcodedarray(N) & ","
                    Next N
                    Call Saveregistrysetting("currentcodedsymbology", Ncodes)

                    Ncodes = ""

                    newcodedarray(0) = numberofcodedcodes
                    For N = 1 To numberofcodedcodes
                        newcodedarray(N) = CStr(codedcolor(N))
                    Next N

                    For N = 0 To numberofcodedcodes
                        Ncodes = Ncodes & newcodedarray(N) & ","
                    Next N
                    Call Saveregistrysetting("currentcodedcolors", Ncodes)

                    Ncodes = ""

                    For N = 1 To numberofcodedcodes
                        newcodedarray(N) = CStr(codedtoolboxrow(N))
                    Next N
                    newcodedarray(0) = numberofcodedcodes
                    For N = 0 To numberofcodedcodes
                        Ncodes = Ncodes & newcodedarray(N) & ","
                    Next N
                    Call Saveregistrysetting("currentcodedtoolbox", Ncodes)
                    'use the milestonerow identifier as a way of removing deleted lines
                    Ncodes = ""
                    For N = 1 To numberofcodedcodes
                        newcodedarray(N) = CStr(codedmilestonesrow(N))
                    Next N
                    newcodedarray(0) = numberofcodedcodes
                    For N = 0 To numberofcodedcodes
                        Ncodes = Ncodes & newcodedarray(N) & ","
                    Next N
                    Call Saveregistrysetting("currentcodedmilestonesrow", Ncodes)
            End Select

        Catch ex As Exception
            ' A failure partway through the save leaves keys written before it updated and the
            ' rest unchanged.
            filtervalues = "E1"
            Call Logerrormessage(filtervalues, "currentcodegetset")
        End Try
    End Sub

End Module
