' Stand-in for the chart program reached through CreateObject("Milestones") (see MilestonesChart.vb).
' This file: task lines, column cells, symbols and bars, columns, toolbox, titles, fonts, legend.
Partial Public Class MilestonesChart

    ' ---------------- lines ----------------

    Friend Function EnsureLine(n As Integer) As ChartLine
        If n < 1 Then n = 1
        Do While Lines.Count < n
            Lines.Add(New ChartLine())
        Loop
        Return Lines(n - 1)
    End Function

    ''' <summary>The line, or Nothing when the chart has no such line (getters do not grow the chart).</summary>
    Friend Function LineAt(n As Object) As ChartLine
        Dim k = Whole(n)
        If k < 1 OrElse k > Lines.Count Then Return Nothing
        Return Lines(k - 1)
    End Function

    Friend Function EnsureSymbol(line As Integer, k As Integer) As Dictionary(Of String, String)
        Dim ln = EnsureLine(line)
        If k < 1 Then k = 1
        Do While ln.Symbols.Count < k
            ln.Symbols.Add(New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase))
        Loop
        Return ln.Symbols(k - 1)
    End Function

    Friend Function SymbolAt(line As Object, k As Object) As Dictionary(Of String, String)
        Dim ln = LineAt(line)
        Dim j = Whole(k)
        If ln Is Nothing OrElse j < 1 OrElse j > ln.Symbols.Count Then Return Nothing
        Return ln.Symbols(j - 1)
    End Function

    Public Function getnumberoflines() As Integer
        Return Lines.Count
    End Function

    Public Function getlastusedline() As Integer
        For n = Lines.Count To 1 Step -1
            If Not Lines(n - 1).IsEmpty Then Return n
        Next
        Return 0
    End Function

    Public Sub DeleteAllTaskLines()
        Lines.Clear()
    End Sub

    Public Sub deletetaskline(Optional line As Object = Nothing)
        Dim k = Whole(line)
        If k >= 1 AndAlso k <= Lines.Count Then Lines.RemoveAt(k - 1)
    End Sub

    Private Function LineProp(line As Object, name As String, dflt As String) As String
        Dim ln = LineAt(line)
        Dim v As String = Nothing
        If ln IsNot Nothing AndAlso ln.Props.TryGetValue(name, v) Then Return v
        Return dflt
    End Function

    Public Sub setoutlinelevel(Optional line As Object = Nothing, Optional level As Object = Nothing)
        EnsureLine(Whole(line)).Props("outlinelevel") = Txt(level)
    End Sub
    Public Function getoutlinelevel(Optional line As Object = Nothing) As Integer
        Return Whole(LineProp(line, "outlinelevel", "1"), 1)
    End Function

    Public Sub setpercentcomplete(Optional line As Object = Nothing, Optional value As Object = Nothing)
        EnsureLine(Whole(line)).Props("percentcomplete") = Txt(value)
    End Sub
    Public Function getpercentcomplete(Optional line As Object = Nothing) As Double
        Return Num(LineProp(line, "percentcomplete", "0"))
    End Function

    Public Sub settasklinegrid(Optional line As Object = Nothing, Optional a As Object = Nothing, Optional b As Object = Nothing, Optional c As Object = Nothing)
        EnsureLine(Whole(line)).Props("grid") = Txt(a) & "," & Txt(b) & "," & Txt(c)
    End Sub
    Public Sub SetTasklineHyperlink(Optional line As Object = Nothing, Optional link As Object = Nothing)
        EnsureLine(Whole(line)).Props("hyperlink") = Txt(link)
    End Sub
    Public Sub refreshtask(Optional line As Object = Nothing)
        Dim ln = LineAt(line)
        If ln IsNot Nothing Then ln.Props("refreshed") = "1"
    End Sub

    Public Sub RollUpTaskLines(Optional level As Object = Nothing)
        SetS("chart.rollupoutlinelevel", level)
    End Sub
    Public Sub SetHideBaselineSummaryBar(Optional value As Object = Nothing)
        SetS("chart.hidebaselinesummarybar", value)
    End Sub
    Public Sub SetMaxAllocatedTask(Optional value As Object = Nothing)
        SetS("chart.maxallocatedtask", value)
    End Sub
    Public Sub SetSummaryBarDisplay(Optional value As Object = Nothing)
        SetS("chart.summarybardisplay", value)
    End Sub
    Public Function getsummarybardisplay() As Integer
        Return Whole(GetS("chart.summarybardisplay", "0"))
    End Function
    Public Sub autosizerows(Optional value As Object = Nothing)
        SetS("chart.autosizerows", value)
    End Sub
    Public Function getresourcename() As String
        Return GetS("chart.resourcename")
    End Function

    ''' <summary>Start date of the task on the line: its earliest symbol that is not a baseline symbol.</summary>
    Public Function gettaskstartdate(Optional line As Object = Nothing) As String
        Return LineDate(line, False, True)
    End Function
    Public Function gettaskenddate(Optional line As Object = Nothing) As String
        Return LineDate(line, False, False)
    End Function
    Public Function gettaskbaselinestartdate(Optional line As Object = Nothing) As String
        Return LineDate(line, True, True)
    End Function
    Public Function gettaskbaselineenddate(Optional line As Object = Nothing) As String
        Return LineDate(line, True, False)
    End Function

    Private Function LineDate(line As Object, baseline As Boolean, first As Boolean) As String
        Dim ln = LineAt(line)
        If ln Is Nothing Then Return ""
        Dim dates = ln.Symbols.Where(Function(sy) IsBaseline(sy) = baseline).
            Select(Function(sy) ToDate(SymGet(sy, "date"))).Where(Function(d) d.HasValue).Select(Function(d) d.Value).ToList()
        If dates.Count = 0 Then Return ""
        Return FormatDate(If(first, dates.Min(), dates.Max()))
    End Function

    Private Function Usage(sy As Dictionary(Of String, String)) As String
        Return LCase(gettoolboxsymbolproperty(SymGet(sy, "symboltype"), "usage"))
    End Function
    Private Function IsBaseline(sy As Dictionary(Of String, String)) As Boolean
        Return Usage(sy) = "baseline"
    End Function

    ''' <summary>Adds a start symbol, a bar and an end symbol "duration" units after the start.</summary>
    Public Sub addtaskusingduration(Optional line As Object = Nothing, Optional start As Object = Nothing, Optional startType As Object = Nothing,
                                    Optional barType As Object = Nothing, Optional arg5 As Object = Nothing, Optional endType As Object = Nothing,
                                    Optional duration As Object = Nothing, Optional unit As Object = Nothing)
        Dim d0 = ToDate(start)
        If Not d0.HasValue Then Exit Sub
        Dim len = Num(duration)
        Dim d1 As Date
        Select Case LCase(Txt(unit))
            Case "hour" : d1 = d0.Value.AddHours(len)
            Case "week" : d1 = d0.Value.AddDays(7 * len)
            Case "month" : d1 = d0.Value.AddMonths(CInt(len))
            Case Else : d1 = d0.Value.AddDays(len)
        End Select
        Dim ln = EnsureLine(Whole(line))
        AddSymbol(line, d0.Value, startType, barType, ln.Symbols.Count + 2)
        ln.Symbols(ln.Symbols.Count - 1)("addarg5") = Txt(arg5)
        AddSymbol(line, d1, endType)
    End Sub

    ' ---------------- symbols and bars ----------------

    ''' <summary>Appends a symbol to the line. Arguments after the date: symbol type (toolbox row),
    ''' bar type to the next symbol, symbol index that bar goes to, three more values kept as given,
    ''' hour, minute, text lines 1-3, tag.</summary>
    Public Sub AddSymbol(Optional line As Object = Nothing, Optional symDate As Object = Nothing, Optional symbolType As Object = Nothing,
                         Optional barType As Object = Nothing, Optional barTo As Object = Nothing,
                         Optional arg6 As Object = Nothing, Optional arg7 As Object = Nothing, Optional arg8 As Object = Nothing,
                         Optional hour As Object = Nothing, Optional minute As Object = Nothing,
                         Optional text1 As Object = Nothing, Optional text2 As Object = Nothing, Optional text3 As Object = Nothing,
                         Optional tag As Object = Nothing)
        Dim ln = EnsureLine(Whole(line))
        Dim sy = EnsureSymbol(Whole(line), ln.Symbols.Count + 1)
        Dim d = ToDate(symDate)
        sy("date") = If(d.HasValue, FormatDate(d.Value), Txt(symDate))
        sy("symboltype") = Txt(If(symbolType, 1))
        sy("horizontalconnectortype") = Txt(If(barType, 0))
        sy("horizontalconnection") = Txt(If(barTo, 0))
        sy("addarg6") = Txt(If(arg6, 0))
        sy("addarg7") = Txt(If(arg7, 0))
        sy("addarg8") = Txt(If(arg8, 0))
        sy("symbolhour") = Txt(If(hour, 0))
        sy("symbolminute") = Txt(If(minute, 0))
        sy("symboltext1") = Txt(text1)
        sy("symboltext2") = Txt(text2)
        sy("symboltext3") = Txt(text3)
        sy("symboltag") = Txt(tag)
    End Sub

    ''' <summary>Property key: lower case; "SymbolText" with line number n is "symboltext&lt;n&gt;";
    ''' other names with an index other than 1 are "name|index".</summary>
    Private Shared Function SymKey(name As Object, idx As Object) As String
        Dim k = LCase(Trim(Txt(name)))
        If k = "symboltext" Then Return "symboltext" & If(idx Is Nothing, 1, Whole(idx, 1))
        If idx Is Nothing OrElse Whole(idx, 1) = 1 Then Return k
        Return k & "|" & Whole(idx)
    End Function

    Private Shared Function SymGet(sy As Dictionary(Of String, String), key As String) As String
        Dim v As String = Nothing
        If sy IsNot Nothing AndAlso sy.TryGetValue(key, v) Then Return v
        Return ""
    End Function

    Public Sub setsymbolproperty(Optional line As Object = Nothing, Optional k As Object = Nothing, Optional name As Object = Nothing,
                                 Optional value As Object = Nothing, Optional idx As Object = Nothing)
        Dim sy = EnsureSymbol(Whole(line), Whole(k))
        Dim key = SymKey(name, idx)
        If key = "date" Then
            Dim d = ToDate(value)
            sy(key) = If(d.HasValue, FormatDate(d.Value), Txt(value))
        Else
            sy(key) = Txt(value)
        End If
    End Sub

    ''' <summary>Reads a symbol property; the 4th argument is the text line for SymbolText, otherwise an
    ''' index tried first (a value like "08" after symbolhour falls back to the plain property).</summary>
    Public Function getsymbolproperty(Optional line As Object = Nothing, Optional k As Object = Nothing, Optional name As Object = Nothing,
                                      Optional idx As Object = Nothing) As String
        Dim sy = SymbolAt(line, k)
        If sy Is Nothing Then Return ""
        Dim key = SymKey(name, idx)
        If sy.ContainsKey(key) Then Return sy(key)
        Return SymGet(sy, SymKey(name, Nothing))
    End Function

    Public Function GetSymbolPropertyStringWithValues(Optional line As Object = Nothing, Optional k As Object = Nothing,
                                                      Optional name As Object = Nothing, Optional idx As Object = Nothing) As String
        Return getsymbolproperty(line, k, name, idx)
    End Function

    Public Function getnumberofsymbolsinline(Optional line As Object = Nothing) As Integer
        Dim ln = LineAt(line)
        Return If(ln Is Nothing, 0, ln.Symbols.Count)
    End Function

    Public Sub SetSymbolHyperlink(Optional line As Object = Nothing, Optional k As Object = Nothing, Optional link As Object = Nothing)
        EnsureSymbol(Whole(line), Whole(k))("hyperlink") = Txt(link)
    End Sub

    ''' <summary>1 when the symbol stands alone: no bar leaves it and none arrives at it.</summary>
    Public Function ismilestone(Optional line As Object = Nothing, Optional k As Object = Nothing) As Integer
        Dim ln = LineAt(line)
        Dim sy = SymbolAt(line, k)
        If sy Is Nothing Then Return 0
        If Whole(SymGet(sy, "horizontalconnection")) > 0 Then Return 0
        Dim j = Whole(k)
        If ln.Symbols.Any(Function(o) Whole(SymGet(o, "horizontalconnection")) = j) Then Return 0
        Return 1
    End Function

    ''' <summary>Removes symbols and renumbers the bars that point at the others.</summary>
    Private Sub RemoveSymbols(ln As ChartLine, remove As Func(Of Dictionary(Of String, String), Boolean))
        Dim keep = ln.Symbols.Where(Function(sy) Not remove(sy)).ToList()
        Renumber(ln, keep)
    End Sub

    ''' <summary>Puts the line's symbols in the new order; bar targets follow their symbols, bars to a
    ''' removed symbol are dropped.</summary>
    Private Shared Sub Renumber(ln As ChartLine, newOrder As List(Of Dictionary(Of String, String)))
        Dim old = ln.Symbols.ToList()
        For Each sy In newOrder
            For Each key In sy.Keys.Where(Function(x) x.StartsWith("horizontalconnection") AndAlso Not x.StartsWith("horizontalconnectortype")).ToList()
                Dim target = Whole(sy(key))
                If target >= 1 AndAlso target <= old.Count Then
                    Dim pos = newOrder.IndexOf(old(target - 1))
                    sy(key) = CStr(If(pos < 0, 0, pos + 1))
                End If
            Next
        Next
        ln.Symbols.Clear()
        ln.Symbols.AddRange(newOrder)
    End Sub

    Public Sub deletesymbol(Optional line As Object = Nothing, Optional k As Object = Nothing)
        Dim sy = SymbolAt(line, k)
        If sy IsNot Nothing Then RemoveSymbols(LineAt(line), Function(o) o Is sy)
    End Sub

    Public Sub DeleteAllStatusSymbols()
        For Each ln In Lines
            RemoveSymbols(ln, Function(o) Usage(o) = "status")
        Next
    End Sub

    ''' <summary>Sorts the line's symbols by date, earliest first (line 0: every line).</summary>
    Public Sub sortsymbols(Optional line As Object = Nothing)
        Dim targets = If(Whole(line) = 0, Lines.ToList(), New List(Of ChartLine) From {LineAt(line)})
        For Each ln In targets
            If ln Is Nothing Then Continue For
            Dim sorted = ln.Symbols.OrderBy(Function(sy) If(ToDate(SymGet(sy, "date")), Date.MaxValue)).ToList()
            Renumber(ln, sorted)
        Next
    End Sub

    ''' <summary>"count|line|symbol|line|symbol..." for symbols whose tag starts with the id.</summary>
    Public Function finduniqueidinsymbol(Optional id As Object = Nothing) As String
        Dim hits As New List(Of String)
        Dim want = LCase(Trim(Txt(id)))
        For n = 1 To Lines.Count
            For k = 1 To Lines(n - 1).Symbols.Count
                If want <> "" AndAlso TagId(SymGet(Lines(n - 1).Symbols(k - 1), "symboltag")) = want Then hits.Add(n & "|" & k)
            Next
        Next
        Return String.Join("|", {CStr(hits.Count)}.Concat(hits))
    End Function

    ''' <summary>"count|line|column|..." for cells whose tag is the id.</summary>
    Public Function FindUniqueIDInCell(Optional id As Object = Nothing) As String
        Dim hits As New List(Of String)
        Dim want = LCase(Trim(Txt(id)))
        For n = 1 To Lines.Count
            For Each kv In Lines(n - 1).CellTags.OrderBy(Function(x) x.Key)
                If want <> "" AndAlso TagId(kv.Value) = want Then hits.Add(n & "|" & kv.Key)
            Next
        Next
        Return String.Join("|", {CStr(hits.Count)}.Concat(hits))
    End Function

    Private Shared Function TagId(tag As String) As String
        Return LCase(Trim(If(tag, "").Split(","c)(0)))
    End Function

    Public Sub setconnectorfilltostatus(Optional value As Object = Nothing)
        SetS("chart.connectorfilltostatus", value)
    End Sub
    Public Sub setsymbolfilltostatus(Optional value As Object = Nothing)
        SetS("chart.symbolfilltostatus", value)
    End Sub
    Public Sub SetShowLinks(Optional value As Object = Nothing)
        SetS("chart.showlinks", value)
    End Sub
    Public Function GetShowLinks() As String
        Return GetS("chart.showlinks", "off")
    End Function
    Public Sub setglobalsymbolsize(Optional value As Object = Nothing)
        SetS("chart.globalsymbolsize", value)
    End Sub
    Public Sub RemoveSymbolCommands(Optional value As Object = Nothing)
        SetS("chart.removesymbolcommands", value)
    End Sub
    Public Sub setbaselinesummarysymbols(Optional a As Object = Nothing, Optional b As Object = Nothing, Optional c As Object = Nothing)
        SetS("chart.baselinesummarysymbols", Txt(a) & "," & Txt(b) & "," & Txt(c))
    End Sub
    Public Sub setsummarysymbols(Optional a As Object = Nothing, Optional b As Object = Nothing, Optional c As Object = Nothing)
        SetS("chart.summarysymbols", Txt(a) & "," & Txt(b) & "," & Txt(c))
    End Sub

    ' ---------------- cells and columns ----------------

    Public Sub putcell(Optional line As Object = Nothing, Optional col As Object = Nothing, Optional text As Object = Nothing)
        EnsureLine(Whole(line)).Cells(Whole(col)) = Txt(text)
    End Sub
    Public Function getcelltext(Optional line As Object = Nothing, Optional col As Object = Nothing) As String
        Dim ln = LineAt(line)
        Dim v As String = Nothing
        If ln IsNot Nothing AndAlso ln.Cells.TryGetValue(Whole(col), v) Then Return v
        Return ""
    End Function
    Public Sub putcelltag(Optional line As Object = Nothing, Optional col As Object = Nothing, Optional tag As Object = Nothing)
        EnsureLine(Whole(line)).CellTags(Whole(col)) = Txt(tag)
    End Sub
    Public Function getcelltag(Optional line As Object = Nothing, Optional col As Object = Nothing) As String
        Dim ln = LineAt(line)
        Dim v As String = Nothing
        If ln IsNot Nothing AndAlso ln.CellTags.TryGetValue(Whole(col), v) Then Return v
        Return ""
    End Function

    Private Shared Function ColumnKey(col As Object, name As Object) As String
        Dim k = LCase(Trim(Txt(name)))
        Select Case k
            Case "columnheadingline1" : k = "headingline1"
            Case "columnheadingline2" : k = "headingline2"
            Case "indent" : k = "indentamount"
        End Select
        Return "column." & Whole(col) & "." & k
    End Function

    Public Sub setcolumnproperty(Optional col As Object = Nothing, Optional name As Object = Nothing, Optional value As Object = Nothing)
        SetS(ColumnKey(col, name), value)
    End Sub
    Public Sub setcolumnwidth(Optional col As Object = Nothing, Optional width As Object = Nothing)
        SetS(ColumnKey(col, "width"), width)
    End Sub
    Public Sub setcalculationcolumnproperties(Optional col As Object = Nothing, Optional name As Object = Nothing, Optional value As Object = Nothing)
        SetS(ColumnKey(col, "calculation." & Txt(name)), value)
    End Sub

    ''' <summary>Stored column properties; "doescolumnhavedata" is computed from the cells (1/0).</summary>
    Public Function getcolumnproperty(Optional col As Object = Nothing, Optional name As Object = Nothing) As String
        Dim key = ColumnKey(col, name)
        If LCase(Trim(Txt(name))) = "doescolumnhavedata" Then
            Dim c = Whole(col)
            Return If(Lines.Any(Function(ln) ln.Cells.ContainsKey(c) AndAlso ln.Cells(c) <> ""), "yes", "no")
        End If
        Select Case key.Substring(key.LastIndexOf("."c) + 1)
            Case "width" : Return GetS(key, "1")
            Case "hidden" : Return If({"yes", "true", "1"}.Contains(LCase(GetS(key, "0"))), "1", "0")
            Case "indentamount" : Return GetS(key, "0")
        End Select
        Return GetS(key)
    End Function

    ' ---------------- toolbox ----------------

    Public Sub settoolboxsymbolproperty(Optional n As Object = Nothing, Optional name As Object = Nothing, Optional value As Object = Nothing)
        SetS("toolbox.symbol." & Whole(n) & "." & LCase(Txt(name)), value)
    End Sub
    Public Function gettoolboxsymbolproperty(Optional n As Object = Nothing, Optional name As Object = Nothing) As String
        Dim nm = LCase(Txt(name))
        Dim dflt = ""
        Select Case nm
            Case "usage" : dflt = "Normal"
            Case "shape" : dflt = CStr(Whole(n))
            Case "fillcolor", "outlinecolor", "verticallevel" : dflt = "0"
        End Select
        Return GetS("toolbox.symbol." & Whole(n) & "." & nm, dflt)
    End Function
    Public Sub SetToolboxHorizontalConnectorProperty(Optional n As Object = Nothing, Optional name As Object = Nothing, Optional value As Object = Nothing)
        SetS("toolbox.bar." & Whole(n) & "." & LCase(Txt(name)), value)
    End Sub
    Public Function GetToolboxConnectorProperty(Optional n As Object = Nothing, Optional name As Object = Nothing) As String
        Dim nm = LCase(Txt(name))
        Return GetS("toolbox.bar." & Whole(n) & "." & nm, If(nm = "shape", CStr(Whole(n)), "0"))
    End Function
    Public Sub SetToolboxVerticalConnectorProperty(Optional n As Object = Nothing, Optional name As Object = Nothing, Optional value As Object = Nothing)
        SetS("toolbox.verticalbar." & Whole(n) & "." & LCase(Txt(name)), value)
    End Sub
    Public Sub settoolboxproperty(Optional name As Object = Nothing, Optional value As Object = Nothing)
        SetS("toolbox." & LCase(Txt(name)), value)
    End Sub
    Public Sub applycolorthemeex(Optional theme As Object = Nothing, Optional shading As Object = Nothing, Optional toolbox As Object = Nothing, Optional gridlines As Object = Nothing)
        SetS("chart.colortheme", String.Join(",", Txt(theme), Txt(shading), Txt(toolbox), Txt(gridlines)))
    End Sub
    Public Function getcolorthemelist() As String
        Return GetS("chart.colorthemelist", "Default|Blue|Green|Gray")
    End Function

    ''' <summary>Colour n of the program's palette, as 0x00BBGGRR.</summary>
    Public Function getMilestonesColor(Optional n As Object = Nothing) As Integer
        Dim k = Whole(n)
        Dim stored = GetS("palette." & k)
        If stored <> "" Then Return Whole(stored)
        Dim c = Drawing.Color.FromArgb((k * 73) Mod 256, (k * 151) Mod 256, (k * 199) Mod 256)
        Return RGB(c.R, c.G, c.B)
    End Function

    ' ---------------- titles, fonts, legend ----------------

    Public Sub settitle1(Optional text As Object = Nothing)
        SetS("title.1", text)
    End Sub
    Public Sub settitle2(Optional text As Object = Nothing)
        SetS("title.2", text)
    End Sub
    Public Sub settitle3(Optional text As Object = Nothing)
        SetS("title.3", text)
    End Sub
    Public Function gettitle1() As String
        Return GetS("title.1")
    End Function
    Public Function gettitle2() As String
        Return GetS("title.2")
    End Function
    Public Function gettitle3() As String
        Return GetS("title.3")
    End Function
    Public Sub settitleproperty(Optional name As Object = Nothing, Optional value As Object = Nothing)
        SetS("title." & LCase(Txt(name)), value)
    End Sub

    Public Sub setfontsize(Optional item As Object = Nothing, Optional size As Object = Nothing)
        SetS("font." & Whole(item) & ".size", size)
    End Sub
    Public Function getfontsize(Optional item As Object = Nothing) As String
        Return GetS("font." & Whole(item) & ".size", "10")
    End Function
    Public Sub setfontstyle(Optional item As Object = Nothing, Optional style As Object = Nothing, Optional size As Object = Nothing)
        SetS("font." & Whole(item) & ".style", style)
        If size IsNot Nothing Then SetS("font." & Whole(item) & ".size", size)
    End Sub

    Public Sub SetLegendHeight(Optional height As Object = Nothing)
        SetS("legend.height", height)
    End Sub

    ''' <summary>2 args: legend property; 3 args: property of entry (3rd); 4 args: kept under entry (1st);
    ''' "ClearLegend" removes every entry.</summary>
    Public Sub setlegendproperty(Optional name As Object = Nothing, Optional value As Object = Nothing, Optional entry As Object = Nothing, Optional extra As Object = Nothing)
        If LCase(Txt(name)) = "clearlegend" Then
            For Each key In Settings.Keys.Where(Function(x) x.StartsWith("legend.entry.", StringComparison.OrdinalIgnoreCase)).ToList()
                Settings.Remove(key)
            Next
        ElseIf extra IsNot Nothing Then
            SetS("legend.entry." & Whole(name) & "." & Txt(value) & "." & Txt(entry), extra)
        ElseIf entry IsNot Nothing Then
            SetS("legend.entry." & Whole(entry) & "." & LCase(Txt(name)), value)
        Else
            SetS("legend." & LCase(Txt(name)), value)
        End If
    End Sub
    Public Sub setlegendsymbology(Optional entry As Object = Nothing, Optional shape As Object = Nothing, Optional a As Object = Nothing, Optional b As Object = Nothing)
        SetS("legend.entry." & Whole(entry) & ".symbology", String.Join(",", Txt(shape), Txt(a), Txt(b)))
    End Sub
    Public Sub setlegendtext(Optional entry As Object = Nothing, Optional text1 As Object = Nothing, Optional text2 As Object = Nothing)
        SetS("legend.entry." & Whole(entry) & ".text1", text1)
        If text2 IsNot Nothing Then SetS("legend.entry." & Whole(entry) & ".text2", text2)
    End Sub

    ''' <summary>"height" and "TotalNumberOfEntries" (highest entry number set) are answered.</summary>
    Public Function getlegendproperty(Optional which As Object = Nothing, Optional name As Object = Nothing) As String
        Select Case LCase(Txt(name))
            Case "totalnumberofentries"
                Dim nums = Settings.Keys.Where(Function(x) x.StartsWith("legend.entry.", StringComparison.OrdinalIgnoreCase)).
                    Select(Function(x) Whole(x.Split("."c)(2))).ToList()
                Return CStr(If(nums.Count = 0, 0, nums.Max()))
            Case "height"
                Return GetS("legend.height", "0.7")
        End Select
        Return GetS("legend." & LCase(Txt(name)))
    End Function
End Class
