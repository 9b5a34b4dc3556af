' Stand-in for the chart program reached through CreateObject("Milestones") (see MilestonesChart.vb).
' This file: pages, dates and timescale, data graphs and value sets, schedule tags, embedded project
' data, misc properties, and the pictures (saveemf, toolbox bitmaps).
Imports System.Drawing
Imports System.IO

Partial Public Class MilestonesChart

    ' ---------------- pages ----------------

    Public Sub setlinesperpage(Optional n As Object = Nothing)
        If Whole(n) > 0 Then SetS("page.linesperpage", Whole(n))
    End Sub
    Public Function getlinesperpage() As Integer
        Return Math.Max(1, Whole(GetS("page.linesperpage", "25"), 25))
    End Function
    Public Function getnumberofpages() As Integer
        Return Math.Max(1, CInt(Math.Ceiling(Lines.Count / getlinesperpage())))
    End Function
    Public Function getpageoftaskline(Optional line As Object = Nothing) As Integer
        Return (Math.Max(1, Whole(line)) - 1) \ getlinesperpage() + 1
    End Function
    Public Sub setcurrentpage(Optional page As Object = Nothing)
        SetS("page.current", Math.Max(1, Whole(page, 1)))
    End Sub
    Public Function getcurrentpage() As Integer
        Return Math.Min(Whole(GetS("page.current", "1"), 1), getnumberofpages())
    End Function
    ''' <summary>Deletes the lines of the current page.</summary>
    Public Sub deletecurrentpage()
        Dim lpp = getlinesperpage()
        Dim first = (getcurrentpage() - 1) * lpp
        If first < Lines.Count Then Lines.RemoveRange(first, Math.Min(lpp, Lines.Count - first))
        SetS("page.current", getcurrentpage())
    End Sub
    Public Sub setpagesize(Optional width As Object = Nothing, Optional height As Object = Nothing)
        SetS("page.width", width)
        SetS("page.height", height)
    End Sub
    Public Function getpagewidth() As Double
        Return Num(GetS("page.width", "11"), 11)
    End Function
    Public Function getpageheight() As Double
        Return Num(GetS("page.height", "8.5"), 8.5)
    End Function
    ''' <summary>Height (inches) of the rows on one page: 0.25 a row.</summary>
    Public Function getscheduleheight() As Double
        Return Math.Min(Lines.Count, getlinesperpage()) * 0.25
    End Function
    Public Sub setlogarithmicview(Optional value As Object = Nothing)
        SetS("chart.logarithmicview", Whole(value))
    End Sub
    Public Function getlogarithmicview() As Integer
        Return Whole(GetS("chart.logarithmicview", "0"))
    End Function
    Public Sub setschedulegridlinesandshades(Optional which As Object = Nothing, Optional a As Object = Nothing, Optional b As Object = Nothing,
                                             Optional c As Object = Nothing, Optional d As Object = Nothing, Optional e As Object = Nothing, Optional f As Object = Nothing)
        SetS("gridlines.schedule." & Whole(which), String.Join(",", Txt(a), Txt(b), Txt(c), Txt(d), Txt(e), Txt(f)))
    End Sub
    Public Sub SetPercentCompleteGridlines(Optional which As Object = Nothing, Optional a As Object = Nothing, Optional b As Object = Nothing,
                                           Optional c As Object = Nothing, Optional d As Object = Nothing, Optional e As Object = Nothing)
        SetS("gridlines.percentcomplete." & Whole(which), String.Join(",", Txt(a), Txt(b), Txt(c), Txt(d), Txt(e)))
    End Sub

    ' ---------------- dates and timescale ----------------

    Public Sub setCurrentDate(Optional d As Object = Nothing)
        SetS("dates.current", d)
    End Sub
    Public Function getcurrentdate() As String
        Return GetS("dates.current", FormatDate(Date.Today))
    End Function
    Public Sub setstartandenddates(Optional startDate As Object = Nothing, Optional endDate As Object = Nothing)
        SetS("dates.start", startDate)
        SetS("dates.end", endDate)
    End Sub

    Private Function SymbolDates() As List(Of Date)
        Return Lines.SelectMany(Function(ln) ln.Symbols).Select(Function(sy) ToDate(SymGet(sy, "date"))).
            Where(Function(d) d.HasValue).Select(Function(d) d.Value).ToList()
    End Function

    ''' <summary>The timescale start as set, else the earliest symbol date, else today.</summary>
    Public Function GetStartDate() As String
        Dim ds = SymbolDates()
        Return GetS("dates.start", FormatDate(If(ds.Count > 0, ds.Min(), Date.Today)))
    End Function
    Public Function getenddate() As String
        Dim ds = SymbolDates()
        Return GetS("dates.end", FormatDate(If(ds.Count > 0, ds.Max(), Date.Today.AddMonths(1))))
    End Function
    Public Sub SetDateHeading(Optional row As Object = Nothing, Optional kind As Object = Nothing, Optional n As Object = Nothing)
        SetS("dateheading." & Whole(row), Txt(kind) & "," & Txt(n))
    End Sub
    Public Sub setworkdaystartendtimes(Optional a As Object = Nothing, Optional b As Object = Nothing, Optional c As Object = Nothing, Optional d As Object = Nothing,
                                       Optional e As Object = Nothing, Optional f As Object = Nothing, Optional g As Object = Nothing, Optional h As Object = Nothing)
        SetS("dates.workday", String.Join(",", Txt(a), Txt(b), Txt(c), Txt(d), Txt(e), Txt(f), Txt(g), Txt(h)))
    End Sub
    Public Function GetmilestonesDateFormat() As String
        Return GetS("dates.format", "0")
    End Function

    ' ---------------- data graphs and value sets ----------------

    Public Sub setdatagraphproperty(Optional graph As Object = Nothing, Optional name As Object = Nothing, Optional value As Object = Nothing)
        Dim nm = LCase(Txt(name))
        Dim prefix = "datagraph." & Whole(graph) & "."
        Select Case nm
            Case "clearvaluesets"
                Settings.Remove(prefix & "valuesets")
            Case "includevalueset"
                Dim cur = GetS(prefix & "valuesets")
                SetS(prefix & "valuesets", If(cur = "", Txt(value), cur & "|" & Txt(value)))
            Case Else
                SetS(prefix & nm, value)
        End Select
    End Sub
    ''' <summary>"Visible" is 1 when the graph is shown (Showgraph on) or has height; "Height" as set.</summary>
    Public Function getdatagraphproperty(Optional graph As Object = Nothing, Optional name As Object = Nothing) As String
        Dim prefix = "datagraph." & Whole(graph) & "."
        Select Case LCase(Txt(name))
            Case "visible"
                If Settings.ContainsKey(prefix & "showgraph") Then Return CStr(Whole(GetS(prefix & "showgraph")))
                Return If(Num(GetS(prefix & "height", "0")) > 0, "1", "0")
            Case "height"
                Return GetS(prefix & "height", "0")
        End Select
        Return GetS(prefix & LCase(Txt(name)))
    End Function

    ''' <summary>Value sets are known by number; a name set with Setvaluesetname finds its number.</summary>
    Private Function ValueSetKey(id As Object) As String
        Dim t = Txt(id)
        If IsNumeric(t) Then Return "valueset." & Whole(t)
        Dim named = Settings.FirstOrDefault(Function(kv) kv.Key.StartsWith("valueset.", StringComparison.OrdinalIgnoreCase) AndAlso
                                                kv.Key.EndsWith(".name", StringComparison.OrdinalIgnoreCase) AndAlso
                                                String.Equals(kv.Value, t, StringComparison.OrdinalIgnoreCase))
        If named.Key IsNot Nothing Then Return named.Key.Substring(0, named.Key.Length - 5)
        Return "valueset." & LCase(t)
    End Function

    Public Sub Setvaluesetname(Optional n As Object = Nothing, Optional name As Object = Nothing)
        SetS("valueset." & Whole(n) & ".name", name)
    End Sub
    ''' <summary>"Show" values are flags (each kept); other properties hold one value.</summary>
    Public Sub setvaluesetproperty(Optional id As Object = Nothing, Optional name As Object = Nothing, Optional value As Object = Nothing)
        If LCase(Txt(name)) = "show" Then
            SetS(ValueSetKey(id) & ".show." & LCase(Txt(value)), 1)
        Else
            SetS(ValueSetKey(id) & "." & LCase(Txt(name)), value)
        End If
    End Sub
    Private Sub ClearValues(prefix As String)
        For Each key In Settings.Keys.Where(Function(x) x.StartsWith(prefix & ".value.", StringComparison.OrdinalIgnoreCase)).ToList()
            Settings.Remove(key)
        Next
    End Sub
    Public Sub clearvalueset(Optional id As Object = Nothing)
        ClearValues(ValueSetKey(id))
    End Sub
    Public Sub clearvaluesetbynumber(Optional n As Object = Nothing)
        ClearValues("valueset." & Whole(n))
    End Sub
    Public Sub resetvaluesetdatesandvalues(Optional id As Object = Nothing)
        ClearValues(ValueSetKey(id))
    End Sub
    Private Shared Function DateKey(d As Object) As String
        Dim dd = ToDate(d)
        Return If(dd.HasValue, dd.Value.ToString("yyyy-MM-dd"), Txt(d))
    End Function
    Public Sub SetglobalValueSetValue(Optional id As Object = Nothing, Optional d As Object = Nothing, Optional value As Object = Nothing)
        SetS(ValueSetKey(id) & ".value." & DateKey(d), value)
    End Sub
    Public Function getglobalvaluesetvalue(Optional id As Object = Nothing, Optional d As Object = Nothing) As String
        Return GetS(ValueSetKey(id) & ".value." & DateKey(d), "0")
    End Function
    Public Sub setvaluesetdatealignment(Optional value As Object = Nothing)
        SetS("valueset.alignment", LCase(Txt(value)))
    End Sub
    Public Function getvaluesetdatealignment() As String
        Return GetS("valueset.alignment", "weekly")
    End Function
    Public Property GraphUnits As String
        Get
            Return GetS("valueset.graphunits", "Weekly")
        End Get
        Set(value As String)
            SetS("valueset.graphunits", value)
        End Set
    End Property
    ''' <summary>The week (Sunday) that holds the timescale start.</summary>
    Public Function getfirstweeklyvaluesetdate() As String
        Dim d = If(ToDate(GetStartDate()), Date.Today)
        Return FormatDate(d.AddDays(-CInt(d.DayOfWeek)))
    End Function

    ' ---------------- tags, refresh list, embedded project data ----------------

    Public Sub setscheduletag(Optional tag As Object = Nothing)
        SetS("chart.scheduletag", tag)
    End Sub
    Public Sub setexpandedscheduletag(Optional tag As Object = Nothing)
        SetS("chart.expandedscheduletag", tag)
    End Sub
    Public Function getexpandedscheduletag() As String
        Return GetS("chart.expandedscheduletag")
    End Function
    ''' <summary>The chart's list of Project files ("&lt;nickname&gt;path||||..."), kept in the chart file.</summary>
    Public Function GetProjectRefreshList() As String
        Return GetS("chart.refreshlist")
    End Function
    Public Function milesxmlgetnumberoftasks() As Integer
        Return Whole(GetS("milesxml.numberoftasks", CStr(Lines.Count)))
    End Function
    Public Function milesxmlgetprojectname() As String
        Return GetS("milesxml.projectname", gettitle1())
    End Function
    Public Function milesxmlGetProjectStart() As String
        Return GetS("milesxml.projectstart", GetStartDate())
    End Function
    Public Function milesxmlGetProjectFinish() As String
        Return GetS("milesxml.projectfinish", getenddate())
    End Function
    Public Function MilesXMLGetProjectStatusDate() As String
        Return GetS("milesxml.projectstatusdate", getcurrentdate())
    End Function

    ' ---------------- misc properties ----------------

    Public Sub setmiscproperty(Optional name As Object = Nothing, Optional value As Object = Nothing)
        SetS("misc." & LCase(Txt(name)), value)
    End Sub
    Public Function GetMiscProperty(Optional name As Object = Nothing) As String
        Return GetS("misc." & LCase(Txt(name)), "0")
    End Function

    ' ---------------- pictures ----------------

    ''' <summary>Writes a picture of the current page (PNG content, whatever the file name says):
    ''' titles, each row's column-1 text, its bars and symbols placed by date.</summary>
    Public Sub saveemf(Optional path As Object = Nothing)
        Dim p = LocalPath(Txt(path))
        Dim lpp = getlinesperpage()
        Dim first = (getcurrentpage() - 1) * lpp
        Dim rows = Lines.Skip(first).Take(lpp).ToList()
        Dim ds = SymbolDates()
        Dim d0 = If(ToDate(GetStartDate()), Date.Today)
        Dim d1 = If(ToDate(getenddate()), d0.AddDays(30))
        If d1 <= d0 Then d1 = d0.AddDays(1)
        Const W = 1100, RowH = 22, Top = 70, LeftW = 260
        Dim h = Top + Math.Max(1, rows.Count) * RowH + 20
        Using bmp As New Bitmap(W, h), g = Graphics.FromImage(bmp), f As New Font(FontFamily.GenericSansSerif, 9), ft As New Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold)
            g.Clear(Color.White)
            g.DrawString(gettitle1(), ft, Brushes.Black, 10, 5)
            g.DrawString(gettitle2() & "  " & gettitle3(), f, Brushes.Black, 10, 28)
            g.DrawString(FormatDate(d0) & " - " & FormatDate(d1), f, Brushes.Gray, LeftW, 50)
            Dim x = Function(o As String) As Single
                        Dim d = If(ToDate(o), d0)
                        Return CSng(LeftW + (W - LeftW - 20) * (d - d0).TotalDays / (d1 - d0).TotalDays)
                    End Function
            For r = 0 To rows.Count - 1
                Dim y = Top + r * RowH
                g.DrawLine(Pens.LightGray, 0, y + RowH, W, y + RowH)
                Dim cell1 As String = Nothing
                rows(r).Cells.TryGetValue(1, cell1)
                g.DrawString(If(cell1, "").Split({vbCr, vbLf}, StringSplitOptions.None)(0), f, Brushes.Black, 5, y + 4)
                Dim syms = rows(r).Symbols
                For Each sy In syms
                    Dim target = Whole(SymGet(sy, "horizontalconnection"))
                    If target >= 1 AndAlso target <= syms.Count Then
                        g.FillRectangle(Brushes.SteelBlue, Math.Min(x(SymGet(sy, "date")), x(SymGet(syms(target - 1), "date"))), y + 8,
                                        Math.Abs(x(SymGet(syms(target - 1), "date")) - x(SymGet(sy, "date"))), 6)
                    End If
                Next
                For Each sy In syms
                    Dim sx = x(SymGet(sy, "date"))
                    g.FillPolygon(Brushes.DarkRed, {New PointF(sx, y + 3), New PointF(sx + 6, y + 11), New PointF(sx, y + 19), New PointF(sx - 6, y + 11)})
                    Dim t = SymGet(sy, "symboltext1")
                    If t <> "" Then g.DrawString(t, f, Brushes.Black, sx + 8, y + 4)
                Next
            Next
            Dim dir = IO.Path.GetDirectoryName(IO.Path.GetFullPath(p))
            If Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)
            bmp.Save(p, Imaging.ImageFormat.Png)
        End Using
    End Sub

    ''' <summary>A small picture file for toolbox item n (kind: symbol, bar, combo), made once.</summary>
    Private Shared Function ToolboxPicture(kind As String, n As Integer) As String
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "milestones-stand-in", "bitmaps")
        Directory.CreateDirectory(dir)
        Dim p = IO.Path.Combine(dir, kind & n & ".png")
        If File.Exists(p) Then Return p
        Using bmp As New Bitmap(32, 16), g = Graphics.FromImage(bmp), f As New Font(FontFamily.GenericSansSerif, 6)
            g.Clear(Color.White)
            If kind = "symbol" Then
                g.FillEllipse(Brushes.DarkRed, 10, 2, 12, 12)
            Else
                g.FillRectangle(Brushes.SteelBlue, 1, 5, 30, 6)
            End If
            g.DrawString(CStr(n), f, Brushes.Black, 0, 0)
            bmp.Save(p, Imaging.ImageFormat.Png)
        End Using
        Return p
    End Function

    Public Function getsymbolbitmapex(Optional n As Object = Nothing, Optional height As Object = Nothing) As String
        Return ToolboxPicture("symbol", Whole(n))
    End Function
    Public Function Getconnectorbitmap(Optional n As Object = Nothing) As String
        Return ToolboxPicture("bar", Whole(n))
    End Function
    Public Function Getconnectorbitmapex(Optional n As Object = Nothing, Optional a As Object = Nothing, Optional b As Object = Nothing) As String
        Return ToolboxPicture("bar", Whole(n))
    End Function
    Public Function GetComboBitmap(Optional n As Object = Nothing) As String
        Return ToolboxPicture("combo", Whole(n))
    End Function
End Class
