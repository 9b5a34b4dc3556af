' Picks a chart date grouping from the project's span, turns work given in minutes into a number
' string with or without a unit suffix, and looks up a task's WBS code in Microsoft Project. Each
' routine first records its name in MPCWizMain.FNname and reports failures through Logerrormessage
' instead of throwing. They share MPCMain settings: the alignment routine writes GraphUnits, the
' work routine reads defaultworkunits and HoursPerDay, and the WBS routine reads msprojectversion.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Diagnostics.Debug
Imports Microsoft.Office.Interop

Partial Module MPCResourceGraphs

#Region "Set Resource ValueSet Alignment"
    Public Sub SetResourceValuesetAlignment(ByVal ObjMilestones As Object)
        'this sets the chart value set alignment for nice even groupings
        'daily, weekly, monthly and yearly
        Dim datenumx As Integer
        Try
            MPCWizMain.FNname = "setresourcevaluesetalignment"
            ' Span in whole days picks the grouping: under 66 is daily, under 365 weekly, under
            ' 1250 monthly, otherwise yearly; a 100-day project gives weekly.
            datenumx = DateDiff("d", MPCMain.ProjectStartDate, MPCMain.ProjectFinishDate)
            ' A finish date before the start gives a negative span, which is forced to 1250 so it
            ' falls through to yearly.
            If datenumx < 0 Then datenumx = 1250
            If datenumx < 66 Then
                ObjMilestones.setvaluesetdatealignment("daily")
                MPCMain.GraphUnits = "Daily"
            Else
                If datenumx < 365 Then
                    ObjMilestones.setvaluesetdatealignment("weekly")
                    MPCMain.GraphUnits = "Weekly"
                Else
                    If datenumx < 1250 Then
                        ObjMilestones.setvaluesetdatealignment("monthly")
                        MPCMain.GraphUnits = "Monthly"
                    Else
                        ObjMilestones.setvaluesetdatealignment("yearly")
                        MPCMain.GraphUnits = "Yearly"
                    End If
                End If
            End If

        Catch ex As Exception
            Logerrormessage("1", "SetResourceValuesetAlignment")

        End Try
        ' The parameter is ByVal, so this clears only the local reference, not the caller's.
        ObjMilestones = Nothing
    End Sub
#End Region

#Region "Get Work Unit String"
    'this converts and then formats a duration item based on minutes
    Public Function GetWorkString(ByRef minutesin As Double, ByRef flagx As Integer, ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object) As String

        MPCWizMain.FNname = "getworkstring"
        ' A single space is what comes back if an exception occurs before any unit case assigns a
        ' result.
        GetWorkString = " "

        Try
            Dim formatstr As String
            Dim convx As Double
            Dim flagy As Boolean

            Dim decimalsep As String
            decimalsep = ObjProject.Application.DecimalSeparator


            ' This overwrites the shared setting, so later callers also see 8 hours per day.
            If MPCMain.HoursPerDay < 1 Then MPCMain.HoursPerDay = 8
            formatstr = "##########" & decimalsep & "##"

            flagy = False
            ' Codes 3, 5, 7 and 9 mean minutes, hours, days and weeks; flagx of 2 returns the bare
            ' number, any other value appends the unit, so 960 minutes at 8 hours per day under
            ' code 7 gives "2 d".
            Select Case MPCMain.defaultworkunits
                Case 3
                    'minutes
                    If flagx <> 2 Then
                        GetWorkString = minutesin & " m"
                    Else
                        GetWorkString = minutesin
                    End If
                    flagy = True
                Case 5
                    'hours
                    If flagx <> 2 Then
                        convx = Round(minutesin / 60, 2)
                        GetWorkString = convx & " h"
                    Else
                        convx = Round(minutesin / 60, 2)
                        GetWorkString = convx
                    End If
                    flagy = True
                Case 7
                    'days
                    If flagx <> 2 Then
                        convx = minutesin / 60 / MPCMain.HoursPerDay
                        convx = Round(convx, 2)
                        GetWorkString = convx & " d"
                    Else
                        convx = minutesin / 60 / MPCMain.HoursPerDay
                        convx = Round(convx, 2)
                        GetWorkString = convx
                    End If
                    flagy = True
                Case 9
                    ' weeks
                    If flagx <> 2 Then
                        ' Weeks divide by the project's own HoursPerWeek rather than the shared
                        ' HoursPerDay.
                        convx = minutesin / 60 / ObjProject.HoursPerWeek
                        convx = Round(convx, 2)
                        GetWorkString = convx & " w"
                    Else
                        convx = minutesin / 60 / ObjProject.HoursPerWeek
                        convx = Round(convx, 2)
                        GetWorkString = convx
                    End If
                    flagy = True
            End Select

            ' Any other unit code falls back to days, and this path does not round, so 100 minutes
            ' at 8 hours per day is not cut to two places.
            If Not flagy Then
                If flagx <> 2 Then
                    convx = minutesin / 60 / MPCMain.HoursPerDay
                    GetWorkString = convx & " d"
                Else
                    convx = minutesin / 60 / MPCMain.HoursPerDay
                    GetWorkString = convx
                End If
            End If

            ' Dots in the result are swapped for the project's decimal separator, then surrounding
            ' spaces are trimmed.
            GetWorkString = VB.Trim(VB.Replace(GetWorkString, ".", decimalsep))

        Catch ex As Exception
            Logerrormessage("1", "GetWorkString")

        End Try
    End Function
#End Region

#Region "Get WBS String"
    Public Function GetWBSString(ByRef taskuniqueid As Integer, ByRef taskid As Integer, ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object) As String

        '06/13/2006
        MPCWizMain.FNname = "getwbsstring"

        Try
            ' Before version 10, or when no valid unique id is given, the task is found by its
            ' positional id; otherwise by unique id.
            If MPCMain.msprojectversion < 10 Or taskuniqueid < 0 Then
                GetWBSString = ObjProject.Tasks.Item(taskid).WBS
            Else
                GetWBSString = ObjProject.Tasks.UniqueID(taskuniqueid).WBS
            End If

        Catch ex As Exception
            ' An empty string is returned when the lookup fails, for example when no task has that
            ' id.
            GetWBSString = ""
            Logerrormessage("1", "GetWBSString")

        End Try
    End Function

#End Region

End Module
