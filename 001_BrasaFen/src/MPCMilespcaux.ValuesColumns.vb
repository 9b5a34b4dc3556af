' Configures columns and refreshes views on a milestones object that is reached only through late
' binding (typed As Object), by passing property names and values as strings. Each column setup
' routine first calls Setuphiddencolumn, then sets the column's kind, tag and two heading lines.
' As a result, every column configured here starts hidden with width 1.
Imports MSProject = Microsoft.Office.Interop.MSProject

Module MPCMilespcaux

    ''' <summary>
    ''' Refresh is resolved at run time on the late-bound object, so a missing member fails only
    ''' when this line runs.
    ''' </summary>
    Public Sub Refreshmilestones(ByVal ObjProject As MSProject.Project, _
                                 ByVal ObjMilestones As Object)


        ObjMilestones.Refresh()

    End Sub

    ''' <summary>
    ''' The task number is forwarded as given. It is taken ByRef only by this signature.
    ''' </summary>
    Public Sub Refreshsingletask(ByRef tasknum As Integer, _
                                 ByVal ObjProject As MSProject.Project, _
                                 ByVal ObjMilestones As Object)


        ObjMilestones.refreshtask(tasknum)

    End Sub

    Public Sub Setupvaluescolumnfornumbers(ByVal ColumnNumber As Integer, _
                                           ByVal ColumnField As String, _
                                           ByVal ObjProject As MSProject.Project, _
                                           ByVal ObjMilestones As Object)


        Dim ColumnHeading As String

        Setuphiddencolumn(ColumnNumber, ObjProject, ObjMilestones)

        With ObjMilestones
            .setcolumnproperty(ColumnNumber, "SmartColumn", "values")
            .setcolumnproperty(ColumnNumber, "ColumnTag", ColumnField)
            .setcolumnproperty(ColumnNumber, "Addpercentsign", 0)
            ' ColumnField is passed as both arguments to build the first heading line.
            ColumnHeading = MPCWizMain.GetFullUpperCaseText(ColumnField, ColumnField)
            .setcolumnproperty(ColumnNumber, "ColumnHeadingLine1", ColumnHeading)
            .setcolumnproperty(ColumnNumber, "ColumnHeadingLine2", "")
        End With

    End Sub

    ''' <summary>
    ''' Differs from the numeric setup by showing Julian values as dates and limiting summary lines
    ''' to keyed values. It sets no percent-sign flag.
    ''' </summary>
    Public Sub Setupvaluescolumnfordate(ByVal ColumnNumber As Integer, _
                                        ByVal ColumnField As String, _
                                        ByVal ObjProject As MSProject.Project, _
                                        ByVal ObjMilestones As Object)


        Dim ColumnHeading As String

        With ObjMilestones
            Setuphiddencolumn(ColumnNumber, ObjProject, ObjMilestones)
            .setcolumnproperty(ColumnNumber, "SmartColumn", "values")
            .setcolumnproperty(ColumnNumber, "ColumnTag", ColumnField)
            ColumnHeading = MPCWizMain.GetFullUpperCaseText(ColumnField, ColumnField)
            .setcolumnproperty(ColumnNumber, "DisplayJulianAsDate", 1)
            .setcolumnproperty(ColumnNumber, "ColumnHeadingLine1", ColumnHeading)
            .setcolumnproperty(ColumnNumber, "ColumnHeadingLine2", "")
            .setcolumnproperty(ColumnNumber, "JustShowKeyedValueInSummaryLines", 1)
        End With

    End Sub

    ''' <summary>
    ''' Uses a fixed "status" tag and "Status" heading, and SmartColumn "none" instead of "values".
    ''' </summary>
    Public Sub Setupvaluescolumnforstatus(ByVal ColumnNumber As Integer, _
                                          ByVal ObjProject As MSProject.Project, _
                                          ByVal ObjMilestones As Object)


        Dim ColumnHeading As String

        With ObjMilestones
            Setuphiddencolumn(ColumnNumber, ObjProject, ObjMilestones)
            .setcolumnproperty(ColumnNumber, "SmartColumn", "none")
            .setcolumnproperty(ColumnNumber, "ColumnTag", "status")
            ColumnHeading = "Status"
            .setcolumnproperty(ColumnNumber, "ColumnHeadingLine1", ColumnHeading)
            .setcolumnproperty(ColumnNumber, "ColumnHeadingLine2", "")
        End With

    End Sub

    Public Sub Setuphiddencolumn(ByVal ColumnNumber As Integer, _
                                 ByVal ObjProject As MSProject.Project, _
                                 ByVal ObjMilestones As Object)


        With ObjMilestones
            ' The width is set to 1 rather than 0. The hidden flag takes the string "yes", while
            ' other flags here take 0 or 1.
            .setcolumnwidth(ColumnNumber, 1)
            .setcolumnproperty(ColumnNumber, "hidden", "yes")
        End With

    End Sub

End Module
