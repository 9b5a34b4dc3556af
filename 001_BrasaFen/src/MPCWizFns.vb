' Helpers and shared state for writing Microsoft Project tasks onto a milestones chart object that
' is reached only through late binding, which Option Strict Off allows. The public arrays hold
' per-entry shape, level, color and pattern settings for normal, baseline and summary symbols and
' connectors, shared with the rest of the module. The routines here split long symbol notes, tag
' chart rows with a task's refresh value and code-set nickname, reset the chart's date range from
' the project dates, and attach a note to a row's last symbol. Four of the five routines catch
' exceptions, either logging a code or ignoring the error, so a failure can leave the chart partly
' updated without stopping the caller.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Partial Module MPCWizFns
    Public starthour As Integer
    Public finishhour As Integer
    Public actualstarthour As Integer
    Public baselinestarthour As Integer
    Public baselinefinishhour As Integer
    Public startminute As Integer
    Public finishminute As Integer
    Public actualstartminute As Integer
    Public baselinestartminute As Integer
    Public baselinefinishminute As Integer
    Public tempmilesobject As Object
    Public tempprojobject As MSProject.Project
    Private Declare Sub Sleep Lib "kernel32.dll" (ByVal dwMilliseconds As UInt32) 'run this line only once
    ''' <summary>
    ''' A declared bound of 50 gives 51 slots, indices 0 to 50.
    ''' </summary>
    Public ListOfCodedSets(50) As String  'make a multiple coding set list array here
    ''' <summary>
    ''' Each "(100)" array has 101 slots, indices 0 to 100, so any index used with them must stay in
    ''' that range.
    ''' </summary>
    Public SummaryStartShape(100) As Integer
    Public summaryLevel(100) As Integer
    Public Summaryfinishshape(100) As Integer
    Public SummaryConnectorShape(100) As Integer
    Public SummaryConnectorFillColor(100) As Integer
    Public SummaryConnectorLinePattern(100) As Integer
    Public SummaryConnectorFillPattern(100) As Integer
    Public SummaryConnectorlinecolor(100) As Integer
    Public SummarySymbolLineColor(100) As Integer
    Public SummarySymbolFillColor(100) As Integer
    Public baselinesummarysymbolfillcolor(100) As Integer
    Public baselinesummarysymbollineColor(100) As Integer
    Public baselinesummaryconnectorfillColor(100) As Integer
    Public baselinesummaryconnectorlineColor(100) As Integer
    Public BaselineConnectorFillColor(100) As Integer
    Public NormalSymbolFillColor(100) As Integer
    Public BaselineSymbolFillColor(100) As Integer
    Public BaselineConnectorLineColor(100) As Integer
    Public NormalSymbolLineColor(100) As Integer
    Public BaselineSymbolLineColor(100) As Integer
    Public NormalStartShape(100) As Integer
    Public NormalLevel(100) As Integer
    Public NormalFinishShape(100) As Integer
    Public NormalConnectorShape(100) As Integer
    Public NormalConnectorFillColor(100) As Integer
    Public NormalConnectorLinePattern(100) As Integer
    Public NormalConnectorFillPattern(100) As Integer
    Public NormalConnectorLineColor(100) As Integer
    Public BaselineStartShape(100) As Integer
    Public BaselineLevel(100) As Integer
    Public BaselineFinishShape(100) As Integer
    Public BaselineConnectorShape(100) As Integer
    Public BaselineConnectorLinePattern(100) As Integer
    Public BaselineConnectorFillPattern(100) As Integer
    Public BaselineSummaryStartShape(100) As Integer
    Public BaselinesummaryLevel(100) As Integer
    Public Baselinesummaryfinishshape(100) As Integer
    Public BaselinesummaryConnectorShape(100) As Integer
    Public BaselinesummaryConnectorLinePattern(100) As Integer
    Public BaselinesummaryConnectorFillPattern(100) As Integer
    Public NormalmilestoneShape(100) As Integer
    Public BaselinemilestoneShape(100) As Integer

    ''' <summary>
    ''' Splits notes longer than 140 characters into 140-character pieces, each ending in vbCrLf,
    ''' including the last piece. Notes of 140 characters or fewer come back unchanged. For example,
    ''' 300 characters gives 300/140 = 2.14, rounded up to 3 pieces: characters 1-140, 141-280
    ''' and 281-300.
    ''' </summary>
    Function Fixupsymbolnote(ByVal symbolnotetoconvert As String) As String
        'makes sure that any symbol notes over 140 chars are separated into lines of 140 chars
        'since MSP allows 2 lines of text each with up to 140 characters
        'loading in more than 140 results in them being truncated i.e. dropped without notice
        Dim startchar As Integer
        Dim numofchars As Integer
        Dim numloops As Double
        Dim lastloop As Integer
        Dim subnote As String
        Dim loopcounter As Integer
        Dim startvalue As Integer
        ' Returning the input up front covers notes of 140 characters or fewer, which skip the
        ' loop.
        Fixupsymbolnote = symbolnotetoconvert
        numofchars = Len(symbolnotetoconvert)
        startvalue = 1
        Try
            If numofchars > 140 Then
                ' The result is cleared before pieces are appended, so an exception partway
                ' through returns only the pieces built so far.
                Fixupsymbolnote = ""
                numloops = numofchars / 140
                ' Rounding up gives the piece count.
                lastloop = CInt(Math.Ceiling(numloops))
                For loopcounter = 1 To lastloop
                    If loopcounter = lastloop Then
                        ' This counts the characters left after the full pieces. For 300
                        ' characters, startvalue is 281 on the last pass, so 300 - 281 + 1 = 20
                        ' characters are taken from the right. For exactly 280 characters there
                        ' are 2 pieces, and the last takes 140.
                        startchar = numofchars - startvalue + 1
                        subnote = VB.Right(symbolnotetoconvert, startchar) & vbCrLf
                    Else
                        subnote = Mid(symbolnotetoconvert, startvalue, 140) & vbCrLf
                        startvalue = startvalue + 140
                    End If
                    Fixupsymbolnote = Fixupsymbolnote & subnote
                Next loopcounter
            End If
        Catch ex As Exception
            Logerrormessage("E1", "fixupsymbolnote")
        End Try
    End Function

    ''' <summary>
    ''' Builds one tag string from the task's value for projectrefreshvariable and writes it to
    ''' columns 1 through 20 of currentrow. Row 0 gets nothing. currentrow is ByRef but is not
    ''' changed here.
    ''' </summary>
    Public Sub Putouttaskcelltags(ByRef currentrow As Integer, ByRef TS As MSProject.Task, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        Dim offset As Integer
        Dim absoluterowmaybe As Integer
        Dim usetext As String
        usetext = GetTaskValue(TS, projectrefreshvariable, ObjProject, ObjMilestones)

        'Add the database/code set code to this first row so it can be used by the refresh and other functions to pick the subset
        'of the project for which calculations are done
        'For now the user gets 1 database/code set to work with on each SCHEDULEINTERFACE builder run and any refresh attempts
        FNname = "putouttaskcelltags"
        ' A nickname is appended after a comma only when it is longer than 2 characters and is not
        ' "none" in any letter case, so a short nickname is dropped without notice.
        If LCase(nicknameforbuild) <> "none" And nicknameforbuild <> "" And Len(nicknameforbuild) > 2 Then
            usetext = usetext & "," & nicknameforbuild
        End If

        absoluterowmaybe = SmartStringToInt(ObjMilestones.getlastusedline, 1)
        If currentrow = 0 Then
        Else
            ' When the chart's last used line, converted to an integer, is above currentrow, ".."
            ' is written into column 1 first, so the row holds some text before the tags are set.
            If absoluterowmaybe < currentrow Then
                ObjMilestones.putcell(currentrow, 1, "..")
            End If
            For offset = 1 To 20
                ObjMilestones.putcelltag(currentrow, offset, usetext)
            Next
        End If
    End Sub

    Sub RecomputeDateRanges(ByVal ObjMilestones As Object)
        Dim what As String
        Dim defaultvalue As String
        Dim NewStartDate As Date
        Dim newfinishdate As Date
        what = "resetdates"
        defaultvalue = "0"
        ResetDates = Getregistrysettinginteger(what, defaultvalue)
        ' In any interface type whose name contains "refresh", the dates are reset only when the
        ' "resetdates" registry value is 1. Its default is "0", so by default refresh runs keep
        ' the chart's existing range.
        If InStr(LCase(ProjectInterfaceType), "refresh") > 0 Then If ResetDates <> 1 Then Exit Sub

        FNname = "RecomputeDateRanges"
        ' "refreshmulti" also contains "refresh", so it reaches this line only when ResetDates is
        ' 1, and it exits here anyway.
        If ProjectInterfaceType = "refreshmulti" Then Exit Sub
        Try
            NewStartDate = ProjectStartDate
            newfinishdate = ProjectFinishDate
            ' Both dates go through the chart's own short date formatting before the range is set.
            ' The refresh call follows, so the chart is redrawn with the new range.
            ObjMilestones.setstartandenddates(FormatTheDateStringShort(ObjMilestones, NewStartDate), FormatTheDateStringShort(ObjMilestones, newfinishdate))
            ObjMilestones.refresh()
        Catch ex As Exception
            Logerrormessage("E3", "RecomputeDateRanges")
        End Try
    End Sub

    ''' <summary>
    ''' Any exception from reading or formatting the value is ignored, and the result stays an empty
    ''' string.
    ''' </summary>
    Function Getformattedsymbolornotetext(ByVal tsk As MSProject.Task, ByRef whichvalue As String, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object) As String
        Dim tempholder As String
        Getformattedsymbolornotetext = ""
        Try
            tempholder = GetTaskValue(tsk, whichvalue, ObjProject, ObjMilestones)
            Getformattedsymbolornotetext = FormatSymbolText(tempholder, whichvalue)
        Catch ex As Exception
        End Try
    End Function
    Public Sub AddNoteToLastSymbolOnRow(ByVal MilestonesObject As Object, ByVal absoluterow As Integer, ByVal note As String)
        Dim numberofsymbolsonline As Integer
        Dim registryvaluetoget As String
        Dim registrycodestring As String
        registryvaluetoget = "iShowNotesOnSchedule"
        ' Under Option Strict Off the integer 0 is converted to the string "0" and used as the
        ' default.
        registrycodestring = 0
        ' The display flag is read again on every call, outside the Try, so an error while reading
        ' the registry reaches the caller.
        iShowNotesOnSchedule = Getregistrysettinginteger(registryvaluetoget, registrycodestring)
        Try
            With MilestonesObject
                ' The symbol count is used as the index, which addresses the last symbol when the
                ' chart numbers symbols from 1.
                numberofsymbolsonline = .getnumberofsymbolsinline(absoluterow)
                .setsymbolproperty(absoluterow, numberofsymbolsonline, "SymbolNotes", note)
                .setsymbolproperty(absoluterow, numberofsymbolsonline, "SymbolNoteDisplay", iShowNotesOnSchedule)
            End With
        Catch ex As Exception
        End Try
    End Sub
End Module
