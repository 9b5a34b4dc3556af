' Stand-in for Microsoft Project's object model (the interop namespace Microsoft.Office.Interop.MSProject).
' It is NOT the real Microsoft Project: it holds only the types, members and enum values that this code
' base calls (see /work/shared/HOST-API.md, section 1), keeps projects in memory and reads them from
' Project XML files (MSPDI). Enum values are this stand-in's own, chosen to fit how the callers use them.
' Tasks, resources and field handling: MSProjectTask.vb; reading MSPDI, field table, time-scaled data:
' MSProjectData.vb.

Namespace Microsoft.Office.Interop.MSProject

    Public Enum PjCalculation
        pjAutomatic = -1
    End Enum

    Public Enum PjFieldType
        pjTask = 0
    End Enum

    Public Enum PjPoolOpen
        pjDoNotOpenPool = 4
    End Enum

    ' The callers skip Type = 1 (local project) and treat Type >= 2 as a Project Server project.
    Public Enum PjProjectType
        pjProjectTypeNonEnterprise = 1
        pjProjectTypeEnterpriseCheckedOut = 2
    End Enum

    Public Enum PjSaveType
        pjDoNotSave = 0
    End Enum

    Public Enum PjStatusType
        pjComplete = 0
        pjOnSchedule = 1
        pjLate = 2
        pjFutureTask = 3
    End Enum

    Public Enum PjTaskFixedType
        pjFixedUnits = 0
    End Enum

    ' Values as the callers pass them raw to TimeScaleData (5 Cost, 11 EV, 12 PV, 120 AC).
    Public Enum PjTaskTimescaledData
        pjTaskTimescaledCost = 5
        pjTaskTimescaledBCWP = 11
        pjTaskTimescaledBCWS = 12
        pjTaskTimescaledACWP = 120
    End Enum

    ' Duration units as the callers number them (3 minutes, 5 hours, 7 days, 9 weeks).
    Public Enum PjUnit
        pjDay = 7
    End Enum

    Public Class Application

        ''' <summary>The running instance: the Application created most recently.</summary>
        Public Shared Property Current As Application

        Private ReadOnly _projects As New Projects(Me)
        Private ReadOnly _selection As New Selection()
        Private _active As Project

        Public Sub New()
            Current = Me
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Projects As Projects
            Get
                Return _projects
            End Get
        End Property

        Public ReadOnly Property ActiveProject As Project
            Get
                Return _active
            End Get
        End Property

        Friend Sub Activate(p As Project)
            _active = p
            _selection.Tasks = New Tasks()
        End Sub

        ''' <summary>The selected tasks: none at first; SelectAll selects every task of the active
        ''' project; a host or test sets ActiveSelection.Tasks = New Tasks(someTasks).</summary>
        Public ReadOnly Property ActiveSelection As Selection
            Get
                Return _selection
            End Get
        End Property

        Public Property Calculation As PjCalculation = PjCalculation.pjAutomatic
        Public Property DisplayAlerts As Boolean = True
        Public Property DisplayScheduleMessages As Boolean = True
        ''' <summary>
        ''' Window position and size are fixed here at 0, 0 and 1024 by 768, whereas Project reports
        ''' where its window really is, so anything placed from these values is placed against that
        ''' fixed rectangle.
        ''' </summary>
        Public ReadOnly Property Left As Integer = 0
        Public ReadOnly Property Top As Integer = 0
        Public ReadOnly Property Width As Integer = 1024
        Public ReadOnly Property Height As Integer = 768

        Public ReadOnly Property Version As String
            Get
                ' Always "16.0" in this stub, whatever Project version would be running.
                Return "16.0"
            End Get
        End Property

        Public ReadOnly Property DecimalSeparator As String
            Get
                Return Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            End Get
        End Property

        Public ReadOnly Property ListSeparator As String
            Get
                Return Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator
            End Get
        End Property

        ''' <summary>1 = Sunday ... 7 = Saturday (MSPDI WeekStartDay + 1).</summary>
        Public ReadOnly Property StartWeekOn As Integer
            Get
                If _active Is Nothing Then Return 1
                Return _active.WeekStartDay + 1
            End Get
        End Property

        ''' <summary>Opens a Project XML (MSPDI) file; True when read, False when missing or unreadable.</summary>
        Public Function FileOpenEx(Optional Name As Object = Nothing, Optional [ReadOnly] As Object = Nothing,
                                   Optional Merge As Object = Nothing, Optional TaskInformation As Object = Nothing,
                                   Optional Table As Object = Nothing, Optional Sheet As Object = Nothing,
                                   Optional NoAuto As Object = Nothing, Optional UserID As Object = Nothing,
                                   Optional DatabasePassWord As Object = Nothing, Optional FormatID As Object = Nothing,
                                   Optional Map As Object = Nothing, Optional OpenPool As Object = Nothing,
                                   Optional Password As Object = Nothing, Optional WriteResPassword As Object = Nothing,
                                   Optional IgnoreReadOnlyRecommended As Object = Nothing) As Boolean
            ' Only Project XML (MSPDI) is read here, so an .mpp file, which Project opens, gives
            ' False. The other arguments (read-only, merge, passwords, pool) are ignored, and
            ' opening the same file twice adds a second project.
            Dim p As Project
            Try
                p = MspdiReader.Read(CStr(Name), Me)
            Catch ex As Exception
                Return False
            End Try
            _projects.List.Add(p)
            Activate(p)
            Return True
        End Function

        ''' <summary>Saves the active project as Project XML (MSPDI) under Name.</summary>
        Public Sub FileSaveAs(Optional Name As Object = Nothing)
            ' Always writes Project XML, whatever the extension of Name. Project itself writes its
            ' own .mpp format unless it is told otherwise.
            MspdiWriter.Write(_active, CStr(Name))
        End Sub

        ''' <summary>Closes the active project (nothing is saved).</summary>
        Public Sub FileCloseEx(Optional Save As Object = Nothing, Optional Synchronize As Object = Nothing,
                               Optional EnterpriseCheckIn As Object = Nothing)
            ' Save, Synchronize and EnterpriseCheckIn are ignored, so nothing is ever written.
            ' Project, by contrast, saves the project when asked with pjSave.
            If _active Is Nothing Then Return
            _projects.List.Remove(_active)
            Activate(If(_projects.List.Count > 0, _projects.List(_projects.List.Count - 1), Nothing))
        End Sub

        Public Function FieldNameToFieldConstant(FieldName As String, Optional FieldType As PjFieldType = PjFieldType.pjTask) As Integer
            ' FieldType is ignored: names resolve only against the task field table and the active
            ' project's aliases. Project looks up resource fields when pjResource is passed.
            Dim id As Integer = Fields.IdOf(FieldName)
            If id = 0 AndAlso _active IsNot Nothing Then
                Dim key As String = Fields.Norm(FieldName)
                If _active.Aliases.ContainsKey(key) Then id = _active.Aliases(key)
            End If
            If id = 0 Then Throw New ArgumentException("The field name is not valid: " & FieldName)
            Return id
        End Function

        Public Function FieldConstantToFieldName(Field As Integer) As String
            Dim name As String = Fields.FieldName(Field)
            If name Is Nothing Then Return "<Unavailable>"
            Return name
        End Function

        ''' <summary>Duration in minutes shown in the given units (3 min, 5 h, 7 d, 9 wk, 11 mo).</summary>
        Public Function DurationFormat(Duration As Object, Optional Format As Object = Nothing) As String
            Dim hpd As Double = If(_active Is Nothing, 8, _active.HoursPerDay)
            Return Fields.FormatDuration(CDbl(Duration), If(Format Is Nothing, 7, CInt(Format)), hpd)
        End Function

        ''' <summary>True when a task of the active project has Field matching Value
        ''' (tests: equals/=, does not equal/&lt;&gt;, contains, does not contain, &gt;, &lt;, &gt;=, &lt;=).</summary>
        Public Function Find(Field As String, Test As String, Value As Object) As Boolean
            If _active Is Nothing Then Return False
            Dim id As Integer = FieldNameToFieldConstant(Field)
            Dim want As String = CStr(Value)
            ' Project's Find selects the row it finds. This one only reports whether any task
            ' matches, scans every task rather than starting from the active cell, and leaves the
            ' selection unchanged.
            For Each t As Task In _active.TaskList
                If Fields.Matches(t.GetField(id), LCase(Trim(Test)), want) Then Return True
            Next
            Return False
        End Function

        Public Function SelectAll() As Boolean
            If _active IsNot Nothing Then _selection.Tasks = New Tasks(_active.TaskList)
            Return True
        End Function

        ''' <summary>
        ''' The body is empty, so nothing is rescheduled and dates stay as read or set. Project
        ''' would recalculate the schedule here.
        ''' </summary>
        Public Sub CalculateProject()
        End Sub

        ' Commands that only change Project's screen: they accept their arguments and do nothing.
        Public Sub AppMaximize()
        End Sub

        Public Sub AppRestore()
        End Sub

        Public Sub OutlineShowAllTasks()
        End Sub

        Public Sub ViewApply(Optional Name As Object = Nothing)
        End Sub

        Public Sub TableApply(Optional Name As Object = Nothing)
        End Sub

        Public Sub SetRowHeight(Optional Unit As Object = Nothing, Optional Rows As Object = Nothing,
                                Optional UseUniqueID As Object = Nothing)
        End Sub

        Public Sub ZoomTimescale(Optional Duration As Object = Nothing, Optional Entire As Object = Nothing)
        End Sub

        Public Sub TableEdit(Optional a1 As Object = Nothing, Optional a2 As Object = Nothing, Optional a3 As Object = Nothing,
                             Optional a4 As Object = Nothing, Optional a5 As Object = Nothing, Optional a6 As Object = Nothing,
                             Optional a7 As Object = Nothing, Optional a8 As Object = Nothing, Optional a9 As Object = Nothing,
                             Optional a10 As Object = Nothing, Optional a11 As Object = Nothing, Optional a12 As Object = Nothing,
                             Optional a13 As Object = Nothing, Optional a14 As Object = Nothing, Optional a15 As Object = Nothing)
        End Sub

        Public Sub GanttBarFormat(Optional a1 As Object = Nothing, Optional a2 As Object = Nothing, Optional a3 As Object = Nothing,
                                  Optional a4 As Object = Nothing, Optional a5 As Object = Nothing, Optional a6 As Object = Nothing,
                                  Optional a7 As Object = Nothing, Optional a8 As Object = Nothing, Optional a9 As Object = Nothing,
                                  Optional a10 As Object = Nothing, Optional a11 As Object = Nothing, Optional a12 As Object = Nothing,
                                  Optional a13 As Object = Nothing)
        End Sub

        Public Sub TimescaleEdit(Optional a1 As Object = Nothing, Optional a2 As Object = Nothing, Optional a3 As Object = Nothing,
                                 Optional a4 As Object = Nothing, Optional a5 As Object = Nothing, Optional a6 As Object = Nothing,
                                 Optional a7 As Object = Nothing, Optional a8 As Object = Nothing, Optional a9 As Object = Nothing,
                                 Optional a10 As Object = Nothing, Optional a11 As Object = Nothing, Optional a12 As Object = Nothing,
                                 Optional a13 As Object = Nothing, Optional a14 As Object = Nothing, Optional a15 As Object = Nothing,
                                 Optional a16 As Object = Nothing, Optional a17 As Object = Nothing, Optional a18 As Object = Nothing,
                                 Optional a19 As Object = Nothing, Optional a20 As Object = Nothing, Optional a21 As Object = Nothing)
        End Sub
    End Class

    Public Class Projects
        Friend ReadOnly List As New List(Of Project)
        Private ReadOnly _app As Application
        Private _made As Integer

        Friend Sub New(app As Application)
            _app = app
        End Sub

        ''' <summary>A new empty project, made the active one.</summary>
        Public Function Add() As Project
            _made += 1
            Dim p As New Project(_app) With {.mName = "Project" & _made}
            List.Add(p)
            _app.Activate(p)
            Return p
        End Function
    End Class

    Public Class Selection
        Public Property Tasks As Tasks = New Tasks()
    End Class

    Public Class Project
        Friend ReadOnly App As Application
        Friend ReadOnly TaskList As New List(Of Task)
        Friend ReadOnly ResourceList As New List(Of Resource)
        Friend ReadOnly AssignmentList As New List(Of Assignment)
        Friend ReadOnly Aliases As New Dictionary(Of String, Integer)
        Friend WeekStartDay As Integer = 0
        Private ReadOnly _summary As Task
        Private _start As Date = Today.AddHours(8)
        Private _finish As Object

        Friend Sub New(app As Application)
            Me.App = app
            _summary = New Task(Me)
            _summary.F("outlinelevel") = 0
            _summary.F("uniqueid") = 0
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return App
            End Get
        End Property

        Friend mName As String = ""
        Public ReadOnly Property Name As String
            Get
                Return mName
            End Get
        End Property
        Friend mFullName As String = ""
        Public ReadOnly Property FullName As String
            Get
                Return mFullName
            End Get
        End Property
        Friend mPath As String = ""
        Public ReadOnly Property Path As String
            Get
                Return mPath
            End Get
        End Property
        Public Property Title As String = ""
        Public Property Subject As String = ""
        Public Property Comments As String = ""
        ''' <summary>
        ''' Always a local project in this stub, so the Type &gt;= 2 (Project Server) case described
        ''' above never arises.
        ''' </summary>
        Public ReadOnly Property Type As PjProjectType = PjProjectType.pjProjectTypeNonEnterprise
        Public ReadOnly Property ResourcePoolName As String = ""
        Public ReadOnly Property CurrentView As String = "Gantt Chart"
        Public Property AutoSplitTasks As Boolean = True
        Public Property DefaultTaskType As PjTaskFixedType
        Public Property DefaultDurationUnits As PjUnit = PjUnit.pjDay
        Friend mDefaultWorkUnits As PjUnit = CType(5, PjUnit)
        Public ReadOnly Property DefaultWorkUnits As PjUnit
            Get
                Return mDefaultWorkUnits
            End Get
        End Property
        Friend mHoursPerDay As Double = 8
        Public ReadOnly Property HoursPerDay As Double
            Get
                Return mHoursPerDay
            End Get
        End Property
        Friend mHoursPerWeek As Double = 40
        Public ReadOnly Property HoursPerWeek As Double
            Get
                Return mHoursPerWeek
            End Get
        End Property
        Friend mDefaultStartTime As Object = #8:00:00 AM#
        Public ReadOnly Property DefaultStartTime As Object
            Get
                Return mDefaultStartTime
            End Get
        End Property
        Friend mDefaultFinishTime As Object = #5:00:00 PM#
        Public ReadOnly Property DefaultFinishTime As Object
            Get
                Return mDefaultFinishTime
            End Get
        End Property
        Public ReadOnly Property Calendar As New Calendar()
        Public ReadOnly Property Subprojects As New Subprojects()
        Public ReadOnly Property TaskViewList As New List({"Gantt Chart", "Tracking Gantt", "Task Usage", "Calendar", "Network Diagram"})
        Public ReadOnly Property ResourceViewList As New List({"Resource Sheet", "Resource Usage", "Resource Graph"})

        ''' <summary>A boxed Date, or "NA" where the file has none.</summary>
        Friend mStatusDate As Object = "NA"
        Public ReadOnly Property StatusDate As Object
            Get
                Return mStatusDate
            End Get
        End Property
        Friend mCurrentDate As Object = Now
        Public ReadOnly Property CurrentDate As Object
            Get
                Return mCurrentDate
            End Get
        End Property

        Public Property ProjectStart As Object
            Get
                Return _start
            End Get
            Set(value As Object)
                _start = CDate(value)
            End Set
        End Property

        ''' <summary>As set or read, else the latest task finish.</summary>
        Public Property ProjectFinish As Object
            Get
                If _finish IsNot Nothing Then Return _finish
                Dim f As Date = _start
                For Each t As Task In TaskList
                    If TypeOf t.Finish Is Date AndAlso CDate(t.Finish) > f Then f = CDate(t.Finish)
                Next
                Return f
            End Get
            Set(value As Object)
                _finish = CDate(value)
            End Set
        End Property

        Public ReadOnly Property Start As Object
            Get
                Return ProjectStart
            End Get
        End Property

        Public ReadOnly Property Finish As Object
            Get
                Return ProjectFinish
            End Get
        End Property

        Public ReadOnly Property Tasks As Tasks
            Get
                Return New Tasks(TaskList, Me)
            End Get
        End Property

        Public ReadOnly Property Resources As Resources
            Get
                Return New Resources(ResourceList)
            End Get
        End Property

        ''' <summary>The task with ID 0 (UID 0 in the file), whose values roll up all tasks.</summary>
        Public ReadOnly Property ProjectSummaryTask As Task
            Get
                If Not _summary.F.ContainsKey("name") Then _summary.F("name") = If(Title <> "", Title, Name)
                _summary.F("start") = CDate(ProjectStart)
                _summary.F("finish") = CDate(ProjectFinish)
                Return _summary
            End Get
        End Property
    End Class

    ''' <summary>Tasks: 1-based by position; For Each; Add. Public New(tasks) makes a list for a selection.</summary>
    Public Class Tasks
        Implements IEnumerable
        Private ReadOnly _list As List(Of Task)
        Private ReadOnly _proj As Project

        Public Sub New(Optional items As IEnumerable(Of Task) = Nothing)
            _list = If(items Is Nothing, New List(Of Task), New List(Of Task)(items))
        End Sub

        Friend Sub New(list As List(Of Task), proj As Project)
            _list = list
            _proj = proj
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return If(_proj IsNot Nothing, _proj.App, Global.Microsoft.Office.Interop.MSProject.Application.Current)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Task
            Get
                Return _list(Index - 1)
            End Get
        End Property

        Public ReadOnly Property UniqueID(Index As Integer) As Task
            Get
                Return _list.First(Function(t) t.UniqueID = Index)
            End Get
        End Property

        ''' <summary>Appends a task starting at the project start, one day long.</summary>
        Public Function Add(Optional Name As Object = Nothing, Optional Before As Object = Nothing) As Task
            ' Before is ignored, so the new task always goes at the end of the project's list.
            ' Project would insert it ahead of that position.
            Dim p As Project = If(_proj, Me.Application.ActiveProject)
            Dim t As New Task(p)
            Dim uid As Integer = 0
            For Each x As Task In p.TaskList
                uid = Math.Max(uid, x.UniqueID)
            Next
            t.F("uniqueid") = uid + 1
            t.F("name") = If(Name Is Nothing, "", CStr(Name))
            t.F("outlinelevel") = 1
            t.F("start") = CDate(p.ProjectStart)
            t.F("finish") = CDate(p.ProjectStart).AddHours(9)
            t.F("created") = Now
            p.TaskList.Add(t)
            If _proj Is Nothing Then _list.Add(t)
            Return t
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.ToList().GetEnumerator()
        End Function
    End Class

    Public Class Resources
        Implements IEnumerable
        Private ReadOnly _list As List(Of Resource)

        Friend Sub New(list As List(Of Resource))
            _list = list
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Resource
            Get
                Return _list(Index - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class Assignments
        Implements IEnumerable
        Private ReadOnly _list As List(Of Assignment)

        Friend Sub New(list As List(Of Assignment))
            _list = list
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Assignment
            Get
                Return _list(Index - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    ''' <summary>Names of views (Project.TaskViewList / ResourceViewList), 1-based.</summary>
    Public Class List
        Implements IEnumerable
        Private ReadOnly _names As String()

        Friend Sub New(names As String())
            _names = names
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _names.Length
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As String
            Get
                Return _names(Index - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _names.GetEnumerator()
        End Function
    End Class

    Public Class Subprojects
        ''' <summary>
        ''' Always 0 here, where Project counts the subprojects inserted in the project.
        ''' </summary>
        Public ReadOnly Property Count As Integer = 0
    End Class

    Public Class Calendar
        Public ReadOnly Property WeekDays As New WeekDays()
    End Class

    ''' <summary>1 = Sunday ... 7 = Saturday; Monday to Friday work unless the file says otherwise.</summary>
    Public Class WeekDays
        Private ReadOnly _days As WeekDay() = Enumerable.Range(1, 7).Select(Function(d) New WeekDay With {.Working = d >= 2 AndAlso d <= 6}).ToArray()

        Public ReadOnly Property Count As Integer
            Get
                Return 7
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As WeekDay
            Get
                Return _days(Index - 1)
            End Get
        End Property
    End Class

    Public Class WeekDay
        Public Property Working As Boolean
    End Class

    Public Class TimeScaleValues
        Implements IEnumerable
        Friend ReadOnly List As New List(Of TimeScaleValue)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As TimeScaleValue
            Get
                Return List(Index - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class TimeScaleValue
        Public ReadOnly Property StartDate As Object
        Public ReadOnly Property EndDate As Object
        ''' <summary>A Double, or "" where nothing falls in the period.</summary>
        Public ReadOnly Property Value As Object

        Friend Sub New(s As Date, e As Date, v As Object)
            StartDate = s
            EndDate = e
            Value = v
        End Sub
    End Class

End Namespace
