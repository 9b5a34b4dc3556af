' Stand-in for Microsoft Project's object model (interop), not the real one: its data side.
' Fields: field names <-> field constants, value formatting, Find tests, time-scaled data.
' MspdiReader: reads a Project XML file (MSPDI, namespace http://schemas.microsoft.com/project).
'
' Field constants. Custom fields use the FieldID numbers that MSPDI files carry in
' Task/ExtendedAttribute/FieldID, so a file's custom values land in the right field:
'   Text1..Text10    188743731, 734, 737, 740, 743, 746, 747, 748, 749, 750
'   Text11..Text30   188743997 .. 188744016
'   Start1..Start5   188743732, 735, 738, 741, 744     Start6..Start10   188743962, 964, 966, 968, 970
'   Finish1..Finish5 188743733, 736, 739, 742, 745     Finish6..Finish10 188743963, 965, 967, 969, 971
'   Flag1..Flag10    188743752 .. 188743761            Flag11..Flag20    188743972 .. 188743981
'   Number1..Number5 188743767 .. 188743771            Number6..Number20 188743982 .. 188743996
'   Date1..Date10    188743945 .. 188743954
'   Cost1..Cost3     188743786 .. 788                  Cost4..Cost10     188743938 .. 188743944
'   Duration1..3     188743783 .. 785                  Duration4..10     188743955 .. 188743961
'   OutlineCode1..10 188744096, 098 .. 188744114
' Built-in fields (Name, Start, Duration ...) get this stand-in's own numbers from 188744500 up, in
' the order of BuiltIns below, the baselines' (BaselineStart, Baseline1Cost ...) from 188744700 up.
' Money in MSPDI Cost elements (and custom cost values) is in cents; BCWS, BCWP and ACWP are read as
' written. Durations and work are minutes in memory, PT..H..M..S in the file; LevelingDelay is
' tenths of minutes there. Names the add-in offers for a field under another name (Cumulative Cost,
' CVP ...) are the field's other names.

Imports System.Globalization
Imports System.Xml.Linq

