' Scales a milestone chart's fonts, column widths, data graph line heights and symbol sizes to the
' page size and row density, and sets one row's outline level within fixed bounds. Both routines
' drive a chart object passed as Object, so every chart call is late-bound and resolved at run
' time. They share module-level state: page size, lines per page, template and legend flags, and
' the FNname/errortext pair each routine updates as it runs so a logged error carries context.
' Errors inside either routine are caught and logged, not raised to the caller.
Imports MSProject = Microsoft.Office.Interop.MSProject

Partial Module MPCMilespcaux


    Public Sub Setfontandsymbolsizes(ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        ' Each early exit jumps to the closing label, leaving the chart untouched, for the
        ' custom-template main mode, the listed templates, a custom coded or construct template,
        ' or when sizing is switched off.
        If WhichMain = "customtemplate" Then GoTo 100
        Dim scheduleheight As Double
        FNname = "Setfontandsymbolsizes"
        errortext = " scheduleheight: " & scheduleheight
        If ptemplatename = "basicgantt4" Then GoTo 100
        If ptemplatename = "basicgantt3" Then GoTo 100
        If ptemplatename = "wallsizedgantt" Then GoTo 100
        If ptemplatename = "codedsymbolsandbars" And IUseCustomCodedSymbolsAndBarsTemplate = 1 Then GoTo 100
        If ptemplatename = "codedoutlined" And IUseCustomCodedSymbolsAndBarsTemplate = 1 Then GoTo 100
        If BUsingCustomConstructTemplate = True Then GoTo 100
        If bSetFontandSymbolSize = False Then GoTo 100
        Try
            Dim legendheight As Double
            Dim legendfontsize As Integer
            Dim primaryfontsize As Integer
            Dim datagraphlineheight As Double
            Dim headerfontsize As Integer
            Dim headerfontsizehalflines As Integer
            Dim valuefontsize As Integer
            Dim ppfontsize As Integer
            Dim pdfontsize As Integer
            Dim abfontsize As Integer
            Dim taskfontsizetall As Integer
            Dim taskfontsizemedium As Integer
            Dim taskheight As Double
            Dim linespacing As Double
            Dim symbolmultiplier As Double
            Dim findfactor As Integer
            Dim dd As Double
            Dim dummy As Double
            Dim rowfontsize As Integer

            headerfontsize = 8
            columnfontsize = 9
            legendheight = 1
            legendfontsize = 8
            headerfontsizehalflines = 20
            taskfontsizetall = 18
            taskfontsizemedium = 16
            valuefontsize = 12
            ppfontsize = 10
            pdfontsize = 8
            abfontsize = 8
            symbolmultiplier = 1
            rowfontsize = 10
            Dim bstring As String
            Dim columnexists As Integer
            Dim magnificationx As Double
            Dim magnificationy As Double
            Dim inewheight As Double
            Dim index As Integer


            ' Both magnifications are taken before the small-page fallback below, so the fallback
            ' to 11 by 8.5 changes the globals but not the scaling computed here.
            magnificationy = pagesizey  'default values for a gnatt page
            magnificationx = pagesizex
            ' The width factor is the page width over 22, e.g. 44 gives 2, so a column 1.5 wide
            ' becomes 3.0; anything 22 or narrower clamps to 1 below and leaves widths and graph
            ' heights unchanged.
            inewheight = magnificationx / 11 / 2
            If pagesizex < 3 Or pagesizey < 3 Then
                pagesizex = 11
                pagesizey = 8.5
            End If


            If inewheight < 1 Then
                inewheight = 1
            End If
            ' The tiers are cascading Ifs, so the highest threshold passed wins; a height of 24
            ' applies the 10, 15 and 20 tiers and ends with row font 18 and legend font 16. A
            ' height above 9 but at most 10 matches no tier and keeps the defaults, including row
            ' font 10 rather than 9.
            If magnificationy > 9 Then
                If magnificationy > 10 Then
                    legendheight = 1
                    legendfontsize = 8
                    headerfontsizehalflines = 20
                    taskfontsizetall = 18
                    taskfontsizemedium = 16
                    valuefontsize = 12
                    ppfontsize = 10
                    pdfontsize = 8
                    abfontsize = 8
                    symbolmultiplier = 1
                    rowfontsize = 9
                End If
                If magnificationy > 15 Then
                    legendheight = 1.5
                    legendfontsize = 14
                    headerfontsizehalflines = 28
                    taskfontsizetall = 24
                    taskfontsizemedium = 22
                    valuefontsize = 20
                    ppfontsize = 14
                    pdfontsize = 12
                    abfontsize = 12
                    symbolmultiplier = 1
                    rowfontsize = 14
                End If
                If magnificationy > 20 Then
                    legendheight = 2
                    legendfontsize = 16
                    headerfontsizehalflines = 36
                    taskfontsizetall = 28
                    taskfontsizemedium = 28
                    valuefontsize = 26
                    ppfontsize = 16
                    pdfontsize = 14
                    abfontsize = 14
                    symbolmultiplier = 1
                    rowfontsize = 18
                End If
                If magnificationy > 30 Then
                    legendheight = 2
                    legendfontsize = 24
                    headerfontsizehalflines = 48
                    taskfontsizetall = 36
                    taskfontsizemedium = 36
                    valuefontsize = 30
                    ppfontsize = 24
                    pdfontsize = 22
                    abfontsize = 22
                    rowfontsize = 24
                    symbolmultiplier = 1
                End If
            End If
            'this code assumes a 3 line header and a 3 line ds header
            ObjMilestones.setfontsize(3, headerfontsizehalflines)
            ' Font slots 3 to 9 and 22 take the tier values; slots 1 and 2 are set later from the
            ' row density.
            ObjMilestones.setfontsize(4, taskfontsizetall)
            ObjMilestones.setfontsize(5, taskfontsizemedium)
            ObjMilestones.setfontsize(6, valuefontsize)
            ObjMilestones.setfontsize(7, ppfontsize)
            ObjMilestones.setfontsize(8, pdfontsize)
            ObjMilestones.setfontsize(9, abfontsize)
            ObjMilestones.setfontsize(22, legendfontsize)

            ' Only columns whose hidden property reads 0 are widened; each width is read back as
            ' text, converted and multiplied by the width factor.
            For findfactor = 1 To 20                 ' this section sets the table font and width factor
                columnexists = ObjMilestones.getcolumnproperty(findfactor, "hidden")
                If columnexists = 0 Then
                    dd = Smartstringtodouble(CStr(ObjMilestones.getcolumnproperty(findfactor, "width")))
                    dd = dd * inewheight
                    ObjMilestones.setcolumnwidth(findfactor, dd)
                End If
            Next findfactor

            ' Slots 12 to 21 and 24 to 33 both receive the row font size, not the legend font
            ' size.
            For findfactor = 12 To 21 ' adjust the rows fond size ittems self header lines
                ObjMilestones.setfontsize(findfactor, rowfontsize)
            Next findfactor

            'adjust the  legend font size
            For findfactor = 24 To 33 ' adjust the legend font size
                ObjMilestones.setfontsize(findfactor, rowfontsize)
            Next findfactor

            index = 1
            Dim datagraphvisible As Integer
            Do
                datagraphvisible = ObjMilestones.getdatagraphproperty(index, "Visible") 'returns a 1 if line is currently visible
                If datagraphvisible = 1 Then
                    datagraphlineheight = Smartstringtodouble(CStr(ObjMilestones.getdatagraphproperty(index, "Height")))
                    datagraphlineheight = datagraphlineheight * inewheight
                    ObjMilestones.setdatagraphproperty(index, "height", datagraphlineheight)
                End If
                index = index + 1
            Loop Until index > 3

            scheduleheight = Smartstringtodouble(CStr(ObjMilestones.getscheduleheight))
            ' A lines-per-page value under 3 is replaced in the shared global with 12, which also
            ' guards the division below against zero.
            If LinesPerPage < 3 Then LinesPerPage = 12
            errortext = "pagesizex: " & pagesizex & " linesperpage: " & LinesPerPage
            ' The per-line height picks the symbol tier, e.g. a schedule height of 9 over 12 lines
            ' gives 0.75, which passes 0.28 and 0.7 but not 0.99, yielding task height 0.7,
            ' spacing 1.3 and primary font 12.
            dummy = scheduleheight / LinesPerPage
            taskheight = 0.6
            linespacing = 1.2
            primaryfontsize = 9
            headerfontsize = 7
            ' As with the font tiers, these apply only when the page height exceeds 9; otherwise
            ' the defaults of 0.6, 1.2, 9 and 7 stand.
            If magnificationy > 9 Then
                If dummy > 0.28 Then
                    taskheight = 0.6
                    linespacing = 1.2
                    primaryfontsize = 10
                    headerfontsize = 8
                End If
                If dummy > 0.7 Then
                    taskheight = 0.7
                    linespacing = 1.3
                    primaryfontsize = 12
                    headerfontsize = 8
                End If
                If dummy > 0.99 Then
                    taskheight = 0.75
                    linespacing = 1.4
                    primaryfontsize = 14
                    headerfontsize = 8
                End If
                If dummy > 2 Then
                    taskheight = 1
                    linespacing = 1.5
                    primaryfontsize = 16
                    headerfontsize = 10
                End If
            End If


            For findfactor = 1 To 20                 ' this section sets the table font and width factor
                ' Calculated, value, percent-complete, stoplight and value-set columns, plus any
                ' whose normalised name starts with ev or du, get the line spacing as their symbol
                ' size.
                bstring = MPCWizFns.FixedUpText(CStr(ObjMilestones.getcolumnproperty(findfactor, "SmartColumn")))
                If bstring = "values" Or bstring = "calculation" Or bstring = "percentcomplete" Or bstring = "stoplight" Or bstring = "valueset" Then
                    ObjMilestones.SetCalculationColumnProperties(findfactor, "SymbolSize", linespacing)
                End If
                bstring = Left(bstring, 2)
                If bstring = "ev" Or bstring = "du" Then
                    ObjMilestones.SetCalculationColumnProperties(findfactor, "SymbolSize", linespacing)
                End If
                ' Every column 1 to 20, hidden or not, has its font size property set to -1.
                ObjMilestones.setcolumnproperty(findfactor, "fontsize", -1)
            Next findfactor

            'Do primary - top header line
            ObjMilestones.setfontsize(1, primaryfontsize)
            'Do nineth header line
            ObjMilestones.setfontsize(2, headerfontsize)
            ObjMilestones.setlegendproperty("symbolsize", 1)
            ' The global symbol size follows the task height chosen from the row density, while
            ' the legend's own symbol size stays fixed at 1.
            ObjMilestones.setglobalsymbolsize(taskheight)
            If iShowLegend = 1 Then 'Has Legend - always call this to turn legend off
                ObjMilestones.SetLegendHeight(legendheight)
            Else
                ObjMilestones.SetLegendHeight(0.0)
            End If
        Catch ex As Exception
            ' Any failure skips the remaining steps; control still falls through to the closing
            ' label.
            Logerrormessage("E1", "Setfontandsymbolsizes")
        End Try




100:
        ' Reached by every exit, so errortext always ends as finish.
        errortext = "finish"
    End Sub

    '*************************************************************************************************
    Public Sub SetFixOutlineLevel(ByRef currentrow As Integer, ByVal level As Short, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        FNname = "SetFixOutlineLevel"
        Logthis("1", "SetFixOutlineLevel", ObjMilestones)
        With ObjMilestones
            Try
                errortext = "Start"
                ' The chart's line count comes back as text and is converted; a row beyond it is
                ' skipped without changing anything.
                Dim ilines As Integer = SmartStringToInt(CStr(.getnumberoflines), 10)
                If currentrow > ilines Then
                    GoTo 100
                End If
                ' When the lowest outline level is 0 the level is shifted up by one, e.g. 0
                ' becomes 1, so zero-based levels land in the chart's range.
                If LowestOutlineLevel = 0 Then
                    level = level + 1
                End If
                ' The result is clamped to 1 through 20; a level of 25 with the shift becomes 26
                ' and is stored as 20. The level is passed by value, so the caller's copy is
                ' unchanged.
                If level < 1 Then
                    level = 1
                End If
                If level > 20 Then level = 20
                .setoutlinelevel(currentrow, level)
                errortext = "finish"
            Catch ex As Exception
                Logerrormessage("E1", "SetFixOutlineLevel")
            End Try
100:
            ' Also reached after a caught error or a skipped row, so errortext reads finish on
            ' every path.
            errortext = "finish"
        End With
    End Sub
    '*************************************************************************************************

End Module
