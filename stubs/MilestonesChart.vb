' Stand-in for the chart program that the add-in and the engine reach late-bound through
' CreateObject("Milestones") and GetObject(<chart file>). It keeps one chart in memory (rows with
' column cells and symbols, titles, legend, toolbox, columns, graphs, settings), answers its getters
' from that state, writes the chart as a plain text file (one item a line) and reads it back.
' This file: state, the text file format, files/application/window/message members.
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("Milestones"), ComVisible(True)>
Public Class MilestonesChart

    ''' <summary>One row (task line) of the chart.</summary>
    Public Class ChartLine
        Public Cells As New Dictionary(Of Integer, String)
        Public CellTags As New Dictionary(Of Integer, String)
        Public Props As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Symbols As New List(Of Dictionary(Of String, String))
        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return Symbols.Count = 0 AndAlso Not Cells.Values.Any(Function(s) s <> "")
            End Get
        End Property
    End Class

    ''' <summary>Rows, index 0 is line 1.</summary>
    Public ReadOnly Lines As New List(Of ChartLine)
    ''' <summary>Every other setting, keyed "group.key" (e.g. "title.1", "column.3.width", "misc.worksaturday").</summary>
    Public ReadOnly Settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    ''' <summary>The file this chart was loaded from (empty for a new chart).</summary>
    Public Property FilePath As String = ""
    ''' <summary>Log entries and messages the chart received (kept in memory, also written on save).</summary>
    Public ReadOnly Log As New List(Of String)

    ''' <summary>Charts open in this process, as the program's open windows.</summary>
    Public Shared ReadOnly OpenCharts As New List(Of MilestonesChart)

    Private Const FileHeader As String = "MILESTONES STAND-IN CHART 1"
    Private Const NewLineMark As String = ChrW(182)   ' stands for a line break inside a value

    Public Sub New()
        SyncLock OpenCharts
            OpenCharts.Add(Me)
        End SyncLock
    End Sub

    ' ---------------- helpers ----------------

    Friend Shared Function Txt(o As Object) As String
        If o Is Nothing OrElse TypeOf o Is DBNull Then Return ""
        If TypeOf o Is Date Then Return FormatDate(CDate(o))
        If TypeOf o Is Boolean Then Return If(CBool(o), "1", "0")
        Return CStr(o)
    End Function

    Friend Shared Function Num(o As Object, Optional dflt As Double = 0) As Double
        Dim t = Txt(o).Trim()
        If t = "" Then Return dflt
        Dim d As Double
        If Double.TryParse(t, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d) Then Return d
        If Double.TryParse(t, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, d) Then Return d
        Select Case t.ToLowerInvariant()
            Case "on", "yes", "true" : Return 1
            Case "off", "no", "false", "0ff" : Return 0
        End Select
        Return dflt
    End Function

    Friend Shared Function Whole(o As Object, Optional dflt As Integer = 0) As Integer
        Return CInt(Math.Round(Num(o, dflt)))
    End Function

    Friend Shared Function FormatDate(d As Date) As String
        If d.TimeOfDay = TimeSpan.Zero Then Return d.ToString("d")
        Return d.ToString("g")
    End Function

    ''' <summary>Reads a date given as Date or as text (current culture first, then invariant).</summary>
    Friend Shared Function ToDate(o As Object) As Date?
        If o Is Nothing Then Return Nothing
        If TypeOf o Is Date Then Return CDate(o)
        Dim t = Txt(o).Trim()
        If t = "" OrElse t.Equals("NA", StringComparison.OrdinalIgnoreCase) Then Return Nothing
        Dim d As Date
        If Date.TryParse(t, Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, d) Then Return d
        If Date.TryParse(t, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
        Return Nothing
    End Function

    Friend Function GetS(key As String, Optional dflt As String = "") As String
        Dim v As String = Nothing
        If Settings.TryGetValue(key, v) Then Return v
        Return dflt
    End Function

    Friend Sub SetS(key As String, value As Object)
        Settings(key) = Txt(value)
    End Sub

    ''' <summary>Turns a path as the callers build it (Windows separators, any case) into one that
    ''' exists here when it can: backslashes become the local separator and each part is matched
    ''' without regard to case.</summary>
    Public Shared Function LocalPath(path As String) As String
        If path Is Nothing Then Return ""
        Dim p = path.Trim()
        If IO.Path.DirectorySeparatorChar = "/"c Then
            p = p.Replace("\"c, "/"c)
            If p.Length >= 2 AndAlso p(1) = ":"c Then p = p.Substring(2)
            Do While p.Contains("//")
                p = p.Replace("//", "/")
            Loop
        End If
        If File.Exists(p) OrElse Directory.Exists(p) Then Return p
        ' match each part case-insensitively
        Dim parts = p.Split(IO.Path.DirectorySeparatorChar)
        Dim cur = If(p.StartsWith(IO.Path.DirectorySeparatorChar), IO.Path.DirectorySeparatorChar.ToString(), "")
        If cur = "" AndAlso Not IO.Path.IsPathRooted(p) Then cur = "."
        For k = 0 To parts.Length - 1
            If parts(k) = "" Then Continue For
            Dim nxt = IO.Path.Combine(cur, parts(k))
            If Not (File.Exists(nxt) OrElse Directory.Exists(nxt)) AndAlso Directory.Exists(cur) Then
                Dim found = Directory.GetFileSystemEntries(cur).FirstOrDefault(
                    Function(e) String.Equals(IO.Path.GetFileName(e), parts(k), StringComparison.OrdinalIgnoreCase))
                If found IsNot Nothing Then nxt = found
            End If
            cur = nxt
        Next
        ' a file still to be written: keep the folder as found
        If File.Exists(cur) OrElse Directory.Exists(cur) OrElse Directory.Exists(IO.Path.GetDirectoryName(cur)) Then Return cur
        Return p
    End Function

    Private Shared Function Enc(v As String) As String
        Return If(v, "").Replace(vbCrLf, NewLineMark).Replace(vbCr, NewLineMark).Replace(vbLf, NewLineMark)
    End Function

    Private Shared Function Dec(v As String) As String
        Return v.Replace(NewLineMark, vbCrLf)
    End Function

    ' ---------------- the text file ----------------

    ''' <summary>The chart as text, one item a line:
    '''   setting &lt;group.key&gt;=value
    '''   line &lt;n&gt; prop &lt;name&gt;=value | line &lt;n&gt; col &lt;c&gt;=text | line &lt;n&gt; celltag &lt;c&gt;=tag
    '''   symbol &lt;n&gt; &lt;k&gt; &lt;property&gt;=value     (k = position of the symbol on line n)
    '''   log=text</summary>
    Public Function ToText() As String
        Dim sb As New Text.StringBuilder()
        sb.AppendLine(FileHeader)
        sb.AppendLine("lines=" & Lines.Count)
        For Each kv In Settings.OrderBy(Function(x) x.Key, StringComparer.OrdinalIgnoreCase)
            sb.AppendLine("setting " & kv.Key & "=" & Enc(kv.Value))
        Next
        For n = 1 To Lines.Count
            Dim ln = Lines(n - 1)
            For Each kv In ln.Props
                sb.AppendLine("line " & n & " prop " & kv.Key & "=" & Enc(kv.Value))
            Next
            For Each kv In ln.Cells.OrderBy(Function(x) x.Key)
                sb.AppendLine("line " & n & " col " & kv.Key & "=" & Enc(kv.Value))
            Next
            For Each kv In ln.CellTags.OrderBy(Function(x) x.Key)
                sb.AppendLine("line " & n & " celltag " & kv.Key & "=" & Enc(kv.Value))
            Next
            For k = 1 To ln.Symbols.Count
                For Each kv In ln.Symbols(k - 1)
                    sb.AppendLine("symbol " & n & " " & k & " " & kv.Key & "=" & Enc(kv.Value))
                Next
            Next
        Next
        For Each entry In Log
            sb.AppendLine("log=" & Enc(entry))
        Next
        Return sb.ToString()
    End Function

    ''' <summary>Replaces the chart with the one in the text (the reverse of ToText).</summary>
    Public Sub FromText(text As String)
        Lines.Clear() : Settings.Clear() : Log.Clear()
        For Each raw In text.Split({vbCrLf, vbLf}, StringSplitOptions.None)
            Dim eq = raw.IndexOf("="c)
            If eq < 0 Then Continue For
            Dim key = raw.Substring(0, eq)
            Dim value = Dec(raw.Substring(eq + 1))
            Dim w = key.Split(" "c)
            Select Case w(0)
                Case "lines"
                    EnsureLine(Whole(value))
                Case "setting"
                    Settings(key.Substring(8)) = value
                Case "log"
                    Log.Add(value)
                Case "line"
                    Dim ln = EnsureLine(Whole(w(1)))
                    Dim rest = String.Join(" ", w.Skip(3))
                    Select Case w(2)
                        Case "prop" : ln.Props(rest) = value
                        Case "col" : ln.Cells(Whole(rest)) = value
                        Case "celltag" : ln.CellTags(Whole(rest)) = value
                    End Select
                Case "symbol"
                    Dim sym = EnsureSymbol(Whole(w(1)), Whole(w(2)))
                    sym(String.Join(" ", w.Skip(3))) = value
            End Select
        Next
    End Sub

    ''' <summary>Writes the chart to a text file; returns the path written.</summary>
    Public Function SaveFile(Optional path As Object = Nothing) As String
        Dim p = Txt(path)
        If p = "" Then p = FilePath
        If p = "" Then p = IO.Path.Combine(ResultFolder(), "chart" & (OpenCharts.IndexOf(Me) + 1) & ".mlq.txt")
        p = LocalPath(p)
        Dim dir = IO.Path.GetDirectoryName(IO.Path.GetFullPath(p))
        If Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)
        File.WriteAllText(p, ToText())
        FilePath = p
        Return p
    End Function

    Public Function SaveAs(Optional path As Object = Nothing) As String
        Return SaveFile(path)
    End Function

    ''' <summary>Folder where charts are written when they have no file of their own:
    ''' $MILESTONES_STUB_OUT, else &lt;temp&gt;/milestones-stand-in.</summary>
    Public Shared Function ResultFolder() As String
        Dim f = Environment.GetEnvironmentVariable("MILESTONES_STUB_OUT")
        If String.IsNullOrEmpty(f) Then f = IO.Path.Combine(IO.Path.GetTempPath(), "milestones-stand-in")
        Return f
    End Function

    ''' <summary>Reads a chart file; returns False when it is missing or not a stand-in chart.</summary>
    Friend Function ReadFile(path As Object) As Boolean
        Dim p = LocalPath(Txt(path))
        If Not File.Exists(p) Then
            Log.Add("could not load " & Txt(path))
            Return False
        End If
        Dim text = File.ReadAllText(p)
        If Not text.StartsWith(FileHeader) Then
            Log.Add("not a chart file: " & Txt(path))
            Return False
        End If
        FromText(text)
        Return True
    End Function

    ' ---------------- files, application, window ----------------

    Public Sub loadfile(Optional path As Object = Nothing)
        If ReadFile(path) Then FilePath = LocalPath(Txt(path))
    End Sub

    ''' <summary>Loads a template: the chart takes its settings and rows but keeps no file name.
    ''' Returns 1 when loaded, 0 when not.</summary>
    Public Function LoadFileAsTemplate(Optional path As Object = Nothing) As Integer
        Dim keepName = FilePath
        If Not ReadFile(path) Then Return 0
        FilePath = keepName
        Return 1
    End Function

    Public Function LoadFileAsTemplateRC(Optional path As Object = Nothing) As Integer
        Return LoadFileAsTemplate(path)
    End Function

    ''' <summary>Closes the chart window; "nosave"/"nosaveexit" close without writing.</summary>
    Public Sub close(Optional mode As Object = Nothing)
        If InStr(LCase(Txt(mode)), "nosave") = 0 Then SaveFile()
        SyncLock OpenCharts
            OpenCharts.Remove(Me)
        End SyncLock
    End Sub

    ''' <summary>The chart is left open for the user: here it is written out so the run's result can
    ''' be read, to ResultFolder as <its file name or chartN.mlq>.txt.</summary>
    Public Sub KeepScheduleOpen()
        SetS("window.keptopen", 1)
        Dim name = If(FilePath <> "", IO.Path.GetFileName(FilePath), "chart" & (OpenCharts.IndexOf(Me) + 1) & ".mlq")
        Dim keep = FilePath
        Dim p = SaveFile(IO.Path.Combine(ResultFolder(), name & ".txt"))
        FilePath = keep
        Log.Add("written to " & p)
    End Sub

    Public Sub activate()
        SetS("window.active", 1)
    End Sub
    Public Sub allcolorsarergb()
        SetS("chart.allcolorsarergb", 1)
    End Sub
    Public Sub use20columns()
        SetS("chart.columns", 20)
    End Sub
    Public Sub notooltips()
        SetS("window.tooltips", 0)
    End Sub
    Public Sub maximizewindow()
        SetS("window.state", "maximized")
    End Sub
    Public Sub minimizewindow()
        SetS("window.state", "minimized")
    End Sub
    Public Sub refresh()
        SetS("chart.refreshes", Whole(GetS("chart.refreshes")) + 1)
    End Sub
    Public Sub ResetEscapeKey()
    End Sub
    Public Sub setautomationdependencymode(Optional mode As Object = Nothing)
        SetS("chart.automationdependencymode", mode)
    End Sub
    Public Sub setlastusedmppfile(Optional path As Object = Nothing)
        SetS("chart.lastusedmppfile", path)
    End Sub
    Public Sub SwitchToWindowOfOpenFile(Optional path As Object = Nothing)
        SetS("window.active", 1)
    End Sub

    Public Function GetNumberOfOpenSchedules() As Integer
        Return OpenCharts.Count
    End Function

    Public Function getmasterschedulelist() As String
        Return GetS("chart.masterschedulelist")
    End Function

    ''' <summary>The stand-in's own folder, "Milestones25" beside Stubs.dll, with a trailing separator
    ''' (callers append "msp\" &amp; name &amp; ".mlq").</summary>
    Public Shared Function SystemFolder() As String
        Dim dir = IO.Path.GetDirectoryName(GetType(MilestonesChart).Assembly.Location)
        Return IO.Path.Combine(dir, "Milestones25") & IO.Path.DirectorySeparatorChar
    End Function

    Public Function GetMilestonesSystemFolder() As String
        Return SystemFolder()
    End Function

    Public Function getstandardtemplatesfolder() As String
        Return SystemFolder() & "msp" & IO.Path.DirectorySeparatorChar
    End Function

    Public Function GetMyDocumentsFolder() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    End Function

    ' ---------------- messages, status, log (no windows) ----------------

    Public Sub DisplayMessageBox(Optional text As Object = Nothing)
        Log.Add("message: " & Txt(text))
    End Sub

    ''' <summary>Answers without a window: "yes" unless $MILESTONES_STUB_ANSWER says otherwise.</summary>
    Public Function DisplayMessageBoxYesNoCancel(Optional text As Object = Nothing, Optional title As Object = Nothing) As String
        Dim answer = Environment.GetEnvironmentVariable("MILESTONES_STUB_ANSWER")
        If String.IsNullOrEmpty(answer) Then answer = "yes"
        Log.Add("question: " & Txt(text) & " -> " & answer)
        Return answer
    End Function

    Public Sub destroymodelessmessage()
        SetS("window.modelessmessage", "")
    End Sub
    Public Sub setstatusmessage(Optional text As Object = Nothing)
        SetS("window.statusmessage", text)
    End Sub
    Public Sub AddDebugLogEntry(Optional text As Object = Nothing)
        Log.Add("debug: " & Txt(text))
    End Sub
    Public Sub AddLogEntry(Optional text As Object = Nothing)
        Log.Add(Txt(text))
    End Sub
End Class
