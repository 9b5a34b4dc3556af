' Stand-in for Microsoft Project's object model (interop), not the real one: Task, Resource, Assignment.
' A task keeps its values in a dictionary keyed by field name (lower case), filled from the MSPDI file
' (MSProjectData.vb) or by the setters; dates are boxed Dates, or the String "NA" where unset.

Namespace Microsoft.Office.Interop.MSProject

    ''' <summary>
    ''' Hours are fixed at 8-12 and 13-17 on each working weekday, and only the weekday's Working
    ''' flag is read; Project's own scheduling follows the calendar's actual working times and
    ''' exceptions, so results differ for calendars with other hours or with holidays.
    ''' </summary>
    Public Class Task
        Friend ReadOnly F As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Friend ReadOnly Proj As Project
        Friend ReadOnly PredecessorUIDs As New List(Of Integer)

        Friend Sub New(p As Project)
            Proj = p
        End Sub

        Friend Function D(key As String) As Object
            Dim v As Object = Nothing
            If F.TryGetValue(key, v) AndAlso TypeOf v Is Date Then Return v
            Return "NA"
        End Function

        Private Function N(key As String) As Double
            Dim v As Object = Nothing
            If F.TryGetValue(key, v) Then Return CDbl(v)
            Return 0
        End Function

        Private Function B(key As String, Optional dflt As Boolean = False) As Boolean
            Dim v As Object = Nothing
            If F.TryGetValue(key, v) Then Return CBool(v)
            Return dflt
        End Function

        Private Function S(key As String) As String
            Dim v As Object = Nothing
            If F.TryGetValue(key, v) AndAlso v IsNot Nothing Then Return CStr(v)
            Return ""
        End Function

        Private Sub SetDate(key As String, value As Object)
            Dim v As Object = Fields.ToDateObj(value)
            If TypeOf v Is Date Then F(key) = v Else F.Remove(key)
        End Sub

        ''' <summary>Working minutes from a to b on the project calendar (8-12, 13-17), negative when b &lt; a.</summary>
        Friend Function WorkMinutes(a As Date, b As Date) As Double
            If b < a Then Return -WorkMinutes(b, a)
            Dim total As Double = 0
            Dim d As Date = a.Date
            While d <= b.Date AndAlso total < 10000000
                If Proj.Calendar.WeekDays(d.DayOfWeek + 1).Working Then
                    For Each h In {8, 13}
                        Dim s1 As Date = d.AddHours(h), e1 As Date = d.AddHours(h + 4)
                        If s1 < a Then s1 = a
                        If e1 > b Then e1 = b
                        If e1 > s1 Then total += (e1 - s1).TotalMinutes
                    Next
                End If
                d = d.AddDays(1)
            End While
            Return total
        End Function

        Private Shared Function Elapsed(s As Object, f As Object, at As Date) As Double
            If Not (TypeOf s Is Date AndAlso TypeOf f Is Date) Then Return 0
            If at <= CDate(s) Then Return 0
            If at >= CDate(f) Then Return 1
            Return (at - CDate(s)).TotalMinutes / (CDate(f) - CDate(s)).TotalMinutes
        End Function

        Friend Function StatusAt() As Date
            If TypeOf Proj.StatusDate Is Date Then Return CDate(Proj.StatusDate)
            If TypeOf Proj.CurrentDate Is Date Then Return CDate(Proj.CurrentDate)
            Return Now
        End Function

        ''' <summary>Direct subtasks by outline (the project summary task: all level-1 tasks).</summary>
        Friend Function Children() As List(Of Task)
            Dim r As New List(Of Task)
            Dim lvl As Integer = OutlineLevel
            Dim i As Integer = If(lvl = 0, 0, Proj.TaskList.IndexOf(Me) + 1)
            If i < 0 Then Return r
            While i < Proj.TaskList.Count AndAlso Proj.TaskList(i).OutlineLevel > lvl
                If Proj.TaskList(i).OutlineLevel = lvl + 1 Then r.Add(Proj.TaskList(i))
                i += 1
            End While
            Return r
        End Function

        ''' <summary>The value from the file, else the children's sum for a summary, else the leaf's own.</summary>
        Private Function Rolled(key As String, leaf As Func(Of Double)) As Double
            If F.ContainsKey(key) Then Return N(key)
            If Summary Then Return Children().Sum(Function(c) CDbl(c.Value(key)))
            Return leaf()
        End Function

        Private Function Nv(key As String) As Double
            Return CDbl(Value(key))
        End Function

        ''' <summary>Working minutes from a to b where both are dates, else 0.</summary>
        Private Function Slack(a As Object, b As Object) As Double
            If TypeOf a Is Date AndAlso TypeOf b Is Date Then Return WorkMinutes(CDate(a), CDate(b))
            Return 0
        End Function

        Private Function Joined(items As IEnumerable(Of String)) As String
            Return String.Join(Proj.App.ListSeparator, items.Where(Function(x) x <> "").Distinct())
        End Function

        ''' <summary>A field by name: the task's property where it has one; else what Project computes from
        ''' the other fields, preferring the file's value where Project keeps one; else the file's value
        ''' (a summary without one adds up its subtasks' money and work), or the empty value of a new task.</summary>
        Friend Function Value(name As String) As Object
            If GetType(Task).GetProperties().Any(Function(p) LCase(p.Name) = LCase(name)) Then Return CallByName(Me, name, CallType.Get)
            Dim k As String = LCase(name), done As Double = PercentComplete / 100
            Dim preds As IEnumerable(Of Task) = Proj.TaskList.Where(Function(t) PredecessorUIDs.Contains(t.UniqueID))
            Dim succs As IEnumerable(Of Task) = Proj.TaskList.Where(Function(t) t.PredecessorUIDs.Contains(UniqueID))
            Dim res As IEnumerable(Of Resource) = Proj.AssignmentList.Where(Function(a) a.TaskUniqueID = UniqueID).
                Select(Function(a) Proj.ResourceList.First(Function(r) r.UID = a.ResourceUID))
            Select Case k
                Case "actualcost" : Return Rolled(k, Function() Cost * done)
                Case "actualduration" : Return If(F.ContainsKey(k), N(k), Duration * done)
                Case "actualfixedcost" : Return Nv("fixedcost") * Choose(CInt(Nv("fixedcostaccrual")), Math.Ceiling(done), Math.Floor(done), done)
                Case "remainingcost" : Return Rolled(k, Function() Cost - Nv("actualcost"))
                Case "remainingduration" : Return If(F.ContainsKey(k), N(k), Duration - Nv("actualduration"))
                Case "remainingwork" : Return Rolled(k, Function() Work - ActualWork)
                Case "remainingovertimecost" : Return Rolled(k, Function() Nv("overtimecost") - Nv("actualovertimecost"))
                Case "remainingovertimework" : Return Rolled(k, Function() Nv("overtimework") - Nv("actualovertimework"))
                Case "regularwork" : Return Rolled(k, Function() Work - Nv("overtimework"))
                Case "durationvariance" : Return Duration - Nv("baselineduration")
                Case "workvariance" : Return Work - Nv("baselinework")
                Case "cpi" : Return If(ACWP = 0, 0, BCWP / ACWP)
                Case "spi" : Return If(BCWS = 0, 0, BCWP / BCWS)
                Case "cvpercent" : Return If(BCWP = 0, 0, CV / BCWP * 100)
                Case "svpercent" : Return If(BCWS = 0, 0, SV / BCWS * 100)
                Case "eac" : Return If(Nv("cpi") = 0, Cost, ACWP + (BaselineCost - BCWP) / Nv("cpi"))
                Case "vac" : Return BaselineCost - Nv("eac")
                Case "tcpi" : Return If(BaselineCost = ACWP, 0, (BaselineCost - BCWP) / (BaselineCost - ACWP))
                Case "startslack" : Return Slack(EarlyStart, LateStart)
                Case "finishslack" : Return Slack(EarlyFinish, LateFinish)
                Case "totalslack" : Return Math.Min(Nv("startslack"), Nv("finishslack"))
                Case "freeslack" : Return succs.Select(Function(t) Slack(EarlyFinish, t.EarlyStart)).Concat({Nv("totalslack")}).Min()
                ' Only the predecessors' IDs are joined here. Project's Predecessors field also
                ' appends the link type and lag (for example 3SS+2 days) to any link that is not a
                ' plain finish-to-start with no lag. The Successors and WBS variants below are
                ' reduced in the same way.
                Case "predecessors" : Return Joined(preds.Select(Function(t) CStr(t.ID)))
                Case "successors" : Return Joined(succs.Select(Function(t) CStr(t.ID)))
                Case "uniqueidpredecessors" : Return Joined(preds.Select(Function(t) CStr(t.UniqueID)))
                Case "wbspredecessors" : Return Joined(preds.Select(Function(t) t.WBS))
                Case "wbssuccessors" : Return Joined(succs.Select(Function(t) t.WBS))
                Case "resourcenames" : Return Joined(res.Select(Function(r) r.Name))
                Case "resourceinitials" : Return Joined(res.Select(Function(r) r.Initials))
                Case "resourcegroup" : Return Joined(res.Select(Function(r) r.Group))
                Case "hyperlinkhref" : Return HyperlinkAddress & If(S("hyperlinksubaddress") = "", "", "#" & S("hyperlinksubaddress"))
                Case "fixedcostaccrual" : Return If(F.ContainsKey(k), N(k), 3)
            End Select
            Select Case Fields.Kind(k)
                Case "d" : Return D(k)
                Case "b" : Return B(k)
                Case "s" : Return S(k)
                Case "c", "w" : If Fields.IdOf(k) >= 188744500 AndAlso k <> "fixedcost" Then Return Rolled(k, Function() 0)
            End Select
            Return N(k)
        End Function

        Public ReadOnly Property Name As String
            Get
                ' Read-only here, unlike Project, where Task.Name can be assigned. Code can change
                ' it only through SetField, which writes into the dictionary because the property
                ' has no setter.
                Return S("name")
            End Get
        End Property

        Public ReadOnly Property UniqueID As Integer
            Get
                Return CInt(N("uniqueid"))
            End Get
        End Property

        ''' <summary>Position in the project (the project summary task: 0).</summary>
        Public ReadOnly Property ID As Integer
            Get
                Return Proj.TaskList.IndexOf(Me) + 1
            End Get
        End Property

        Public Property OutlineLevel As Integer
            Get
                Return CInt(N("outlinelevel"))
            End Get
            Set(value As Integer)
                F("outlinelevel") = value
            End Set
        End Property

        Public ReadOnly Property WBS As String
            Get
                Return S("wbs")
            End Get
        End Property

        Public Property Notes As String
            Get
                Return S("notes")
            End Get
            Set(value As String)
                F("notes") = value
            End Set
        End Property

        Public ReadOnly Property HyperlinkAddress As String
            Get
                Return S("hyperlinkaddress")
            End Get
        End Property

        ''' <summary>The project's name without extension.</summary>
        Public ReadOnly Property Project As String
            Get
                Return IO.Path.GetFileNameWithoutExtension(Proj.Name)
            End Get
        End Property

        Public ReadOnly Property Subproject As String
            Get
                ' Always empty in this stub. Project instead reports the subproject's file for a
                ' task that represents an inserted project.
                Return ""
            End Get
        End Property

        ''' <summary>The Project holding the task.</summary>
        Public ReadOnly Property Parent As Object
            Get
                Return Proj
            End Get
        End Property

        Public ReadOnly Property Active As Boolean
            Get
                Return B("active", True)
            End Get
        End Property

        Public ReadOnly Property Summary As Boolean
            Get
                If OutlineLevel = 0 Then Return True
                Dim i As Integer = Proj.TaskList.IndexOf(Me)
                Return i >= 0 AndAlso i + 1 < Proj.TaskList.Count AndAlso Proj.TaskList(i + 1).OutlineLevel > OutlineLevel
            End Get
        End Property

        Public Property Milestone As Boolean
            Get
                Return B("milestone")
            End Get
            Set(value As Boolean)
                F("milestone") = value
            End Set
        End Property

        Public ReadOnly Property Critical As Boolean
            Get
                Return B("critical")
            End Get
        End Property

        ''' <summary>Takes True/False or "Yes"/"No".</summary>
        Public Property Estimated As Object
            Get
                Return B("estimated")
            End Get
            Set(value As Object)
                F("estimated") = Fields.ToBool(value)
            End Set
        End Property

        ''' <summary>Setting it above 0 sets ActualStart (if unset); 100 sets ActualFinish.</summary>
        Public Property PercentComplete As Integer
            Get
                Return CInt(N("percentcomplete"))
            End Get
            Set(value As Integer)
                F("percentcomplete") = value
                If value > 0 AndAlso Not F.ContainsKey("actualstart") AndAlso TypeOf Start Is Date Then F("actualstart") = Start
                If value >= 100 AndAlso TypeOf Finish Is Date Then F("actualfinish") = Finish
            End Set
        End Property

        Public ReadOnly Property PhysicalPercentComplete As Integer
            Get
                Return CInt(N("physicalpercentcomplete"))
            End Get
        End Property

        Public ReadOnly Property PercentWorkComplete As Integer
            Get
                If F.ContainsKey("percentworkcomplete") Then Return CInt(N("percentworkcomplete"))
                Return PercentComplete
            End Get
        End Property

        ''' <summary>Moving the start keeps the span (the finish moves with it).</summary>
        Public Property Start As Object
            Get
                Return D("start")
            End Get
            Set(value As Object)
                ' Moving the start shifts the finish by the same calendar span and drops any
                ' stored duration. Project instead keeps the task's working-time duration and
                ' recomputes the finish on the project calendar. As a result, a span that crosses
                ' a weekend can end up with a different working duration here.
                Dim ns As Object = Fields.ToDateObj(value)
                If Not TypeOf ns Is Date Then Return
                If TypeOf D("start") Is Date AndAlso TypeOf D("finish") Is Date Then
                    F("finish") = CDate(ns) + (CDate(F("finish")) - CDate(F("start")))
                Else
                    F("finish") = ns
                End If
                F("start") = ns
                F.Remove("duration")
            End Set
        End Property

        Public Property Finish As Object
            Get
                Return D("finish")
            End Get
            Set(value As Object)
                Dim nf As Object = Fields.ToDateObj(value)
                If Not TypeOf nf Is Date Then Return
                F("finish") = nf
                If Not TypeOf D("start") Is Date OrElse CDate(F("start")) > CDate(nf) Then F("start") = nf
                F.Remove("duration")
            End Set
        End Property

        ''' <summary>In minutes.</summary>
        Public ReadOnly Property Duration As Integer
            Get
                If F.ContainsKey("duration") Then Return CInt(N("duration"))
                If TypeOf Start Is Date AndAlso TypeOf Finish Is Date Then Return CInt(WorkMinutes(CDate(Start), CDate(Finish)))
                Return 0
            End Get
        End Property

        Public ReadOnly Property ActualStart As Object
            Get
                Return D("actualstart")
            End Get
        End Property

        Public Property BaselineStart As Object
            Get
                Return D("baselinestart")
            End Get
            Set(value As Object)
                SetDate("baselinestart", value)
            End Set
        End Property

        Public Property BaselineFinish As Object
            Get
                Return D("baselinefinish")
            End Get
            Set(value As Object)
                SetDate("baselinefinish", value)
            End Set
        End Property

        Public ReadOnly Property Cost As Double
            Get
                Return Rolled("cost", Function() 0)
            End Get
        End Property

        Public ReadOnly Property BaselineCost As Double
            Get
                Return Rolled("baselinecost", Function() 0)
            End Get
        End Property

        ''' <summary>The actual cost (a leaf without one in the file spends Cost in step with % complete).</summary>
        Public ReadOnly Property ACWP As Double
            Get
                Return Rolled("acwp", Function() Nv("actualcost"))
            End Get
        End Property

        Public ReadOnly Property BCWP As Double
            Get
                Return Rolled("bcwp", Function() BaselineCost * PercentComplete / 100)
            End Get
        End Property

        ''' <summary>Baseline cost earned linearly over the baseline dates up to the status date.</summary>
        Public ReadOnly Property BCWS As Double
            Get
                Return Rolled("bcws", Function() BaselineCost * Elapsed(BaselineStart, BaselineFinish, StatusAt()))
            End Get
        End Property

        Public ReadOnly Property CV As Double
            Get
                Return BCWP - ACWP
            End Get
        End Property

        Public ReadOnly Property SV As Double
            Get
                Return BCWP - BCWS
            End Get
        End Property

        Public ReadOnly Property CostVariance As Double
            Get
                Return Cost - BaselineCost
            End Get
        End Property

        ''' <summary>In minutes.</summary>
        Public ReadOnly Property Work As Double
            Get
                Return Rolled("work", Function() 0)
            End Get
        End Property

        Public ReadOnly Property ActualWork As Double
            Get
                Return Rolled("actualwork", Function() Work * PercentComplete / 100)
            End Get
        End Property

        ''' <summary>Working minutes from the baseline start to the start (0 without a baseline).</summary>
        Public ReadOnly Property StartVariance As Integer
            Get
                If TypeOf BaselineStart Is Date AndAlso TypeOf Start Is Date Then Return CInt(WorkMinutes(CDate(BaselineStart), CDate(Start)))
                Return 0
            End Get
        End Property

        Public ReadOnly Property FinishVariance As Integer
            Get
                If TypeOf BaselineFinish Is Date AndAlso TypeOf Finish Is Date Then Return CInt(WorkMinutes(CDate(BaselineFinish), CDate(Finish)))
                Return 0
            End Get
        End Property

        ''' <summary>Complete at 100%; future if it starts after the status date; late if behind a linear plan.</summary>
        Public ReadOnly Property Status As PjStatusType
            Get
                If PercentComplete >= 100 Then Return PjStatusType.pjComplete
                Dim at As Date = StatusAt()
                If TypeOf Start Is Date AndAlso CDate(Start) > at Then Return PjStatusType.pjFutureTask
                If Elapsed(Start, Finish, at) * 100 > PercentComplete + 0.5 Then Return PjStatusType.pjLate
                Return PjStatusType.pjOnSchedule
            End Get
        End Property

        Public ReadOnly Property Assignments As Assignments
            Get
                Return New Assignments(Proj.AssignmentList.Where(Function(a) a.TaskUniqueID = UniqueID).ToList())
            End Get
        End Property

        Public ReadOnly Property OutlineChildren As Tasks
            Get
                Return New Tasks(Children())
            End Get
        End Property

        Public ReadOnly Property SuccessorTasks As Tasks
            Get
                Return New Tasks(Proj.TaskList.Where(Function(t) t.PredecessorUIDs.Contains(UniqueID)))
            End Get
        End Property

        ''' <summary>The successors' unique IDs joined with the list separator.</summary>
        Public ReadOnly Property UniqueIDSuccessors As String
            Get
                ' Only the successors' unique IDs are joined. Project's UniqueIDSuccessors field
                ' also carries the link type and lag for links that are not plain finish-to-start
                ' with zero lag.
                Return String.Join(Proj.App.ListSeparator, SuccessorTasks.Cast(Of Task).Select(Function(t) CStr(t.UniqueID)))
            End Get
        End Property

        ''' <summary>The field as Project shows it: dates "g" format or "NA", flags Yes/No, durations "5 days".</summary>
        Public Function GetField(FieldID As Integer) As String
            Dim nm As String = Fields.FieldName(FieldID)
            If nm Is Nothing Then Throw New ArgumentException("The field is not valid: " & FieldID)
            Dim v As Object = Value(nm)
            Select Case nm
                Case "PercentComplete", "PhysicalPercentComplete", "PercentWorkComplete", "CVPercent", "SVPercent" : Return CStr(Math.Round(CDbl(v))) & "%"
                Case "Status" : Return {"Complete", "On Schedule", "Late", "Future Task"}(CInt(v))
                Case "ConstraintType" : Return {"As Soon As Possible", "As Late As Possible", "Must Start On", "Must Finish On",
                    "Start No Earlier Than", "Start No Later Than", "Finish No Earlier Than", "Finish No Later Than"}(CInt(v))
                Case "EarnedValueMethod" : Return {"% Complete", "Physical % Complete"}(CInt(v))
                Case "FixedCostAccrual" : Return {"", "Start", "End", "Prorated"}(CInt(v))
            End Select
            Select Case Fields.Kind(nm)
                Case "m" : Return Fields.FormatDuration(CDbl(v), CInt(Proj.DefaultDurationUnits), Proj.HoursPerDay)
                Case "w" : Return Fields.FormatDuration(CDbl(v), 5, Proj.HoursPerDay)
            End Select
            If TypeOf v Is Date Then Return CDate(v).ToString("g")
            If TypeOf v Is Boolean Then Return If(CBool(v), "Yes", "No")
            If TypeOf v Is Double Then Return CStr(Math.Round(CDbl(v), 2))
            Return CStr(v)
        End Function

        ''' <summary>Writes a field: through the property where it has a setter, else into the stored values.</summary>
        Public Sub SetField(FieldID As Integer, Value As String)
            Dim nm As String = Fields.FieldName(FieldID)
            If nm Is Nothing Then Throw New ArgumentException("The field is not valid: " & FieldID)
            If GetType(Task).GetProperty(nm)?.CanWrite Then
                CallByName(Me, nm, CallType.Let, If(nm = "PercentComplete", Replace(Value, "%", ""), Value))
            Else
                F(nm) = Fields.Convert(nm, Value)
                If TypeOf F(nm) Is String AndAlso Fields.IsDate(nm) Then F.Remove(nm)
            End If
        End Sub

        ''' <summary>The task's (or its subtasks') values spread linearly over periods from StartDate to EndDate.
        ''' Type: 5 Cost, 6 baseline cost, 12 BCWS, 11 BCWP, 120 ACWP, 83 CV, 13 SV, 537 CPI, 538 SPI.
        ''' Unit: 0 years, 1 quarters, 2 months, 3 weeks, 4 days, 5 hours, 6 minutes.</summary>
        Public Function TimeScaleData(StartDate As Object, EndDate As Object, Optional Type As Integer = 5,
                                      Optional TimeScaleUnit As Integer = 3, Optional Count As Integer = 1) As TimeScaleValues
            Return Fields.TimeScale(Me, CDate(StartDate), CDate(EndDate), Type, TimeScaleUnit, Count)
        End Function

        Public ReadOnly Property Flag1 As Boolean
            Get
                ' In this stub the Flag, Number, Start1-10, Finish1-10 and Date fields are
                ' read-only, although Project lets code assign them. SetField still reaches them:
                ' because CanWrite is false, it converts the text and stores it in the dictionary,
                ' and it drops date fields whose text does not convert to a date.
                Return B("flag1")
            End Get
        End Property
        Public ReadOnly Property Flag2 As Boolean
            Get
                Return B("flag2")
            End Get
        End Property
        Public ReadOnly Property Flag3 As Boolean
            Get
                Return B("flag3")
            End Get
        End Property
        Public ReadOnly Property Flag4 As Boolean
            Get
                Return B("flag4")
            End Get
        End Property
        Public ReadOnly Property Flag5 As Boolean
            Get
                Return B("flag5")
            End Get
        End Property
        Public ReadOnly Property Flag6 As Boolean
            Get
                Return B("flag6")
            End Get
        End Property
        Public ReadOnly Property Flag7 As Boolean
            Get
                Return B("flag7")
            End Get
        End Property
        Public ReadOnly Property Flag8 As Boolean
            Get
                Return B("flag8")
            End Get
        End Property
        Public ReadOnly Property Flag9 As Boolean
            Get
                Return B("flag9")
            End Get
        End Property
        Public ReadOnly Property Flag10 As Boolean
            Get
                Return B("flag10")
            End Get
        End Property
        Public ReadOnly Property Flag11 As Boolean
            Get
                Return B("flag11")
            End Get
        End Property
        Public ReadOnly Property Flag12 As Boolean
            Get
                Return B("flag12")
            End Get
        End Property
        Public ReadOnly Property Flag13 As Boolean
            Get
                Return B("flag13")
            End Get
        End Property
        Public ReadOnly Property Flag14 As Boolean
            Get
                Return B("flag14")
            End Get
        End Property
        Public ReadOnly Property Flag15 As Boolean
            Get
                Return B("flag15")
            End Get
        End Property
        Public ReadOnly Property Flag16 As Boolean
            Get
                Return B("flag16")
            End Get
        End Property
        Public ReadOnly Property Flag17 As Boolean
            Get
                Return B("flag17")
            End Get
        End Property
        Public ReadOnly Property Flag18 As Boolean
            Get
                Return B("flag18")
            End Get
        End Property
        Public ReadOnly Property Flag19 As Boolean
            Get
                Return B("flag19")
            End Get
        End Property
        Public ReadOnly Property Flag20 As Boolean
            Get
                Return B("flag20")
            End Get
        End Property
        Public ReadOnly Property Number1 As Double
            Get
                Return N("number1")
            End Get
        End Property
        Public ReadOnly Property Number2 As Double
            Get
                Return N("number2")
            End Get
        End Property
        Public ReadOnly Property Number3 As Double
            Get
                Return N("number3")
            End Get
        End Property
        Public ReadOnly Property Number4 As Double
            Get
                Return N("number4")
            End Get
        End Property
        Public ReadOnly Property Number5 As Double
            Get
                Return N("number5")
            End Get
        End Property
        Public ReadOnly Property Number6 As Double
            Get
                Return N("number6")
            End Get
        End Property
        Public ReadOnly Property Number7 As Double
            Get
                Return N("number7")
            End Get
        End Property
        Public ReadOnly Property Number8 As Double
            Get
                Return N("number8")
            End Get
        End Property
        Public ReadOnly Property Number9 As Double
            Get
                Return N("number9")
            End Get
        End Property
        Public ReadOnly Property Number10 As Double
            Get
                Return N("number10")
            End Get
        End Property
        Public ReadOnly Property Number11 As Double
            Get
                Return N("number11")
            End Get
        End Property
        Public ReadOnly Property Number12 As Double
            Get
                Return N("number12")
            End Get
        End Property
        Public ReadOnly Property Number13 As Double
            Get
                Return N("number13")
            End Get
        End Property
        Public ReadOnly Property Number14 As Double
            Get
                Return N("number14")
            End Get
        End Property
        Public ReadOnly Property Number15 As Double
            Get
                Return N("number15")
            End Get
        End Property
        Public ReadOnly Property Number16 As Double
            Get
                Return N("number16")
            End Get
        End Property
        Public ReadOnly Property Number17 As Double
            Get
                Return N("number17")
            End Get
        End Property
        Public ReadOnly Property Number18 As Double
            Get
                Return N("number18")
            End Get
        End Property
        Public ReadOnly Property Number19 As Double
            Get
                Return N("number19")
            End Get
        End Property
        Public ReadOnly Property Number20 As Double
            Get
                Return N("number20")
            End Get
        End Property
        Public Property Text1 As String
            Get
                Return S("text1")
            End Get
            Set(value As String)
                F("text1") = value
            End Set
        End Property
        Public Property Text2 As String
            Get
                Return S("text2")
            End Get
            Set(value As String)
                F("text2") = value
            End Set
        End Property
        Public Property Text3 As String
            Get
                Return S("text3")
            End Get
            Set(value As String)
                F("text3") = value
            End Set
        End Property
        Public Property Text4 As String
            Get
                Return S("text4")
            End Get
            Set(value As String)
                F("text4") = value
            End Set
        End Property
        Public Property Text5 As String
            Get
                Return S("text5")
            End Get
            Set(value As String)
                F("text5") = value
            End Set
        End Property
        Public Property Text6 As String
            Get
                Return S("text6")
            End Get
            Set(value As String)
                F("text6") = value
            End Set
        End Property
        Public Property Text7 As String
            Get
                Return S("text7")
            End Get
            Set(value As String)
                F("text7") = value
            End Set
        End Property
        Public Property Text8 As String
            Get
                Return S("text8")
            End Get
            Set(value As String)
                F("text8") = value
            End Set
        End Property
        Public Property Text9 As String
            Get
                Return S("text9")
            End Get
            Set(value As String)
                F("text9") = value
            End Set
        End Property
        Public Property Text10 As String
            Get
                Return S("text10")
            End Get
            Set(value As String)
                F("text10") = value
            End Set
        End Property
        Public Property Text11 As String
            Get
                Return S("text11")
            End Get
            Set(value As String)
                F("text11") = value
            End Set
        End Property
        Public Property Text12 As String
            Get
                Return S("text12")
            End Get
            Set(value As String)
                F("text12") = value
            End Set
        End Property
        Public Property Text13 As String
            Get
                Return S("text13")
            End Get
            Set(value As String)
                F("text13") = value
            End Set
        End Property
        Public Property Text14 As String
            Get
                Return S("text14")
            End Get
            Set(value As String)
                F("text14") = value
            End Set
        End Property
        Public Property Text15 As String
            Get
                Return S("text15")
            End Get
            Set(value As String)
                F("text15") = value
            End Set
        End Property
        Public Property Text16 As String
            Get
                Return S("text16")
            End Get
            Set(value As String)
                F("text16") = value
            End Set
        End Property
        Public Property Text17 As String
            Get
                Return S("text17")
            End Get
            Set(value As String)
                F("text17") = value
            End Set
        End Property
        Public Property Text18 As String
            Get
                Return S("text18")
            End Get
            Set(value As String)
                F("text18") = value
            End Set
        End Property
        Public Property Text19 As String
            Get
                Return S("text19")
            End Get
            Set(value As String)
                F("text19") = value
            End Set
        End Property
        Public Property Text20 As String
            Get
                Return S("text20")
            End Get
            Set(value As String)
                F("text20") = value
            End Set
        End Property
        Public Property Text25 As String
            Get
                Return S("text25")
            End Get
            Set(value As String)
                F("text25") = value
            End Set
        End Property
        Public ReadOnly Property Start1 As Object
            Get
                Return D("start1")
            End Get
        End Property
        Public ReadOnly Property Start2 As Object
            Get
                Return D("start2")
            End Get
        End Property
        Public ReadOnly Property Start3 As Object
            Get
                Return D("start3")
            End Get
        End Property
        Public ReadOnly Property Start4 As Object
            Get
                Return D("start4")
            End Get
        End Property
        Public ReadOnly Property Start5 As Object
            Get
                Return D("start5")
            End Get
        End Property
        Public ReadOnly Property Start6 As Object
            Get
                Return D("start6")
            End Get
        End Property
        Public ReadOnly Property Start7 As Object
            Get
                Return D("start7")
            End Get
        End Property
        Public ReadOnly Property Start8 As Object
            Get
                Return D("start8")
            End Get
        End Property
        Public ReadOnly Property Start9 As Object
            Get
                Return D("start9")
            End Get
        End Property
        Public ReadOnly Property Start10 As Object
            Get
                Return D("start10")
            End Get
        End Property
        Public ReadOnly Property Finish1 As Object
            Get
                Return D("finish1")
            End Get
        End Property
        Public ReadOnly Property Finish2 As Object
            Get
                Return D("finish2")
            End Get
        End Property
        Public ReadOnly Property Finish3 As Object
            Get
                Return D("finish3")
            End Get
        End Property
        Public ReadOnly Property Finish4 As Object
            Get
                Return D("finish4")
            End Get
        End Property
        Public ReadOnly Property Finish5 As Object
            Get
                Return D("finish5")
            End Get
        End Property
        Public ReadOnly Property Finish6 As Object
            Get
                Return D("finish6")
            End Get
        End Property
        Public ReadOnly Property Finish7 As Object
            Get
                Return D("finish7")
            End Get
        End Property
        Public ReadOnly Property Finish8 As Object
            Get
                Return D("finish8")
            End Get
        End Property
        Public ReadOnly Property Finish9 As Object
            Get
                Return D("finish9")
            End Get
        End Property
        Public ReadOnly Property Finish10 As Object
            Get
                Return D("finish10")
            End Get
        End Property
        Public ReadOnly Property Date1 As Object
            Get
                Return D("date1")
            End Get
        End Property
        Public ReadOnly Property Date2 As Object
            Get
                Return D("date2")
            End Get
        End Property
        Public ReadOnly Property Date3 As Object
            Get
                Return D("date3")
            End Get
        End Property
        Public ReadOnly Property Date4 As Object
            Get
                Return D("date4")
            End Get
        End Property
        Public ReadOnly Property Date5 As Object
            Get
                Return D("date5")
            End Get
        End Property
        Public ReadOnly Property Date6 As Object
            Get
                Return D("date6")
            End Get
        End Property
        Public ReadOnly Property Date7 As Object
            Get
                Return D("date7")
            End Get
        End Property
        Public ReadOnly Property Date8 As Object
            Get
                Return D("date8")
            End Get
        End Property
        Public ReadOnly Property Date9 As Object
            Get
                Return D("date9")
            End Get
        End Property
        Public ReadOnly Property Date10 As Object
            Get
                Return D("date10")
            End Get
        End Property
        Public ReadOnly Property Baseline1Start As Object
            Get
                Return D("baseline1start")
            End Get
        End Property
        Public ReadOnly Property Baseline1Finish As Object
            Get
                Return D("baseline1finish")
            End Get
        End Property
        Public ReadOnly Property Baseline2Start As Object
            Get
                Return D("baseline2start")
            End Get
        End Property
        Public ReadOnly Property Baseline2Finish As Object
            Get
                Return D("baseline2finish")
            End Get
        End Property
        Public ReadOnly Property Baseline3Start As Object
            Get
                Return D("baseline3start")
            End Get
        End Property
        Public ReadOnly Property Baseline3Finish As Object
            Get
                Return D("baseline3finish")
            End Get
        End Property
        Public ReadOnly Property Baseline4Start As Object
            Get
                Return D("baseline4start")
            End Get
        End Property
        Public ReadOnly Property Baseline4Finish As Object
            Get
                Return D("baseline4finish")
            End Get
        End Property
        Public ReadOnly Property Baseline5Start As Object
            Get
                Return D("baseline5start")
            End Get
        End Property
        Public ReadOnly Property Baseline5Finish As Object
            Get
                Return D("baseline5finish")
            End Get
        End Property
        Public ReadOnly Property Baseline6Start As Object
            Get
                Return D("baseline6start")
            End Get
        End Property
        Public ReadOnly Property Baseline6Finish As Object
            Get
                Return D("baseline6finish")
            End Get
        End Property
        Public ReadOnly Property Baseline7Start As Object
            Get
                Return D("baseline7start")
            End Get
        End Property
        Public ReadOnly Property Baseline7Finish As Object
            Get
                Return D("baseline7finish")
            End Get
        End Property
        Public ReadOnly Property Baseline8Start As Object
            Get
                Return D("baseline8start")
            End Get
        End Property
        Public ReadOnly Property Baseline8Finish As Object
            Get
                Return D("baseline8finish")
            End Get
        End Property
        Public ReadOnly Property Baseline9Start As Object
            Get
                Return D("baseline9start")
            End Get
        End Property
        Public ReadOnly Property Baseline9Finish As Object
            Get
                Return D("baseline9finish")
            End Get
        End Property
        Public ReadOnly Property Baseline10Start As Object
            Get
                Return D("baseline10start")
            End Get
        End Property
        Public ReadOnly Property Baseline10Finish As Object
            Get
                Return D("baseline10finish")
            End Get
        End Property
        Public ReadOnly Property ActualFinish As Object
            Get
                Return D("actualfinish")
            End Get
        End Property
        Public ReadOnly Property ConstraintDate As Object
            Get
                Return D("constraintdate")
            End Get
        End Property
        Public ReadOnly Property Created As Object
            Get
                Return D("created")
            End Get
        End Property
        Public ReadOnly Property Deadline As Object
            Get
                Return D("deadline")
            End Get
        End Property
        Public ReadOnly Property EarlyFinish As Object
            Get
                Return D("earlyfinish")
            End Get
        End Property
        Public ReadOnly Property EarlyStart As Object
            Get
                Return D("earlystart")
            End Get
        End Property
        Public ReadOnly Property LateFinish As Object
            Get
                Return D("latefinish")
            End Get
        End Property
        Public ReadOnly Property LateStart As Object
            Get
                Return D("latestart")
            End Get
        End Property
        Public ReadOnly Property [Resume] As Object
            Get
                Return D("resume")
            End Get
        End Property
        Public ReadOnly Property [Stop] As Object
            Get
                Return D("stop")
            End Get
        End Property
    End Class

    Public Class Resource
        Friend ReadOnly Proj As Project
        Friend UID As Integer
        Friend FileCost, FileWork As Object
        Friend Initials, Group As String
        Friend Sub New(p As Project)
            Proj = p
        End Sub

        Friend mName As String = ""
        Public ReadOnly Property Name As String
            Get
                ' Read-only here, whereas Project lets code rename a resource through Name. The
                ' value is held in mName, which only code in this assembly can set.
                Return mName
            End Get
        End Property
        Friend mOverallocated As Boolean
        Public ReadOnly Property Overallocated As Boolean
            Get
                Return mOverallocated
            End Get
        End Property
        ''' <summary>1 = 100%.</summary>
        Friend mPeakUnits As Double = 1
        Public ReadOnly Property PeakUnits As Double
            Get
                Return mPeakUnits
            End Get
        End Property
        ''' <summary>Minutes.</summary>
        Friend mBaselineWork As Double
        Public ReadOnly Property BaselineWork As Double
            Get
                Return mBaselineWork
            End Get
        End Property

        Public ReadOnly Property Assignments As Assignments
            Get
                Return New Assignments(Proj.AssignmentList.Where(Function(a) a.ResourceUID = UID).ToList())
            End Get
        End Property

        Public ReadOnly Property Cost As Double
            Get
                If FileCost IsNot Nothing Then Return CDbl(FileCost)
                Return Assignments.Cast(Of Assignment).Sum(Function(a) a.Cost)
            End Get
        End Property

        ''' <summary>Minutes.</summary>
        Public ReadOnly Property Work As Double
            Get
                If FileWork IsNot Nothing Then Return CDbl(FileWork)
                Return Assignments.Cast(Of Assignment).Sum(Function(a) a.Work)
            End Get
        End Property

        Public ReadOnly Property WorkVariance As Double
            Get
                Return Work - BaselineWork
            End Get
        End Property
    End Class

    Public Class Assignment
        Friend ReadOnly Proj As Project
        Friend ResourceUID As Integer
        Friend Sub New(p As Project)
            Proj = p
        End Sub

        Friend mTaskUniqueID As Integer
        Public ReadOnly Property TaskUniqueID As Integer
            Get
                Return mTaskUniqueID
            End Get
        End Property
        ''' <summary>Boxed Date, or "NA".</summary>
        Friend mStart As Object = "NA"
        Public ReadOnly Property Start As Object
            Get
                Return mStart
            End Get
        End Property
        Friend mFinish As Object = "NA"
        Public ReadOnly Property Finish As Object
            Get
                Return mFinish
            End Get
        End Property
        Friend mActualStart As Object = "NA"
        Public ReadOnly Property ActualStart As Object
            Get
                Return mActualStart
            End Get
        End Property
        Friend mActualFinish As Object = "NA"
        Public ReadOnly Property ActualFinish As Object
            Get
                Return mActualFinish
            End Get
        End Property
        ''' <summary>Minutes.</summary>
        Friend mWork As Double
        Public ReadOnly Property Work As Double
            Get
                Return mWork
            End Get
        End Property
        Friend mActualWork As Double
        Public ReadOnly Property ActualWork As Double
            Get
                Return mActualWork
            End Get
        End Property
        Friend mBaselineWork As Double
        Public ReadOnly Property BaselineWork As Double
            Get
                Return mBaselineWork
            End Get
        End Property
        Friend mCost As Double
        Public ReadOnly Property Cost As Double
            Get
                Return mCost
            End Get
        End Property
        ''' <summary>1 = 100%.</summary>
        Friend mPeak As Double = 1
        Public ReadOnly Property Peak As Double
            Get
                Return mPeak
            End Get
        End Property
        Friend mPercentWorkComplete As Integer
        Public ReadOnly Property PercentWorkComplete As Integer
            Get
                Return mPercentWorkComplete
            End Get
        End Property

        Private ReadOnly Property Task As Task
            Get
                Return Proj.TaskList.FirstOrDefault(Function(t) t.UniqueID = TaskUniqueID)
            End Get
        End Property

        Public ReadOnly Property TaskID As Integer
            Get
                Return If(Task Is Nothing, 0, Task.ID)
            End Get
        End Property

        Public ReadOnly Property TaskName As String
            Get
                Return If(Task Is Nothing, "", Task.Name)
            End Get
        End Property

        Public ReadOnly Property ResourceName As String
            Get
                Dim r As Resource = Proj.ResourceList.FirstOrDefault(Function(x) x.UID = ResourceUID)
                Return If(r Is Nothing, "", r.Name)
            End Get
        End Property

        Public ReadOnly Property WorkVariance As Double
            Get
                Return Work - BaselineWork
            End Get
        End Property
    End Class

End Namespace
