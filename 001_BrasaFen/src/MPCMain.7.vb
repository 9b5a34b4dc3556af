Imports Microsoft.Office.Interop

Partial Module MPCMain

    ''' <summary>
    ''' Ends a build that the user cancelled (bcanceltasks) before its shared last steps: the status
    ''' window is hidden and the run closes with the cancel message.
    ''' </summary>
    Public Sub CleanupwithCancelMessageMain(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        FNname = "CleanupwithCancelMessageMain"
        formstatusformx.Hide()
        MPCWizMain.Cleanupwithcancelmessage(ObjMilestones)
    End Sub

End Module
