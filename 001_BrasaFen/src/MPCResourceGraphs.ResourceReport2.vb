' Writes an outline of the project's tasks and their resource assignments onto the schedule object
' passed as ObjMilestones, one row per task followed by one row per assignment. A first pass
' counts the non-null tasks so the status message can read "Task n of total". A second pass fills
' the name, work, actual work and percent columns, sets outline levels, and adds planned and
' actual date symbols for each assignment.
Imports MSProject = Microsoft.Office.Interop.MSProject

Partial Module MPCResourceGraphs
    Public Sub Resourcereport2(ObjProject As MSProject.Project, ObjMilestones As Object)
        Dim wksht As Object = ObjMilestones
        Dim objTask As MSProject.Task
        Dim mstrMessage As String
        Dim objAssignment As MSProject.Assignment
        Dim irow As Integer = 0
        FNname = "resourcereport2"

        Dim maxoutlevel As Integer = 0
        Dim tot As Integer = 0


       
            ' The first pass only counts tasks and records the deepest outline level; nothing is
            ' written to the sheet here.
            For Each objTask In ObjProject.Tasks
                If Not objTask Is Nothing Then
                   tot = tot + 1
                    mstrMessage = "Scanning task: " & CStr(tot)
                    Call RefreshStatusForm(mstrMessage, ObjMilestones)
                    If objTask.OutlineLevel > maxoutlevel Then maxoutlevel = objTask.OutlineLevel
                End If
            Next

            For Each objTask In ObjProject.Tasks
                ' The escape key returns straight away, so keepscheduleopen at fin is not called,
                ' whereas bcanceltasks jumps to fin and still calls it.
                If Checkforescapekey(ObjProject, ObjMilestones) Then
                    Exit Sub
                End If
                If bcanceltasks Then
                    GoTo fin
                End If
                If Not objTask Is Nothing Then
                    irow = irow + 1
                    mstrMessage = "Task: " & CStr(irow) & " of: " & CStr(tot)
                    Call RefreshStatusForm(mstrMessage, ObjMilestones)
              
                    wksht.putcell(irow, 1, objTask.Name)
                    ' Work values are divided by 480 minutes, an 8-hour day, so 2400 minutes is
                    ' shown as "5 Days".
                    wksht.putcell(irow, 12, objTask.Work / 480 & " Days")
                    wksht.putcell(irow, 13, (objTask.ActualWork / 480 & " Days"))
                    wksht.putcell(irow, 14, CStr(objTask.PercentComplete))
                    wksht.setoutlinelevel(irow, CStr(objTask.OutlineLevel))


                    For Each objAssignment In objTask.Assignments
                        ' irow is shared with the task rows, so each assignment lands directly
                        ' under its task, one outline level deeper.
                        irow = irow + 1
                        wksht.putcell(irow, 11, objAssignment.ResourceName)
                        wksht.putcell(irow, 12, objAssignment.Work / 480 & " Days")
                        wksht.putcell(irow, 13, (objAssignment.ActualWork / 480) & " Days")
                        wksht.putcell(irow, 14, CStr(objAssignment.PercentWorkComplete))
                        taskstart = objAssignment.Start
                        taskfinish = objAssignment.Finish
                        ' Planned start and finish both go in as type-3 symbols; only the start
                        ' symbol gets the two extra arguments.
                        wksht.AddSymbol(irow, FormatTheDateStringShort(ObjMilestones, CDate(taskstart)), 3, 2, 2)
                        wksht.AddSymbol(irow, FormatTheDateStringShort(ObjMilestones, CDate(taskfinish)), 3)
            
                        wksht.setoutlinelevel(irow, objTask.OutlineLevel + 1)
                        taskstart = objAssignment.ActualStart
                        ' A string-typed actual date is treated as having no actual date, so the
                        ' type-7 and type-8 symbols are added only when both actual values are
                        ' non-string.
                        Dim FinishType As String = LCase(objAssignment.ActualFinish.GetType().Name)
                        Dim StartType As String = LCase(objAssignment.ActualStart.GetType().Name)
                        taskfinish = objAssignment.ActualFinish
                        If Not taskstart Is Nothing And Not taskfinish Is Nothing Then
                            If FinishType <> "string" And StartType <> "string" Then
                        
                              
                                wksht.AddSymbol(irow, FormatTheDateStringShort(ObjMilestones, CDate(taskstart)), 7, 4, 4)
                                wksht.AddSymbol(irow, FormatTheDateStringShort(ObjMilestones, CDate(taskfinish)), 8)
                                
                            End If
                        End If
                        

                    Next
                End If
            Next
         
        wksht = Nothing
fin:
        ' Runs after a normal finish or a cancel, leaving the schedule open.
        ObjMilestones.keepscheduleopen()
    End Sub


End Module