Namespace Microsoft.Office.Interop.MSProject

    ''' <summary>
    ''' Maps field names to numeric field constants and back, and sorts each field into a value kind
    ''' that drives conversion, duration formatting and Find tests. It also builds time-scaled cost
    ''' and earned-value data by spreading each leaf task's totals over aligned periods. MspdiReader
    ''' loads a Project XML file into a Project with its tasks, resources and assignments, using
    ''' Fields to name and convert custom values. MspdiWriter saves a smaller subset back to a file.
    ''' The Fields constructor fills both lookup tables on first use of the module, and Read sets
    ''' the shared namespace ns before its helpers V and Take read any element.
    ''' </summary>
    Friend Module Fields

        Private ReadOnly BuiltIns As String() = {"Name", "UniqueID", "ID", "OutlineLevel", "WBS", "Notes", "HyperlinkAddress",
            "Active", "Summary", "Milestone", "Critical", "Estimated", "PercentComplete", "PhysicalPercentComplete",
            "PercentWorkComplete", "Start", "Finish", "Duration", "ActualStart", "ActualFinish",
            "Cost", "ACWP", "BCWP", "BCWS", "CV", "SV", "CostVariance", "Work", "ActualWork", "StartVariance",
            "FinishVariance", "Status", "ConstraintDate", "Created", "Deadline", "EarlyStart", "EarlyFinish", "LateStart",
            "LateFinish", "Resume", "Stop", "UniqueIDSuccessors",
            "ActualCost", "ActualDuration", "ActualFixedCost", "ActualOvertimeCost", "ActualOvertimeWork", "Confirmed",
            "ConstraintType", "Contact", "CPI", "CVPercent", "DeliverableStart", "DeliverableFinish", "DurationVariance", "EAC",
            "EarnedValueMethod", "EffortDriven", "ExternalTask", "FinishSlack", "FixedCost", "FixedCostAccrual", "FreeSlack",
            "Hyperlink", "HyperlinkHref", "HyperlinkSubAddress", "LevelIndividualAssignments", "LevelingCanSplit",
            "LevelingDelay", "Marked", "Objects", "Overallocated", "OvertimeCost", "OvertimeWork", "Predecessors",
            "PreleveledStart", "PreleveledFinish", "Priority", "Project", "Recurring", "RegularWork", "RemainingCost",
            "RemainingDuration", "RemainingOvertimeCost", "RemainingOvertimeWork", "RemainingWork", "ResourceGroup",
            "ResourceInitials", "ResourceNames", "ResponsePending", "Rollup", "SPI", "StartSlack", "Successors", "SVPercent",
            "TCPI", "TeamStatusPending", "TotalSlack", "UniqueIDPredecessors", "VAC", "WBSPredecessors", "WBSSuccessors",
            "WorkVariance"}
        Private ReadOnly OtherNames As String() = {"CumulativeCost:Cost", "CumulativeWork:Work", "CVP:CVPercent",
            "SVP:SVPercent", "CumulativePercentComplete:PercentComplete", "Overallocation:Overallocated"}
        Private ReadOnly BaselineFields As String() = {"Start", "Finish", "Cost", "Duration", "Work", "DeliverableStart", "DeliverableFinish"}

        Private ReadOnly IdByName As New Dictionary(Of String, Integer)
        Private ReadOnly NameById As New Dictionary(Of Integer, String)

        Private Sub AddField(name As String, id As Integer)
            IdByName(LCase(name)) = id
            NameById(id) = name
        End Sub

        Sub New()
            For i = 0 To BuiltIns.Length - 1
                AddField(BuiltIns(i), 188744500 + i)
            Next
            For i = 0 To 10
                For k = 0 To BaselineFields.Length - 1
                    AddField("Baseline" & If(i = 0, "", CStr(i)) & BaselineFields(k), 188744700 + 10 * i + k)
                Next
            Next
            Dim t1to10 As Integer() = {731, 734, 737, 740, 743, 746, 747, 748, 749, 750}
            Dim s1to5 As Integer() = {732, 735, 738, 741, 744}
            For i = 1 To 10
                AddField("Text" & i, 188743000 + t1to10(i - 1))
                AddField("Start" & i, If(i <= 5, 188743000 + s1to5(i - 1), 188743962 + 2 * (i - 6)))
                AddField("Finish" & i, If(i <= 5, 188743001 + s1to5(i - 1), 188743963 + 2 * (i - 6)))
                AddField("Flag" & i, 188743751 + i)
                AddField("Date" & i, 188743944 + i)
                AddField("Cost" & i, If(i <= 3, 188743785 + i, 188743934 + i))
                AddField("Duration" & i, If(i <= 3, 188743782 + i, 188743951 + i))
                AddField("OutlineCode" & i, 188744094 + 2 * i)
            Next
            For i = 11 To 30
                AddField("Text" & i, 188743986 + i)
            Next
            For i = 11 To 20
                AddField("Flag" & i, 188743961 + i)
            Next
            For i = 1 To 20
                AddField("Number" & i, If(i <= 5, 188743766 + i, 188743976 + i))
            Next
            For Each pair In OtherNames
                IdByName(LCase(Split(pair, ":")(0))) = IdByName(LCase(Split(pair, ":")(1)))
            Next
        End Sub

        ''' <summary>Lower case, no spaces, "%" read as "percent" ("% Complete" = "percentcomplete").</summary>
        Function Norm(name As String) As String
            Return Replace(Replace(LCase(name), " ", ""), "%", "percent")
        End Function

        Function IdOf(name As String) As Integer
            Dim id As Integer
            If IdByName.TryGetValue(Norm(name), id) Then Return id
            Return 0
        End Function

        Function FieldName(id As Integer) As String
            Dim n As String = Nothing
            NameById.TryGetValue(id, n)
            Return n
        End Function

        Function IsDate(name As String) As Boolean
            Dim n As String = LCase(name)
            Return n.EndsWith("start") OrElse n.EndsWith("finish") OrElse n Like "date#*" OrElse
                {"deadline", "constraintdate", "created", "resume", "stop"}.Contains(n)
        End Function

        ''' <summary>A boxed Date, or "NA" for Nothing, "" and "NA".</summary>
        Function ToDateObj(v As Object) As Object
            If v Is Nothing Then Return "NA"
            If TypeOf v Is Date Then Return v
            Dim s As String = Trim(CStr(v))
            If s = "" OrElse UCase(s) = "NA" Then Return "NA"
            Return CDate(s)
        End Function

        Function ToBool(v As Object) As Boolean
            If TypeOf v Is Boolean Then Return CBool(v)
            Select Case LCase(Trim(CStr(v)))
                Case "yes", "true", "1", "-1" : Return True
                Case Else : Return False
            End Select
        End Function

        ''' <summary>The field's kind: d date, b yes/no, s text, m duration and w work (minutes),
        ''' c money, n number.</summary>
        Function Kind(name As String) As String
            Dim n As String = LCase(name)
            If IsDate(n) Then Return "d"
            If n.StartsWith("flag") OrElse {"milestone", "critical", "active", "estimated", "confirmed", "effortdriven", "externaltask",
                "levelindividualassignments", "levelingcansplit", "marked", "overallocated", "recurring", "responsepending", "rollup",
                "teamstatuspending"}.Contains(n) Then Return "b"
            If n.StartsWith("text") OrElse n.StartsWith("outlinecode") OrElse n.StartsWith("hyperlink") OrElse n.StartsWith("resource") OrElse
                n.EndsWith("predecessors") OrElse n.EndsWith("successors") OrElse {"name", "notes", "wbs", "contact", "project"}.Contains(n) Then Return "s"
            If n.Contains("duration") OrElse n.EndsWith("slack") OrElse n = "levelingdelay" Then Return "m"
            If n.EndsWith("work") OrElse n = "workvariance" Then Return "w"
            If n.Contains("cost") AndAlso n <> "fixedcostaccrual" Then Return "c"
            Return "n"
        End Function

        ''' <summary>A value for the field's kind: date, yes/no, text or number.</summary>
        Function Convert(name As String, v As Object) As Object
            Select Case Kind(name)
                Case "d" : Return ToDateObj(v)
                Case "b" : Return ToBool(v)
                Case "s" : Return CStr(v)
            End Select
            If v Is Nothing OrElse Trim(CStr(v)) = "" Then Return 0.0
            Return CDbl(v)
        End Function

        ''' <summary>Minutes in units 3 (min), 5 (hr), 7 (day), 9 (wk, 5 days), 11 (mon, 20 days).</summary>
        Function FormatDuration(minutes As Double, units As Integer, hoursPerDay As Double) As String
            Dim per As Double, word As String
            Select Case units
                Case 3 : per = 1 : word = "min"
                Case 5 : per = 60 : word = "hr"
                ' A week is five of hoursPerDay and a month twenty of them here, whatever the
                ' project says. Project converts weeks by its hours-per-week option and months by
                ' its days-per-month option. Read stores the file's MinutesPerWeek in
                ' mHoursPerWeek, but this function never sees that value.
                Case 9 : per = hoursPerDay * 60 * 5 : word = "wk"
                Case 11 : per = hoursPerDay * 60 * 20 : word = "mon"
                Case Else : per = hoursPerDay * 60 : word = "day"
            End Select
            Dim x As Double = minutes / per
            Return Format(x, "0.##") & " " & word & If(Math.Abs(x) = 1, "", "s")
        End Function

        ''' <summary>Find's tests on the field's shown text; numbers compare as numbers.</summary>
        Function Matches(have As String, test As String, want As String) As Boolean
            Dim num As Boolean = IsNumeric(have) AndAlso IsNumeric(want)
            Dim c As Integer = If(num, CDbl(have).CompareTo(CDbl(want)), String.Compare(have, want, True))
            Select Case test
                Case "equals", "=" : Return c = 0
                Case "does not equal", "doesnotequal", "<>" : Return c <> 0
                Case "contains" : Return InStr(have, want, CompareMethod.Text) > 0
                Case "does not contain", "doesnotcontain" : Return InStr(have, want, CompareMethod.Text) = 0
                Case "is greater than", ">" : Return c > 0
                Case "is less than", "<" : Return c < 0
                Case "is greater than or equal to", ">=" : Return c >= 0
                Case "is less than or equal to", "<=" : Return c <= 0
            End Select
            Return False
        End Function

        Private Function Align(d As Date, unit As Integer, weekStart As Integer) As Date
            Select Case unit
                Case 0 : Return New Date(d.Year, 1, 1)
                Case 1 : Return New Date(d.Year, ((d.Month - 1) \ 3) * 3 + 1, 1)
                Case 2 : Return New Date(d.Year, d.Month, 1)
                Case 3 : Return d.Date.AddDays(-((CInt(d.DayOfWeek) - weekStart + 7) Mod 7))
                Case 5 : Return d.Date.AddHours(d.Hour)
                Case 6 : Return d.Date.AddMinutes(Math.Floor(d.TimeOfDay.TotalMinutes))
                Case Else : Return d.Date
            End Select
        End Function

        Private Function Advance(d As Date, unit As Integer, n As Integer) As Date
            Select Case unit
                Case 0 : Return d.AddYears(n)
                Case 1 : Return d.AddMonths(3 * n)
                Case 2 : Return d.AddMonths(n)
                Case 3 : Return d.AddDays(7 * n)
                Case 5 : Return d.AddHours(n)
                Case 6 : Return d.AddMinutes(n)
                Case Else : Return d.AddDays(n)
            End Select
        End Function

        Private Sub Leaves(t As Task, into As List(Of Task))
            Dim kids As List(Of Task) = t.Children()
            If kids.Count = 0 Then
                into.Add(t)
            Else
                For Each k In kids
                    Leaves(k, into)
                Next
            End If
        End Sub

        ''' <summary>Adds amount over [a, b] to the periods by calendar-time overlap (all of it to a's period when b &lt;= a).</summary>
        Private Sub Spread(vals As Double(), starts As List(Of Date), amount As Double, a As Object, b As Object)
            If amount = 0 OrElse Not TypeOf a Is Date OrElse Not TypeOf b Is Date Then Return
            Dim s As Date = CDate(a), f As Date = CDate(b)
            For i = 0 To vals.Length - 1
                Dim ps As Date = starts(i), pe As Date = starts(i + 1)
                If f <= s Then
                    If s >= ps AndAlso s < pe Then vals(i) += amount
                Else
                    Dim os As Date = If(s > ps, s, ps), oe As Date = If(f < pe, f, pe)
                    If oe > os Then vals(i) += amount * (oe - os).TotalMinutes / (f - s).TotalMinutes
                End If
            Next
        End Sub

        Function TimeScale(task As Task, s As Date, e As Date, type As Integer, unit As Integer, count As Integer) As TimeScaleValues
            If count < 1 Then count = 1
            Dim starts As New List(Of Date) From {Align(s, unit, task.Proj.WeekStartDay)}
            Do
                starts.Add(Advance(starts(starts.Count - 1), unit, count))
            Loop While starts(starts.Count - 1) < e AndAlso starts.Count < 5000
            Dim n As Integer = starts.Count - 1
            Dim cost(n - 1), pv(n - 1), ev(n - 1), ac(n - 1) As Double
            Dim leafs As New List(Of Task)
            Leaves(task, leafs)
            For Each t In leafs
                Spread(cost, starts, t.Cost, t.Start, t.Finish)
                Spread(pv, starts, t.BaselineCost, t.BaselineStart, t.BaselineFinish)
                Dim doneTo As Object = "NA"
                If TypeOf t.Start Is Date AndAlso TypeOf t.Finish Is Date Then
                    doneTo = CDate(t.Start).AddMinutes((CDate(t.Finish) - CDate(t.Start)).TotalMinutes * t.PercentComplete / 100)
                End If
                Spread(ev, starts, t.BCWP, t.Start, doneTo)
                Spread(ac, starts, t.ACWP, t.Start, doneTo)
            Next
            Dim r As New TimeScaleValues()
            For i = 0 To n - 1
                Dim v As Double
                Select Case type
                    Case 5 : v = cost(i)
                    Case 6, 12 : v = pv(i)
                    Case 11 : v = ev(i)
                    Case 120 : v = ac(i)
                    Case 83 : v = ev(i) - ac(i)
                    Case 13 : v = ev(i) - pv(i)
                    Case 537 : v = If(ac(i) = 0, 0, ev(i) / ac(i))
                    Case 538 : v = If(pv(i) = 0, 0, ev(i) / pv(i))
                    Case Else : v = 0
                End Select
                r.List.Add(New TimeScaleValue(starts(i), starts(i + 1), If(v = 0, CObj(""), CObj(Math.Round(v, 2)))))
            Next
            Return r
        End Function
    End Module

    Friend Module MspdiReader

        Private ns As XNamespace

        Private Function V(el As XElement, name As String) As String
            Dim c As XElement = el.Element(ns + name)
            Return If(c Is Nothing, Nothing, c.Value)
        End Function

        Private Function Dt(s As String) As Date
            Return Date.Parse(s, CultureInfo.InvariantCulture)
        End Function

        Private Function Num(s As String) As Double
            Return Double.Parse(s, CultureInfo.InvariantCulture)
        End Function

        Private Function Minutes(s As String) As Double
            Return Xml.XmlConvert.ToTimeSpan(s).TotalMinutes
        End Function

        Private Function Bool(s As String) As Boolean
            Return s = "1" OrElse LCase(s) = "true"
        End Function

        ''' <summary>Copies the listed child elements ("Element:kind[:key]", kinds as Parsed reads
        ''' them) into the task's values.</summary>
        Private Sub Take(el As XElement, t As Task, pairs As String)
            For Each p In pairs.Split(","c)
                Dim bits As String() = p.Trim.Split(":"c)
                Dim s As String = V(el, bits(0))
                If String.IsNullOrEmpty(s) Then Continue For
                t.F(LCase(If(bits.Length > 2, bits(2), bits(0)))) = Parsed(bits(1), s)
            Next
        End Sub

        ''' <summary>A file's text as a value of the kind (d date, n number, c cents, m minutes,
        ''' t tenths of minutes, b yes/no, else text).</summary>
        Private Function Parsed(kind As String, s As String) As Object
            Select Case kind
                Case "d" : Return Dt(s)
                Case "n" : Return Num(s)
                Case "c" : Return Num(s) / 100
                Case "m" : Return Minutes(s)
                Case "t" : Return Num(s) / 10
                Case "b" : Return Bool(s)
                Case Else : Return s
            End Select
        End Function

        Function Read(path As String, app As Application) As Project
            Dim full As String = IO.Path.GetFullPath(path)
            Dim root As XElement = XDocument.Load(full).Root
            ns = root.Name.Namespace
            Dim p As New Project(app) With {.mName = IO.Path.GetFileName(full), .mFullName = full,
                                            .mPath = IO.Path.GetDirectoryName(full)}
            Dim s As String
            p.Title = If(V(root, "Title"), "")
            p.Subject = If(V(root, "Subject"), "")
            p.Comments = If(V(root, "Comments"), "")
            s = V(root, "StartDate") : If s IsNot Nothing Then p.ProjectStart = Dt(s)
            s = V(root, "FinishDate") : If s IsNot Nothing Then p.ProjectFinish = Dt(s)
            s = V(root, "StatusDate") : If s IsNot Nothing Then p.mStatusDate = Dt(s)
            s = V(root, "CurrentDate") : If s IsNot Nothing Then p.mCurrentDate = Dt(s)
            s = V(root, "MinutesPerDay") : If s IsNot Nothing Then p.mHoursPerDay = Num(s) / 60
            s = V(root, "MinutesPerWeek") : If s IsNot Nothing Then p.mHoursPerWeek = Num(s) / 60
            s = V(root, "DurationFormat") : If s IsNot Nothing Then p.DefaultDurationUnits = CType(CInt(s), PjUnit)
            s = V(root, "WorkFormat") : If s IsNot Nothing Then p.mDefaultWorkUnits = CType(1 + 2 * CInt(s), PjUnit)
            s = V(root, "DefaultStartTime") : If s IsNot Nothing Then p.mDefaultStartTime = Date.MinValue.Add(TimeSpan.Parse(s))
            s = V(root, "DefaultFinishTime") : If s IsNot Nothing Then p.mDefaultFinishTime = Date.MinValue.Add(TimeSpan.Parse(s))
            s = V(root, "WeekStartDay") : If s IsNot Nothing Then p.WeekStartDay = CInt(s)

            Dim calUID As String = V(root, "CalendarUID")
            For Each cal In root.Descendants(ns + "Calendar").Where(Function(c) V(c, "UID") = calUID)
                For Each wd In cal.Descendants(ns + "WeekDay")
                    Dim dayType As Integer = CInt(V(wd, "DayType"))
                    If dayType >= 1 AndAlso dayType <= 7 Then p.Calendar.WeekDays(dayType).Working = Bool(V(wd, "DayWorking"))
                Next
            Next

            For Each ea In root.Elements(ns + "ExtendedAttributes").Elements(ns + "ExtendedAttribute")
                s = V(ea, "Alias")
                If Not String.IsNullOrEmpty(s) AndAlso Fields.FieldName(CInt(V(ea, "FieldID"))) IsNot Nothing Then
                    p.Aliases(Fields.Norm(s)) = CInt(V(ea, "FieldID"))
                End If
            Next

            Dim taskEls = root.Elements(ns + "Tasks").Elements(ns + "Task").
                OrderBy(Function(x) If(V(x, "ID") Is Nothing, 0, CInt(V(x, "ID")))).ToList()
            For Each el In taskEls
                If Bool(V(el, "IsNull")) Then Continue For
                Dim uid As Integer = CInt(V(el, "UID"))
                Dim t As Task = If(uid = 0, p.ProjectSummaryTask, New Task(p))
                Take(el, t, "UID:n:uniqueid, Name:s, WBS:s, OutlineLevel:n, Notes:s, HyperlinkAddress:s, Active:b, " &
                     "Milestone:b, Critical:b, Estimated:b, PercentComplete:n, PercentWorkComplete:n, PhysicalPercentComplete:n, " &
                     "Start:d, Finish:d, Duration:m, ActualStart:d, ActualFinish:d, EarlyStart:d, EarlyFinish:d, LateStart:d, " &
                     "LateFinish:d, ConstraintDate:d, Deadline:d, CreateDate:d:created, Resume:d, Stop:d, Cost:c, BCWS:n, " &
                     "BCWP:n, ACWP:n, Work:m, ActualWork:m, ActualCost:c, ActualDuration:m, ActualOvertimeCost:c, " &
                     "ActualOvertimeWork:m, Contact:s, ConstraintType:n, EarnedValueMethod:n, EffortDriven:b, ExternalTask:b, " &
                     "FixedCost:c, FixedCostAccrual:n, Hyperlink:s, HyperlinkSubAddress:s, LevelAssignments:b:levelindividualassignments, " &
                     "LevelingCanSplit:b, LevelingDelay:t, OverAllocated:b, OvertimeCost:c, OvertimeWork:m, PreLeveledStart:d, " &
                     "PreLeveledFinish:d, Priority:n, Recurring:b, RegularWork:m, RemainingCost:c, RemainingDuration:m, " &
                     "RemainingOvertimeCost:c, RemainingOvertimeWork:m, RemainingWork:m, Rollup:b")
                For Each k In {"start", "finish"}
                    For Each w In {"early", "late"}
                        If Not t.F.ContainsKey(w & k) AndAlso t.F.ContainsKey(k) Then t.F(w & k) = t.F(k)
                    Next
                Next
                If uid = 0 Then t.F("outlinelevel") = 0
                For Each bl In el.Elements(ns + "Baseline")
                    Dim nr As String = V(bl, "Number")
                    Dim pre As String = "baseline" & If(nr = "0" OrElse nr Is Nothing, "", nr)
                    Take(bl, t, "Start:d:" & pre & "start, Finish:d:" & pre & "finish, Cost:c:" & pre & "cost, Duration:m:" &
                         pre & "duration, Work:m:" & pre & "work")
                Next
                For Each pl In el.Elements(ns + "PredecessorLink")
                    t.PredecessorUIDs.Add(CInt(V(pl, "PredecessorUID")))
                Next
                For Each ea In el.Elements(ns + "ExtendedAttribute")
                    Dim nm As String = Fields.FieldName(CInt(V(ea, "FieldID")))
                    s = V(ea, "Value")
                    If nm Is Nothing OrElse s Is Nothing Then Continue For
                    t.F(nm) = Parsed(Fields.Kind(nm), s)
                Next
                If uid <> 0 Then p.TaskList.Add(t)
            Next

            For Each el In root.Elements(ns + "Resources").Elements(ns + "Resource")
                If V(el, "UID") = "0" OrElse String.IsNullOrEmpty(V(el, "Name")) Then Continue For
                Dim r As New Resource(p) With {.UID = CInt(V(el, "UID")), .mName = V(el, "Name"),
                                               .Initials = If(V(el, "Initials"), ""), .Group = If(V(el, "Group"), "")}
                s = V(el, "OverAllocated") : If s IsNot Nothing Then r.mOverallocated = Bool(s)
                s = If(V(el, "PeakUnits"), V(el, "MaxUnits")) : If s IsNot Nothing Then r.mPeakUnits = Num(s)
                s = V(el, "Cost") : If s IsNot Nothing Then r.FileCost = Num(s) / 100
                s = V(el, "Work") : If s IsNot Nothing Then r.FileWork = Minutes(s)
                For Each bl In el.Elements(ns + "Baseline").Where(Function(b) V(b, "Number") = "0")
                    s = V(bl, "Work") : If s IsNot Nothing Then r.mBaselineWork = Minutes(s)
                Next
                p.ResourceList.Add(r)
            Next

            For Each el In root.Elements(ns + "Assignments").Elements(ns + "Assignment")
                Dim ruid As Integer = CInt(V(el, "ResourceUID"))
                If Not p.ResourceList.Any(Function(r) r.UID = ruid) Then Continue For
                Dim a As New Assignment(p) With {.ResourceUID = ruid, .mTaskUniqueID = CInt(V(el, "TaskUID"))}
                Dim tk As Task = p.TaskList.FirstOrDefault(Function(t) t.UniqueID = a.TaskUniqueID)
                If tk IsNot Nothing Then a.mStart = tk.Start : a.mFinish = tk.Finish
                s = V(el, "Start") : If s IsNot Nothing Then a.mStart = Dt(s)
                s = V(el, "Finish") : If s IsNot Nothing Then a.mFinish = Dt(s)
                s = V(el, "ActualStart") : If s IsNot Nothing Then a.mActualStart = Dt(s)
                s = V(el, "ActualFinish") : If s IsNot Nothing Then a.mActualFinish = Dt(s)
                s = V(el, "Work") : If s IsNot Nothing Then a.mWork = Minutes(s)
                s = V(el, "ActualWork") : If s IsNot Nothing Then a.mActualWork = Minutes(s)
                s = V(el, "Cost") : If s IsNot Nothing Then a.mCost = Num(s) / 100
                s = If(V(el, "PeakUnits"), V(el, "Units")) : If s IsNot Nothing Then a.mPeak = Num(s)
                s = V(el, "PercentWorkComplete") : If s IsNot Nothing Then a.mPercentWorkComplete = CInt(s)
                For Each bl In el.Elements(ns + "Baseline").Where(Function(b) V(b, "Number") = "0")
                    s = V(bl, "Work") : If s IsNot Nothing Then a.mBaselineWork = Minutes(s)
                Next
                p.AssignmentList.Add(a)
            Next
            Return p
        End Function
    End Module

    ''' <summary>Writes a project as Project XML (MSPDI), the format MspdiReader reads.</summary>
    Friend Module MspdiWriter

        ''' <summary>
        ''' Only the project's name, title, start and finish are saved, plus each task's UID, ID,
        ''' name, outline level, start, finish, milestone, percent complete and some custom fields.
        ''' Project's own XML save also writes resources, assignments, calendars and baselines. So a
        ''' file written here and read back by MspdiReader comes back without them.
        ''' </summary>
        Sub Write(p As Project, path As String)
            Dim ns As XNamespace = "http://schemas.microsoft.com/project"
            Dim Stamp As Func(Of Object, String) = Function(d) If(TypeOf d Is Date, CDate(d).ToString("yyyy-MM-ddTHH:mm:ss"), Nothing)
            Dim tasks As New XElement(ns + "Tasks")
            For Each t As Task In p.TaskList
                Dim el As New XElement(ns + "Task", New XElement(ns + "UID", t.UniqueID), New XElement(ns + "ID", t.ID),
                    New XElement(ns + "Name", t.Name), New XElement(ns + "OutlineLevel", t.OutlineLevel),
                    New XElement(ns + "Start", Stamp(t.Start)), New XElement(ns + "Finish", Stamp(t.Finish)),
                    New XElement(ns + "Milestone", If(t.Milestone, 1, 0)), New XElement(ns + "PercentComplete", t.PercentComplete))
                ' Only keys that start with T, N, F, D or S, end in a digit and map to a
                ' custom-field number pass this filter. Text, Number, Flag, Date, Duration, Start
                ' and Finish custom values are therefore written, but Cost and OutlineCode custom
                ' values never are, while Project writes every custom field that has a value.
                For Each kv In t.F.Where(Function(f) f.Key Like "[TtNnFfDdSs]*#" AndAlso Fields.IdOf(f.Key) < 188744500 AndAlso Fields.IdOf(f.Key) > 0)
                    el.Add(New XElement(ns + "ExtendedAttribute", New XElement(ns + "FieldID", Fields.IdOf(kv.Key)),
                        New XElement(ns + "Value", If(Stamp(kv.Value), System.Convert.ToString(kv.Value, CultureInfo.InvariantCulture)))))
                Next
                tasks.Add(el)
            Next
            Dim root As New XElement(ns + "Project", New XElement(ns + "Name", IO.Path.GetFileName(path)),
                New XElement(ns + "Title", p.Title), New XElement(ns + "StartDate", Stamp(p.ProjectStart)),
                New XElement(ns + "FinishDate", Stamp(p.ProjectFinish)), tasks)
            root.Save(path)
        End Sub

    End Module

End Namespace
