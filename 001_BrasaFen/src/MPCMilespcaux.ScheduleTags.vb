' Reads and writes the chart's schedule settings as one comma-separated string on a late-bound
' milestones object; Option Strict Off is what lets every ObjMilestones call compile.
' SaveScheduleTags flattens module-level variables into 255 fixed positions (0 to 254), and
' GetScheduleTags reads them back by the same positions, so the two must add, remove or reorder
' fields in step. Setshadowsandhighlights styles toolbox symbols, and AllocTaskMemory sizes the
' chart's task rows. Each routine records its name in FNname and logs entry through Logthis.
' Caught errors are logged as "E1" with the routine name and not rethrown.
Option Strict Off
Option Explicit On


Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic

Partial Module MPCMilespcaux


    ''' <summary>
    ''' Fills the module-level schedule settings from the expanded tag, one position per field. If
    ''' the string runs short, it stops at the first missing position, and every later setting keeps
    ''' its previous value.
    ''' </summary>
    Public Sub GetScheduleTags(ByVal ObjMilestones As Object)
        FNname = "GetScheduleTags"
        Logthis("1", "GetScheduleTags", ObjMilestones)
        Try
            Dim i As Integer, j As Integer
            Dim tempstring As String
            Dim tmp1 As Integer, tmp2 As Integer
            Dim tmpArray() As String
            Dim valuesetcounter As Integer
            ' The expanded tag holds the whole layout, so parsing needs nothing else from the
            ' object.
            tempstring = ObjMilestones.getexpandedscheduletag
            tmpArray = Split(tempstring, ",")
            ' Both bounds hold the same UBound and guard the same thing, namely the highest index
            ' that exists.
            tmp1 = UBound(tmpArray)
            tmp2 = UBound(tmpArray)
            ' A tag with no comma splits into a single element, so UBound is 0 and no setting is
            ' touched.
            If tmp2 = 0 Then
                Exit Sub
            End If
            ' Position 0 holds the Refreshable/non-Refreshable word written by SaveScheduleTags
            ' and is not read back here.
            j = 1
            StartSymbolTextLine1 = tmpArray(j)
            j += 1
            FinishSymbolTextLine1 = tmpArray(j)
            j += 1
            majortypestring = tmpArray(j)
            j += 1
            ptemplatename = tmpArray(j)
            ' This step moves j to 5, so position 5 (the version value that Save writes) is
            ' skipped.
            j += 1
            ' For example, with UBound 5 this block and the two note-field blocks are skipped, and
            ' the value-set loop then exits at j = 6.
            If tmp1 > j Then
                j += 1
                iOptionalSymbology = SmartStringToInt(tmpArray(j), 0)
            End If

            If tmp1 > j Then
                j += 1
                If (j > tmp2) Then Exit Sub
                StartSymbolNoteField = tmpArray(j)
            End If

            If tmp1 > j Then
                j += 1
                If (j > tmp2) Then Exit Sub
                FinishSymbolNoteField = tmpArray(j)
            End If
            ' Ten text/field pairs fill positions 9 to 28, text first and field second in each
            ' pair.
            For valuesetcounter = 1 To 10
                j += 1
                If j > tmp2 Then Exit Sub
                If tmp1 < j Then Exit Sub
                ganttoptionalSymbolText(valuesetcounter) = tmpArray(j)

                j += 1
                If j > tmp2 Then Exit Sub
                If tmp1 < j Then Exit Sub
                ganttoptionalsymbolsField(valuesetcounter) = tmpArray(j)
            Next

            ' Positions 29 to 33 hold the five optional-bar flags.
            For i = 1 To 5
                j += 1
                If j > tmp2 Then Exit Sub
                If tmp1 < j Then Exit Sub
                GanttShowOptionalBar(i) = SmartStringToInt(tmpArray(j), 0)
            Next
            ' Cost types 1 to 6 occupy positions 34 to 39. Save writes "none" for blank ones, and
            ' the counters at the end treat "none" as unused.
            j += 1
            If tmp1 < j Then Exit Sub
            costtype(1) = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            costtype(2) = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            costtype(3) = tmpArray(j)
            j += 1
            If j > tmp2 Then Exit Sub
            If tmp1 < j Then Exit Sub
            costtype(4) = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            costtype(5) = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            costtype(6) = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            ' Positions 40 to 50 hold the stoplight, display and shading settings.
            ganttstoplight1 = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            ganttstoplight2 = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            Stoplighttype = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            StoplightColumnnumber = SmartStringToInt(tmpArray(j), 1)
            j += 1
            If tmp1 < j Then Exit Sub
            iShowBaseline = SmartStringToInt(tmpArray(j), 1)
            j += 1
            If tmp1 < j Then Exit Sub
            ganttshowdependencies = SmartStringToInt(tmpArray(j), 1)
            j += 1
            If tmp1 < j Then Exit Sub
            icriticaltasksRed = SmarterC1INT(tmpArray(j))
            j += 1
            If tmp1 < j Then Exit Sub
            isDateSensitive = SmartStringToInt(tmpArray(j), 1)
            j += 1
            If tmp1 < j Then Exit Sub
            ganttshowcurrentdateline = SmartStringToInt(tmpArray(j), 1)
            j += 1
            If tmp1 < j Then Exit Sub
            shadetaskrowpercent = SmartStringToInt(tmpArray(j), 0)
            j += 1
            If tmp1 < j Then Exit Sub
            iAddProjectSummaryBars = SmartStringToInt(tmpArray(j), 0)
            j += 1
            If tmp1 < j Then Exit Sub
            ' The counter was already advanced and checked before this loop, so each pass reads
            ' first and then advances. Codes 1 to 15 use positions 51 to 95, as color, code, title
            ' triples.
            For i = 1 To 15
                codedcolor(i) = SmartStringToInt(tmpArray(j), 0)
                j += 1
                If tmp1 < j Then Exit Sub
                codedcode(i) = tmpArray(j)
                j += 1
                If tmp1 < j Then Exit Sub
                codedtitle(i) = tmpArray(j)
                j += 1
                If tmp1 < j Then Exit Sub
            Next
            ' Symbology for codes 1 to 15 fills positions 96 to 110.
            For i = 1 To 15
                codedsymbology(i) = tmpArray(j)
                j += 1
                If tmp1 < j Then Exit Sub
            Next
            ' Positions 111 to 117 hold the status, row, symbology, toolbox and percent-complete
            ' fields.
            ganttoptionalsymbolsdatestatusfield = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            ganttoptionalsymbolsnumericstatusfield = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            codedsymbolsandbarsStatusField = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            codedsymbolsandbarsRowNumber = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            codedsymbolsandbarsSymbology = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            codedsymbolsandbarsToolbox = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            setpercentcompleteforindividualbars = SmartStringToInt(tmpArray(j), 0)
            If tmp1 < j Then Exit Sub
            ' The code settings go to the registry only when the string reaches position 117, so a
            ' shorter tag leaves the registry as it was.
            SaveAllCodeSettingsToRegistry()
            ' Any stoplight type other than "none" sets the add-column flag to 1. This routine
            ' never sets the flag back to 0.
            If Stoplighttype = "none" Then
                'do nothing
            Else
                ganttaddstoplightcolumn = 1
            End If
            ' Positions 118 to 121 hold the second and third text lines of the start and finish
            ' symbols, and position 122 holds the show-notes flag.
            j += 1
            If tmp1 < j Then Exit Sub
            StartSymbolTextLine2 = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            StartSymbolTextLine3 = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            FinishSymbolTextLine2 = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            FinishSymbolTextLine3 = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            iShowNotesOnSchedule = SmartStringToInt(tmpArray(j), 0)
            If tmp1 < j Then Exit Sub
            ' Seven groups of nine fields fill positions 123 to 185, in the order shape, date
            ' field, three texts, note, bar type, level and percent complete.
            For i = 1 To 7
                j += 1
                If tmp1 < j Then Exit Sub
                CCSymShape(i) = SmartStringToInt(tmpArray(j), 1)
                j += 1
                If tmp1 < j Then Exit Sub
                CCDateField(i) = tmpArray(j)
                j += 1
                If tmp1 < j Then Exit Sub
                CCSymText1(i) = tmpArray(j)
                j += 1
                If tmp1 < j Then Exit Sub
                CCSymText2(i) = tmpArray(j)
                j += 1
                If tmp1 < j Then Exit Sub
                CCSymText3(i) = tmpArray(j)
                j += 1
                If tmp1 < j Then Exit Sub
                CCSymbolNote(i) = tmpArray(j)
                j += 1
                If tmp1 < j Then Exit Sub
                CCBarType(i) = SmartStringToInt(tmpArray(j), 1)
                j += 1
                If tmp1 < j Then Exit Sub
                CCLevel(i) = SmartStringToInt(tmpArray(j), 1)
                j += 1
                If tmp1 < j Then Exit Sub
                CCPercentComplete(i) = SmartStringToInt(tmpArray(j), 0)
            Next
            ' The seven show-note flags sit apart from their groups, at positions 186 to 192.
            For i = 1 To 7
                j += 1
                If tmp1 < j Then Exit Sub
                CCSymShowNote(i) = SmartStringToInt(tmpArray(j), 0)
            Next
            j += 1
            If tmp1 < j Then Exit Sub
            ' Positions 193 and 194 hold the rollup code field and the compare length.
            CodeFieldforDynamicRollup = tmpArray(j)
            j += 1
            If tmp1 < j Then Exit Sub
            CompareCodeLength = SmartStringToInt(tmpArray(j), 0)
            ' Codes 16 to 30 repeat the triple layout at positions 195 to 239.
            For i = 16 To 30
                j += 1
                If tmp1 < j Then Exit Sub
                codedcolor(i) = SmartStringToInt(tmpArray(j), 0)
                j += 1
                If tmp1 < j Then Exit Sub
                codedcode(i) = tmpArray(j)
                j += 1
                If tmp1 < j Then Exit Sub
                codedtitle(i) = tmpArray(j)
            Next
            ' Symbology for codes 16 to 30 fills positions 240 to 254. Position 254 is the last
            ' one Save writes.
            For i = 16 To 30
                j += 1
                If tmp1 < j Then Exit Sub
                codedsymbology(i) = tmpArray(j)
            Next
            ' The graph counters are recomputed only when the tag reaches position 254. Any
            ' earlier exit leaves their old values in place.
            numberofvaluesetsonDataGraph1 = 0
            numberofvaluesetsonDataGraph2 = 0
            ' Cost types 1 to 3 count toward the first data graph and 4 to 6 toward the second.
            ' For example, {"a","none","none","b","c","none"} gives counts of 1 and 2.
            If costtype(1) = "none" Then
                'do nothing
            Else
                numberofvaluesetsonDataGraph1 += 1
            End If
            If costtype(2) = "none" Then
                'do nothing
            Else
                numberofvaluesetsonDataGraph1 += 1
            End If
            If costtype(3) = "none" Then
                'do nothing
            Else
                numberofvaluesetsonDataGraph1 += 1
            End If
            If costtype(4) = "none" Then
                'do nothing
            Else
                numberofvaluesetsonDataGraph2 += 1
            End If
            If costtype(5) = "none" Then
                'do nothing
            Else
                numberofvaluesetsonDataGraph2 += 1
            End If
            If costtype(6) = "none" Then
                'do nothing
            Else
                numberofvaluesetsonDataGraph2 += 1
            End If
        Catch ex As Exception
            ' The exception detail is not logged, only "E1" and the routine name.
            Dim s As String
            s = "E1"
            Logerrormessage(s, "GetScheduleTags")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Builds the 255-position string that GetScheduleTags parses and stores it on the object. The
    ''' position of every field here must match the read order there.
    ''' </summary>
    Public Sub SaveScheduleTags(ByVal ObjMilestones As Object)
        FNname = "SaveScheduleTags"
        Logthis("1", "SaveScheduleTags", ObjMilestones)
        ' Indices 0 to 255 are available, and the highest index written is 254.
        Dim mylist1(255) As String
        Dim s As String

        Dim i As Integer, j As Integer, valuesetcounter As Integer
        ' Position 0 records whether the chart is refreshable. GetScheduleTags skips it.
        If bRefreshable Then
            refreshstring = "Refreshable"
        Else
            refreshstring = "non-Refreshable"
        End If
        Try
            mylist1(0) = refreshstring
            mylist1(1) = StartSymbolTextLine1
            mylist1(2) = FinishSymbolTextLine1
            mylist1(3) = majortypestring
            mylist1(4) = ptemplatename
            mylist1(5) = msprojectversion
            ' With Option Strict Off, the integer is turned into text implicitly.
            mylist1(6) = iOptionalSymbology
            mylist1(7) = StartSymbolNoteField
            mylist1(8) = FinishSymbolNoteField

            ' Positions 0 to 8 are set directly, and j carries on from 8 for every field after
            ' them.
            j = 8
            For valuesetcounter = 1 To 10
                j += 1
                ' In VB, comparing a string with Nothing is also true for an empty string, so both
                ' cases are written as "none" and the position is never left blank.
                If ganttoptionalSymbolText(valuesetcounter) = Nothing Then
                    mylist1(j) = "none"
                Else
                    mylist1(j) = ganttoptionalSymbolText(valuesetcounter)
                End If

                j += 1
                If ganttoptionalsymbolsField(valuesetcounter) = Nothing Then
                    mylist1(j) = "none"
                Else
                    mylist1(j) = ganttoptionalsymbolsField(valuesetcounter)
                End If
            Next
            For i = 1 To 5
                j += 1
                mylist1(j) = CStr(GanttShowOptionalBar(i))
            Next
            j += 1
            ' Blank or missing cost and stoplight strings become "none". GetScheduleTags and the
            ' graph counters rely on that word to mark a value as unused.
            If costtype(1) Is Nothing Or costtype(1) = "" Then
                mylist1(j) = "none"
            Else
                mylist1(j) = costtype(1)
            End If
            j += 1
            If costtype(2) Is Nothing Or costtype(2) = "" Then
                mylist1(j) = "none"
            Else
                mylist1(j) = costtype(2)
            End If
            j += 1
            If costtype(3) Is Nothing Or costtype(3) = "" Then
                mylist1(j) = "none"
            Else
                mylist1(j) = costtype(3)
            End If
            j += 1
            If costtype(4) Is Nothing Or costtype(4) = "" Then
                mylist1(j) = "none"
            Else
                mylist1(j) = costtype(4)
            End If
            j += 1
            If costtype(5) Is Nothing Or costtype(5) = "" Then
                mylist1(j) = "none"
            Else
                mylist1(j) = costtype(5)
            End If
            j += 1
            If costtype(6) Is Nothing Or costtype(6) = "" Then
                mylist1(j) = "none"
            Else
                mylist1(j) = costtype(6)
            End If
            j += 1
            If ganttstoplight1 Is Nothing Or ganttstoplight1 = "" Then
                mylist1(j) = "none"
            Else
                mylist1(j) = ganttstoplight1
            End If
            j += 1
            If ganttstoplight2 Is Nothing Or ganttstoplight2 = "" Then
                mylist1(j) = "none"
            Else
                mylist1(j) = ganttstoplight2
            End If
            j += 1
            If Stoplighttype Is Nothing Or Stoplighttype = "" Then
                mylist1(j) = "none"
            Else
                mylist1(j) = Stoplighttype
            End If
            j += 1
            ' A zero or negative column number is written as "0".
            If StoplightColumnnumber > 0 Then
                mylist1(j) = CStr(StoplightColumnnumber)
            Else
                mylist1(j) = "0"
            End If
            j += 1
            mylist1(j) = CStr(iShowBaseline)
            j += 1
            mylist1(j) = CStr(ganttshowdependencies)
            j += 1
            mylist1(j) = CStr(icriticaltasksRed)
            j += 1
            mylist1(j) = CStr(isDateSensitive)
            j += 1
            mylist1(j) = CStr(ganttshowcurrentdateline)
            j += 1
            mylist1(j) = CStr(shadetaskrowpercent)
            j += 1
            mylist1(j) = CStr(iAddProjectSummaryBars)
            ' Coded values are written as they are, with no "none" substitution. Values are joined
            ' without escaping, so any value containing a comma would shift every later position
            ' on reload.
            For i = 1 To 15
                j += 1
                mylist1(j) = CStr(codedcolor(i))
                j += 1
                mylist1(j) = codedcode(i)
                j += 1
                mylist1(j) = codedtitle(i)
            Next
            For i = 1 To 15
                j += 1
                mylist1(j) = codedsymbology(i)
            Next
            j += 1
            mylist1(j) = ganttoptionalsymbolsdatestatusfield
            j += 1
            mylist1(j) = ganttoptionalsymbolsnumericstatusfield
            j += 1
            mylist1(j) = codedsymbolsandbarsStatusField
            j += 1
            mylist1(j) = codedsymbolsandbarsRowNumber
            j += 1
            mylist1(j) = codedsymbolsandbarsSymbology
            j += 1
            mylist1(j) = codedsymbolsandbarsToolbox
            j += 1
            mylist1(j) = CStr(setpercentcompleteforindividualbars)
            j += 1
            mylist1(j) = StartSymbolTextLine2
            j += 1
            mylist1(j) = StartSymbolTextLine3
            j += 1
            mylist1(j) = FinishSymbolTextLine2
            j += 1
            mylist1(j) = FinishSymbolTextLine3
            j += 1
            mylist1(j) = CStr(iShowNotesOnSchedule)
            ' The nine-field groups and the seven show-note flags follow the same order
            ' GetScheduleTags reads at positions 123 to 192.
            For i = 1 To 7
                j += 1
                mylist1(j) = CStr(CCSymShape(i))
                j += 1
                mylist1(j) = CCDateField(i)
                j += 1
                mylist1(j) = CCSymText1(i)
                j += 1
                mylist1(j) = CCSymText2(i)
                j += 1
                mylist1(j) = CCSymText3(i)
                j += 1
                mylist1(j) = CCSymbolNote(i)
                j += 1
                mylist1(j) = CStr(CCBarType(i))
                j += 1
                mylist1(j) = CStr(CCLevel(i))
                j += 1
                mylist1(j) = CStr(CCPercentComplete(i))
            Next
            For i = 1 To 7
                j += 1
                mylist1(j) = CStr(CCSymShowNote(i))
            Next
            j += 1
            mylist1(j) = CodeFieldforDynamicRollup
            j += 1
            mylist1(j) = CStr(CompareCodeLength)
            For i = 16 To 30
                j += 1
                mylist1(j) = CStr(codedcolor(i))
                j += 1
                mylist1(j) = codedcode(i)
                j += 1
                mylist1(j) = codedtitle(i)
            Next
            For i = 16 To 30
                j += 1
                mylist1(j) = codedsymbology(i)
            Next
            ' Positions 0 to j-1 each get a trailing comma, and the last one does not, so the
            ' split gives back UBound 254.
            s = ""
            For i = 0 To j - 1
                s += mylist1(i) & ","
            Next i
            ' Only the final field goes through FixedUpText.
            s = s & FixedUpText(mylist1(j)) 'makes sure there are no line breaks characters in the name
            Logthis("saving scheduletag: " & s, "SaveScheduleTags", ObjMilestones)
            i = Len(s)
            ' The complete settings string is stored only in the expanded tag. The plain schedule
            ' tag is then overwritten with empty text.
            Call ObjMilestones.setexpandedscheduletag(s) 'six layers deep-needed to have this command loaded as a variant to save it this way

            Call ObjMilestones.setscheduletag("")
        Catch ex As Exception
            ' A failure partway leaves the object's tags unchanged, because both set calls come
            ' after the string is built.
            s = "E1"
            Logerrormessage(s, "SaveScheduleTags")
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Applies a highlight and a light-gray shadow of size 2 to toolbox symbols 1 to 64. It does
    ''' nothing for the "custom" and "customtemplate" modes, or unless applyshadowsandhighlights is
    ''' exactly 1.
    ''' </summary>
    Public Sub Setshadowsandhighlights(ByVal ObjMilestones As Object)
        FNname = "setshadowsandhighlights"
        Logthis("1", "setshadowsandhighlights", ObjMilestones)
        If WhichMain = "custom" Or WhichMain = "customtemplate" Then
            Exit Sub
        End If

        Dim j As Integer

        With ObjMilestones
            If applyshadowsandhighlights <> 1 Then
                'do nothing
            Else
                For j = 1 To 64
                    Call .settoolboxsymbolproperty(j, "Highlight", 1)
                    Call .settoolboxsymbolproperty(j, "ShowShadow", 1)
                    Call .settoolboxsymbolproperty(j, "ShadowSize", 2)
                    ' RGB packs the color as R + 256·G + 65536·B, so (219,219,219) gives 14408667.
                    Call .settoolboxsymbolproperty(j, "ShadowColor", RGB(219, 219, 219))
                Next
            End If
        End With
    End Sub


    ''' <summary>
    ''' Sets the chart's maximum task count and refreshes it to page 1. Zero or a negative count
    ''' does nothing beyond logging, and errors are logged as "E1".
    ''' </summary>
    Public Sub AllocTaskMemory(ByVal numberoftasks As Integer, ByVal ObjMilestones As Object)
        FNname = "AllocTaskMemory"
        Logthis("1", "AllocTaskMemory", ObjMilestones)
        Dim xp As Object
        Dim s As String
        Try

            xp = ObjMilestones
            If numberoftasks > 0 Then
                FNname = "AllocTaskMemory"
                s = "Allocating memory, ESC to cancel"
                Refreshstatusform(s, ObjMilestones)
                ' The status form is refreshed first, so the message shows before the allocation
                ' call runs.
                Call xp.SetMaxAllocatedTask(numberoftasks)
                Call Waitloop(2)

                ' Writes " . " into column 15 of row numberoftasks, which is the last allocated
                ' row.
                Call xp.PutCell(numberoftasks, 15, " . ")
                ' Moving back to page 1 before the refresh makes the redraw start at the top of
                ' the chart.
                Call xp.setcurrentpage(1)
                Call xp.refresh()
            End If
            xp = Nothing
        Catch ex As Exception
            s = "E1"
            Logerrormessage(s, "alloctaskmemory")
            Exit Sub
        End Try
    End Sub

End Module
