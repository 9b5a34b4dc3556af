' Reads values from Microsoft Project tasks and shapes the layout of the milestone chart object
' passed in as ObjMilestones. Task values are picked by a lowercase field name, and date strings
' are checked against a year range of 1800 to 3333. The left and right column lists are compacted,
' and the page width is derived from the column widths. Filtered tasks are counted so that task
' memory can be allocated. The routines share module-level state, including FNname, ColumnLeft,
' ColumnRight, nextrightcolumn, pagesizex and currenttask, so later callers see the values set
' here.
Option Strict Off
Option Explicit On

Imports System.Math
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports Microsoft.VisualBasic
Imports System

Partial Module MPCWizFns

    ''' <summary>
    ''' Maps a progress field name to the matching task property and converts it to Double. Matching
    ''' is case-sensitive, so a name such as "%Complete" falls to Case Else and still returns
    ''' PercentComplete.
    ''' </summary>
    Public Function Getpercentcompletevalue(ByVal refreshPercentCompleteField As String, ByVal tsk As MSProject.Task, ByVal Objproject As MSProject.Project, ByVal ObjMilestones As Object) As Double
        Dim twp As Double
        Dim x As String
        twp = 0
        Try
            Select Case refreshPercentCompleteField
                Case "%complete", "percentcomplete"
                    twp = Smartobjecttostringtodouble2(tsk.PercentComplete)
                Case "physical%complete", "physicalpercentcomplete"
                    twp = Smartobjecttostringtodouble2(tsk.PhysicalPercentComplete)
                Case "%workcomplete", "percentworkcomplete"
                    twp = Smartobjecttostringtodouble2(tsk.PercentWorkComplete)
                Case "number1"
                    twp = Smartobjecttostringtodouble2(tsk.Number1)
                Case "number2"
                    twp = Smartobjecttostringtodouble2(tsk.Number2)
                Case "number3"
                    twp = Smartobjecttostringtodouble2(tsk.Number3)
                Case "number4"
                    twp = Smartobjecttostringtodouble2(tsk.Number4)
                Case "number5"
                    twp = Smartobjecttostringtodouble2(tsk.Number5)
                Case "number6"
                    twp = Smartobjecttostringtodouble2(tsk.Number6)
                Case "number7"
                    twp = Smartobjecttostringtodouble2(tsk.Number7)
                Case "number8"
                    twp = Smartobjecttostringtodouble2(tsk.Number8)
                Case "number9"
                    twp = Smartobjecttostringtodouble2(tsk.Number9)
                Case "number10"
                    twp = Smartobjecttostringtodouble2(tsk.Number10)
                Case "number11"
                    twp = Smartobjecttostringtodouble2(tsk.Number11)
                Case "number12"
                    twp = Smartobjecttostringtodouble2(tsk.Number12)
                Case "number13"
                    twp = Smartobjecttostringtodouble2(tsk.Number13)
                Case "number14"
                    twp = Smartobjecttostringtodouble2(tsk.Number14)
                Case "number15"
                    twp = Smartobjecttostringtodouble2(tsk.Number15)
                Case "number16"
                    twp = Smartobjecttostringtodouble2(tsk.Number16)
                Case "number17"
                    twp = Smartobjecttostringtodouble2(tsk.Number17)
                Case "number18"
                    twp = Smartobjecttostringtodouble2(tsk.Number18)
                Case "number19"
                    twp = Smartobjecttostringtodouble2(tsk.Number19)
                Case "number20"
                    twp = Smartobjecttostringtodouble2(tsk.Number20)
                ' Any name that is not listed, including an empty string, returns PercentComplete,
                ' so the caller always gets some progress value.
                Case Else
                    twp = Smartobjecttostringtodouble2(tsk.PercentComplete)
            End Select
        Catch ex As Exception
            ' On any exception the function returns 0, because twp was set to 0 before the Try and
            ' is assigned only after a conversion succeeds.
            x = "test"
            Logerrormessage(x, "tesete")
        End Try

        Return twp
    End Function
    ''' <summary>
    ''' When IsDate accepts the string, returns whether its year is between 1800 and 3333. Strings that IsDate rejects go through
    ''' the checks below, and any such string that gets past them still returns True.
    ''' </summary>
    Public Function SmarterIsDate(ByVal indate As String, ByVal ObjMilestones As Object) As Boolean
        Dim twb As String
        ' The result defaults to True, so a string that passes every check below, without DatePart
        ' throwing, is reported as a date.
        SmarterIsDate = True
        If IsDate(indate) Then
            ' Example: "3/15/1799" gives year 1799, which is below 1800, so the result is False;
            ' "3/15/2024" gives True.
            SmarterIsDate = Not (DatePart("yyyy", indate) < 1800 Or DatePart("yyyy", indate) > 3333)
            Exit Function
        End If
        Try
            ' Rejects placeholder text and any string shorter than 7 characters, such as "1/1/20".
            If indate = "na" Or indate = "NA" Or indate = "" Or Len(indate) < 7 Then
                SmarterIsDate = False
                Exit Function
            End If
            If indate = "12/31/0000" Then
                SmarterIsDate = False
                Exit Function
            End If
        Catch ex As Exception
            SmarterIsDate = False
            twb = "E1"
            Logerrormessage(twb, "SmarterIsDate: " & indate)
            Exit Function
        End Try
        Try
            ' If DatePart cannot convert the string, the exception is caught below and the result
            ' becomes False.
            If DatePart("yyyy", indate) < 1800 Or DatePart("yyyy", indate) > 3333 Then
                SmarterIsDate = False
            End If
        Catch ex As Exception
            SmarterIsDate = False
            twb = "E1"
            Logerrormessage(twb, "SmarterIsDate: " & indate)
        End Try

    End Function


    ''' <summary>
    ''' Sums the widths of columns 1 to 5 and 11 to 15; columns 6 to 10 are not counted. Example:
    ''' widths that total 12 set the page to 17 by 8.5 and save 17 as "pagesizex". A total of 9 or
    ''' less leaves the page size and registry unchanged.
    ''' </summary>
    Public Sub Setminpagewidth(ByVal ObjMilestones As Object)
        Dim xp As Integer
        Dim twy, twx As Double
        Dim n1 As Object
        Dim tso As String
        FNname = "setminpagewidth"
        Logthis("1", "setminpagewidth", ObjMilestones)
        Try
            twx = 0
            For xp = 1 To 5
                n1 = ObjMilestones.getcolumnproperty(xp, "width")
                twy = Smartstringtodouble(CStr(n1))
                twx = twx + twy
            Next
            For xp = 11 To 15
                n1 = ObjMilestones.getcolumnproperty(xp, "width")
                twy = Smartstringtodouble(CStr(n1))
                twx = twx + twy
                ' After the loop, nextrightcolumn is one past the last nonzero column in 11 to 15.
                ' If all five widths are zero, it keeps its earlier value.
                If twy > 0 Then
                    nextrightcolumn = xp + 1
                End If
            Next
            If twx > 9 Then
                twy = twx + 5
                ObjMilestones.setpagesize(twy, 8.5)
                pagesizex = twy
                tso = "pagesizex"
                Dim twm As String = CStr(pagesizex)
                Saveregistrysetting(tso, twm)
            End If
        Catch ex As Exception
            tso = "E1"
            Logerrormessage(tso, "setminpagewidth")
        End Try

    End Sub
    ''' <summary>
    ''' Passes the date on only when IsDate accepts it, and ignores any error raised by the chart
    ''' object.
    ''' </summary>
    Public Sub SetTheCurrentDate(ByVal currentdatein As String, ByVal Objmilestones As Object)
        If IsDate(currentdatein) Then
            Try
                With Objmilestones
                    .setCurrentDate(currentdatein)
                End With
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Acts only for the two EV SPI percentage-bar templates. Column 2 becomes a plain date field
    ''' when spibartype is "date", and a values column otherwise, and in both cases it is tagged
    ''' with spibarstring.
    ''' </summary>
    Public Sub Getevspistuff(ByVal ObjMilestones As Object)
        FNname = "getevspistuff"
        Logthis("1", "getevspistuff", ObjMilestones)
        Try
            With ObjMilestones
                If ptemplatename = "evspipercentagebar" Or ptemplatename = "evspipercentagebar(timephased)" Then
                    If spibartype = "date" Then
                        .setcolumnproperty(2, "smartcolumn", "none")
                        .setcolumnproperty(2, "columnheadingline1", "Date")
                        .setcolumnproperty(2, "columnheadingline2", "Field")
                        .setcolumnproperty(2, "columntag", spibarstring)
                    Else
                        .setcolumnproperty(2, "smartcolumn", "values")
                        .setcolumnproperty(2, "columnheadingline1", "Number")
                        .setcolumnproperty(2, "columnheadingline2", "Field")
                        .setcolumnproperty(2, "columntag", spibarstring)
                    End If
                End If
            End With
        Catch ex As Exception
            Dim tso As String
            tso = "E1"
            Logerrormessage(tso, "getevspistuff")
        End Try

    End Sub

    ''' <summary>
    ''' Reads the build nickname from the registry with a default of "none". The tag string stays
    ''' empty unless a real nickname is stored.
    ''' </summary>
    Public Sub Makenicknamestringfortag()
        Dim twl As String
        twl = "nicknameforbuild"
        Dim twm As String
        twm = "none"
        nicknameforbuild = Getregistrysetting(twl, twm)
        nicknamestringfortag = ""
        If nicknameforbuild <> "none" Then
            nicknamestringfortag = nicknameforbuild
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string when the field is "none" or the value is "NA". Values of one
    ''' character or fewer skip FormatSymbolText. If an exception occurs, the function returns
    ''' whatever was assigned before it, either empty or the unformatted value.
    ''' </summary>
    Public Function GetSymbolNoteorText(ByVal SymbolTextfield As String, ByVal tsk As MSProject.Task, ByVal Objproject As MSProject.Project, ByVal ObjMilestones As Object) As String
        GetSymbolNoteorText = ""
        Try
            If SymbolTextfield <> "none" Then
                GetSymbolNoteorText = GetTaskValue(tsk, SymbolTextfield, Objproject, ObjMilestones)
                If Len(GetSymbolNoteorText) > 1 Then
                    GetSymbolNoteorText = FormatSymbolText(GetSymbolNoteorText, SymbolTextfield)
                End If
            Else
                GetSymbolNoteorText = ""
            End If
            ' This is checked after formatting, so it clears only a final result of exactly "NA".
            If GetSymbolNoteorText = "NA" Then
                GetSymbolNoteorText = ""
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Treats "special" entries as blank, then shifts named columns left into blank slots in
    ''' ColumnLeft and ColumnRight.
    ''' </summary>
    Public Sub Checkfororspecialblankcolumns()
        Dim twa As Integer
        For twa = 1 To 5
            ' This comparison ignores case, but the later checks compare against "none" exactly.
            If LCase(ColumnLeft(twa)) = "special" Then
                ColumnLeft(twa) = "none"
            End If
            If LCase(ColumnRight(twa)) = "special" Then
                ColumnRight(twa) = "none"
            End If
        Next

        ' Walking from slot 4 down to 1 lets a value move several places in one pass. Example:
        ' none, none, "abc" becomes "abc", none, none. A gap can remain after a filled slot, as in
        ' none, "abc", none, "def", which becomes "abc", none, "def", none. Entries of two
        ' characters or fewer are never moved.
        For twa = 4 To 1 Step -1
            If ColumnLeft(twa) = "none" And ColumnLeft(twa + 1) <> "none" And Len(ColumnLeft(twa + 1)) > 2 Then
                ColumnLeft(twa) = ColumnLeft(twa + 1)
                ColumnLeft(twa + 1) = "none"
            End If
            If ColumnRight(twa) = "none" And ColumnRight(twa + 1) <> "none" And Len(ColumnRight(twa + 1)) > 2 Then
                ColumnRight(twa) = ColumnRight(twa + 1)
                ColumnRight(twa + 1) = "none"
            End If
        Next

    End Sub

    ''' <summary>
    ''' Turns a symbology index from 1 to 11 into its display label. Any other index, including 0 or
    ''' a negative value, gets the same label as index 1.
    ''' </summary>
    Public Function Symbologystring(ByVal symbologyindex As Integer) As String
        Dim stringarray(0 To 15) As String
        FNname = "symbologystring"
        stringarray(1) = "Milestone: Finish"
        stringarray(2) = "Milestone: Start"
        stringarray(3) = "Milestone: Start and Finish"
        stringarray(4) = "Milestones: S+F and BS+BF"
        stringarray(5) = "Bar: S+F"
        stringarray(6) = "Bar: BS+BF"
        stringarray(7) = "Bar: F with Slip"
        stringarray(8) = "Bars: S+F and BS+BF"
        stringarray(9) = "Bar: S+F with Status"
        stringarray(10) = "Bar: S+F with Slips"
        stringarray(11) = "Bar: BS+BF with Slips"
        If symbologyindex > 0 And symbologyindex < 12 Then
            Symbologystring = stringarray(symbologyindex)
        Else
            Symbologystring = "Milestone: Finish"
        End If

    End Function
    ''' <summary>
    ''' Counts tasks that are active, within useroutlinelevel and, when SelectionFlag is longer than
    ''' 3 characters, accepted by TaskSelectFlag. The count is left in the module-level currenttask
    ''' as well as returned.
    ''' </summary>
    Public Function Getcountoftasks(ByVal tasks As MSProject.Tasks, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object) As Integer
        Dim count As Integer
        currenttask = 0
        Logthis("1", "Getcountoftasks", ObjMilestones)
        FNname = "Getcountoftasks"
        count = 0
        For Each tsk As MSProject.Task In tasks
            ' Empty entries in the Tasks collection are skipped and are not counted.
            If (tsk Is Nothing) Then
            Else
                If Len(SelectionFlag) > 3 And TaskSelectFlag(tsk) = False Then
                    Continue For
                End If
                If tsk.Active = False Then
                    Continue For
                End If
                If tsk.OutlineLevel > useroutlinelevel Then
                    Continue For
                End If
                currenttask = currenttask + 1
                ' The check runs inside the loop, so CleanupAndEnd is called once the 20001st
                ' qualifying task is reached, without waiting for the loop to finish.
                If currenttask > 20000 Then
                    ObjMilestones.DisplayMessageBox("Microsoft Project File Exceeds 20000 Tasks")
                    CleanupAndEnd(ObjProject, ObjMilestones)
                End If
            End If
        Next
        count = currenttask
        If count > 0 Then
            ' Memory is allocated only when at least one task qualifies. The ".." put into cell
            ' (count, 15) follows that allocation, so with zero tasks neither step runs and the
            ' function returns 0.
            AllocTaskMemory(currenttask, ObjMilestones)
            ObjMilestones.putcell(currenttask, 15, "..")
            ObjMilestones.refresh()
        End If
        Getcountoftasks = count
    End Function

End Module
