' Writes one task's row into a grid-like milestone object. For each of the first 20 columns that
' has a column tag, it looks up a value with GetTaskValue and places it in the cell at the task's
' row. For non-resource runs, an indicator pass follows: under the stoplight template it works out
' a status code from the task's status, cost variance and percent complete, and writes it to
' column 11. The globals errortext and FNname act as progress markers. Failures are swallowed per
' column or logged with the row number.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop

Partial Module MPCTasks

    Public Sub PutOutColumnValues(ByRef taskin As MSProject.Task, ByRef taskno As Integer, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)

        Dim OriginalValue As Object
        Dim k As Integer
        Dim taskcount As Integer
        Dim i As Integer
        Dim columnvalue As String
        Dim Valuetext As String

        errortext = "Start"

        errortext = "taskno: " & CStr(taskno)

        'write out the list of specified columns here

        taskcount = 0

        FNname = "PutOutColumnValues"

        With ObjMilestones
            ' Each column index gets its own Try, so a failing column is skipped silently and the
            ' rest of the row is still written.
            For i = 1 To 20
                Try

                    columnvalue = .getcolumnproperty(i, "ColumnTag")

                    If CStr(columnvalue) > "" Then

                        errortext = "column 1, taskno: " & currentrow & " columnleft1: " & ColumnLeft(1)


                        'call function for column taskname
                        Valuetext = GetTaskValue(taskin, columnvalue, ObjProject, ObjMilestones)

                        ' Tags "leave" and "special" still go through GetTaskValue, but nothing is
                        ' written, so those cells keep whatever they already hold.
                        If CStr(columnvalue) <> "leave" And CStr(columnvalue) <> "special" Then
                            .putcell(taskno, i, Valuetext)
                        End If


                        taskcount = taskcount + 1
                    End If

                Catch ex As Exception
                End Try
            Next i
        End With

        'Special columns
        If majortypestring <> "resource" Then
            PutOutSpecialIndicatorColumns(taskin, taskno, ObjMilestones)

        End If


        errortext = "finish"

    End Sub
    Public Sub PutOutSpecialIndicatorColumns(ByRef taskin As MSProject.Task, ByRef taskno As Integer, ByVal ObjMilestones As Object)

        Dim GoodStart, GoodFinish As Boolean
        Dim variable As String
        Dim CostVariance As Double
        Dim FinishVariance As Double
        Dim OnSchedule As Boolean
        Dim CriticalTask As Boolean
        Dim ColumnValue As String
        Dim CurrentTask As String
        Dim TestVariance As String
        Dim Taskcomplete As Boolean

        CurrentTask = ""
        Try
            ' The UniqueID is read on its own so that the E1 log message can include it; it stays
            ' empty if this read throws.
            CurrentTask = taskin.UniqueID
        Catch ex As Exception
        End Try


        Try
            OnSchedule = True
            GoodStart = True
            FNname = "PutOutSpecialIndicatorColumns"
            variable = TypeName(taskin.CostVariance)


            ' A string-typed CostVariance counts as zero instead of being converted.
            If LCase(variable) = "string" Then
                CostVariance = 0
            Else
                CostVariance = Smartobjecttostringtodouble2(taskin.CostVariance)
            End If
        Catch ex As Exception
            variable = "E1 - " & taskno & " uniqueid: " & CurrentTask
            Logerrormessage(variable, "PutOutSpecialIndicatorColumns")
        End Try

        Try

            TestVariance = TypeName(taskin.FinishVariance)


            If TestVariance = "string" Then
                FinishVariance = 0
            Else
                FinishVariance = Smartobjecttostringtodouble2(taskin.FinishVariance)
            End If


            If taskin.Status = MSProject.PjStatusType.pjOnSchedule Then OnSchedule = True
            If taskin.Status = MSProject.PjStatusType.pjComplete Then OnSchedule = True
            ' Only pjLate clears OnSchedule; every other status leaves it True from its initial
            ' value.
            If taskin.Status = MSProject.PjStatusType.pjLate Then
                OnSchedule = False
            End If

            If taskin.Status = MSProject.PjStatusType.pjFutureTask Then OnSchedule = True

            If taskin.Critical = True Then
                CriticalTask = True
            Else
                CriticalTask = False
            End If


            ' Any positive cost variance marks the task as over cost; for example, 500 makes
            ' GoodStart False.
            If CostVariance > 0 Then GoodStart = False

            If taskin.Status = MSProject.PjStatusType.pjComplete Then
                Taskcomplete = True
            Else
                Taskcomplete = False
            End If

            If ptemplatename = "costandschedulestoplight" Then


                ' "4" means 100 percent complete, "1" on schedule and within cost, "2" late but
                ' within cost, and "3" late and over cost. A task that is on schedule but over
                ' cost keeps the default "2". Example: 60 percent complete, status late and
                ' CostVariance 500 give "3".
                ColumnValue = "2"
                If taskin.PercentComplete = 100 Then
                    ColumnValue = "4"
                Else

                    If GoodStart And OnSchedule Then
                        ColumnValue = "1"
                    End If

                    If OnSchedule = False And GoodStart = True Then
                        ColumnValue = "2"
                    End If

                    If OnSchedule = False And GoodStart = False Then
                        ColumnValue = "3"
                    End If

                End If

                With ObjMilestones
                    ' The indicator always goes to column 11, whatever the column tags say.
                    .putcell(taskno, 11, ColumnValue)
                End With
            End If 'end if ptemplatename stoplight
         
        Catch ex As Exception

            ' Any failure in the status reads or the write is logged with the row number only, and
            ' the cell is left as it was.
            variable = "E2 - task:" & CStr(taskno)
            Logerrormessage(variable, "PutOutSpecialIndicatorColumns")
        End Try
    End Sub

End Module
