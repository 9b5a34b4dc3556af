' Sets the "usage" property of toolbox symbols 19 to 26 on a late-bound milestones object,
' choosing all "comment" or a normal/baseline/comment mix by a module-level flag.
Imports MSProject = Microsoft.Office.Interop.MSProject
Partial Module MPCMain

    Public Sub FixUpOptionalSymbology(ByVal ObjProject As MSProject.Project, _
    ByVal ObjMilestones As Object)
        FNname = "FixUpOptionalSymbology"
        Try
            Dim iCompleted As Integer
            With ObjMilestones
                ' Any value other than 1, including 0, takes the mixed layout below.
                If iOptionalSymbology = 1 Then
                    ' ObjMilestones is typed Object, so each call binds at run time.
                    For iCompleted = 19 To 26
                        .settoolboxsymbolproperty(iCompleted, "usage", "comment")
                    Next iCompleted
                Else
                    .settoolboxsymbolproperty(19, "usage", "normal")
                    .settoolboxsymbolproperty(20, "usage", "normal")
                    .settoolboxsymbolproperty(21, "usage", "baseline")
                    .settoolboxsymbolproperty(22, "usage", "baseline")
                    .settoolboxsymbolproperty(23, "usage", "comment")
                    .settoolboxsymbolproperty(24, "usage", "comment")
                    .settoolboxsymbolproperty(25, "usage", "comment")
                    .settoolboxsymbolproperty(26, "usage", "comment")
                End If
            End With
        Catch ex As Exception 'Error Handler
            ' A failure is logged and swallowed, and symbols already set keep their new usage.
            Logerrormessage("E1", "FixUpOptionalSymbology")
        End Try
    End Sub


End Module
