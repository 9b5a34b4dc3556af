' Pushes wizard settings onto a milestones chart object and sets its title lines.
' FormatTheSchedule applies page size, status fill, lines per page and grid shading, then
' refreshes the chart. PutOutTitle rereads title overrides from the registry and fills titles
' either from those overrides or from the project's title and subject. Both routines record their
' name in MPCWizMain.FNname, end by setting MPCMain.errortext to "finish", and send failures to
' Logerrormessage with a label for the failing stage.
Imports MSProject = Microsoft.Office.Interop.MSProject

Partial Module MPCMilespcaux
    Public Sub FormatTheSchedule(ObjProject As MSProject.Project, ObjMilestones As Object)
        MPCWizMain.FNname = "FormatTheSchedule"
        MPCMain.errortext = "start"
        ' For a "customtemplate" run nothing is applied; control jumps to the exit, which still
        ' marks errortext "finish".
        If MPCWizMain.WhichMain = "customtemplate" Then GoTo ex
        On Error GoTo E1
        ObjMilestones.setpagesize(MPCWizMain.pagesizex, MPCWizMain.pagesizey)
        ' Each stage installs its own handler, so the logged label E1, E2 or E3 shows which stage
        ' failed.
        On Error GoTo E2
        If MPCWizMain.isDateSensitive = 1 Then
            ObjMilestones.setconnectorfilltostatus("on")
            ObjMilestones.setsymbolfilltostatus("on")
        Else
            ObjMilestones.setconnectorfilltostatus("off")
            ObjMilestones.setsymbolfilltostatus("off")
        End If
        On Error GoTo E3
        ' Only 3 to 299 is accepted; a value like 0 or 500 becomes 20, and 20 is written back so
        ' later code sees the count actually used.
        If MPCWizMain.LinesPerPage > 2 And MPCWizMain.LinesPerPage < 300 Then
            ObjMilestones.setlinesperpage(MPCWizMain.LinesPerPage)
        Else
            ObjMilestones.setlinesperpage(20)
            MPCWizMain.LinesPerPage = 20
        End If
        If MPCWizMain.outlineshading = 2 Then
            ObjMilestones.setschedulegridlinesandshades(0, -1, 0, -1, 0, 0, 0)
            ObjMilestones.setschedulegridlinesandshades(1, -1, 0, -1, 0, 0, 0)
            ObjMilestones.setschedulegridlinesandshades(2, -1, 0, -1, 0, 0, 0)
        End If
        ObjMilestones.refresh()
        GoTo ex
E1:     Logerrormessage("E1", "FormatTheSchedule")
        GoTo ex
E2:     Logerrormessage("E2", "FormatTheSchedule")
        GoTo ex
E3:     Logerrormessage("E3", "FormatTheSchedule")
ex:     MPCMain.errortext = "finish"
        ' The parameter is passed ByVal, so this clears only the local reference, not the
        ' caller's.
        ObjMilestones = Nothing
    End Sub
    Sub PutOutTitle(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        Dim DateStyle As Integer
        MPCWizMain.FNname = "PutOutTitle"
        MPCMain.errortext = "Title:" & MPCMain.ProjectTitle & " Subject: " & MPCMain.ProjectSubject
        MPCWizMain.title1override = MPCWizMain.Getregistrysetting("title1override", "")
        MPCWizMain.title2override = MPCWizMain.Getregistrysetting("title2override", "")
        MPCWizMain.title3override = MPCWizMain.Getregistrysetting("title3override", "")
        MPCWizMain.iOverrideTitle = MPCWizMain.Getregistrysettinginteger("iOverrideTitle", "0")
        On Error GoTo E1
        DateStyle = GetDateFormat(ObjMilestones)
        With ObjMilestones
            ' Clearing title3 first means the non-override path never keeps a title3 from an
            ' earlier call.
            .settitle3("")
            MPCWizFns.Logthis("setting title" & MPCWizMain.title1override & MPCWizMain.title2override & MPCWizMain.title3override, "PutOutTitle", ObjMilestones)
            If MPCWizMain.iOverrideTitle = 1 Then
                .settitle1(MPCWizMain.title1override)
                .settitle2(MPCWizMain.title2override)
                .settitle3(MPCWizMain.title3override)
            Else
                ' Fallback order is the wizard title, then the project's own title for non-XML
                ' files; for an XML file without a wizard title, title1 is left as it was.
                If MPCMain.ProjectTitle > "" Then
                    .settitle1(MPCMain.ProjectTitle)
                Else
                    If Not MPCMain.bIsFileXML Then
                        If ObjProject.Title > "" Then
                            .settitle1(ObjProject.Title)
                        Else
                            .settitle1("")
                        End If
                    End If
                End If
                ' With no subject, title2 is not touched and keeps any earlier value.
                If MPCMain.ProjectSubject > "" Then
                    .settitle2("Subject: " & MPCMain.ProjectSubject)
                End If
            End If
        End With
        GoTo ex
E1:     Logerrormessage("E1", "PutOutTitle")
ex:     MPCMain.errortext = "finish"
    End Sub
End Module
