' Starts a schedule refresh or chart build from Microsoft Project objects and a late-bound
' milestones object, and keeps a named image cache that DrawImage paints onto any surface exposing
' CreateGraphics. Each refresh or build entry stores the Project application or project in shared
' fields and reloads enterprise field settings from the registry before handing control to the
' shared refresh or chart routines. Every entry sets the milestones object's streamedundo property
' to 0 before that work and back to 1 after it on the normal path. Exceptions inside the refresh
' steps go to the cleanup routines instead of being rethrown.
Imports Microsoft.Office.Interop.MSProject

Namespace BrasaFen
	Public Class MiilesProjMain

        ''' <summary>
        ''' Cache keyed by name; each entry owns its Image until Removeimage disposes it.
        ''' </summary>
        Public Images As New Dictionary(Of String, Image)
        Public Sub ShowMessage1(ByVal message1 As String)
            MsgBox(message1)
        End Sub
        ''' <summary>
        ''' Refreshes the given project through RefreshFromOneorMoreProjectSchedules, after getting
        ''' the refresh options and clearing the automation integers.
        ''' </summary>
        Public Sub RefreshSingle(ByVal ProjectApplication As Microsoft.Office.Interop.MSProject.Application, ByVal objproject As Microsoft.Office.Interop.MSProject.Project, ByVal milestonesobject As Object)
            MicrosoftProjectObject = ProjectApplication
            GetCustomEnterpriseFieldsFromRegistry()

            ' If Show throws, for instance because the form is Nothing or was disposed after
            ' closing, a new status form replaces it.
            Try
                formstatusformx.Show()
            Catch
                formstatusformx = New FormStatusform
                formstatusformx.Show()

            End Try

            Try
                getrefreshoptions()
                ClearAllAutomationIntegers(milestonesobject)
                milestonesobject.destroymodelessmessage()
                milestonesobject.setmiscproperty("streamedundo", 0)
                Call RefreshFromOneorMoreProjectSchedules(objproject, milestonesobject)
                milestonesobject.setmiscproperty("streamedundo", 1)
            Catch
                Call CleanupAndEnd(objproject, milestonesobject)
            End Try
        End Sub
        ''' <summary>
        ''' Unlike Refreshmulti, this turns off Project's alert and schedule message dialogs before
        ''' refreshing, and clears streamedundo before entering the Try.
        ''' </summary>
        Public Sub RefreshmultiFromMilespc(ByVal ProjectApplication As Microsoft.Office.Interop.MSProject.Application, ByVal milestonesobject As Object)
            GetCustomEnterpriseFieldsFromRegistry()
            MicrosoftProjectObject = ProjectApplication
            formstatusformx.Show()
            milestonesobject.setmiscproperty("streamedundo", 0)

            Try
                getrefreshoptions()
                milestonesobject.destroymodelessmessage()
                ClearAllAutomationIntegers(milestonesobject)
                ProjectApplication.displayalerts = False
                ProjectApplication.displayschedulemessages = False
                Refreshfromrefreshlist(MicrosoftProjectObject, milestonesobject)
                milestonesobject.setmiscproperty("streamedundo", 1)
            Catch ex As Exception
                CleanupAndEnd2(milestonesobject)
            End Try
        End Sub
        ''' <summary>
        ''' Same refresh-list path as RefreshmultiFromMilespc, but it leaves Project's alert and
        ''' schedule message settings unchanged.
        ''' </summary>
        Public Sub Refreshmulti(ByVal ProjectApplication As Microsoft.Office.Interop.MSProject.Application, ByVal objproject As Microsoft.Office.Interop.MSProject.Project, ByVal milestonesobject As Object)
            MicrosoftProjectObject = ProjectApplication
            GetCustomEnterpriseFieldsFromRegistry()
            formstatusformx.Show()
            Try
                getrefreshoptions()
                milestonesobject.destroymodelessmessage()
                milestonesobject.setmiscproperty("streamedundo", 0)

                ClearAllAutomationIntegers(milestonesobject)
                Refreshfromrefreshlist(MicrosoftProjectObject, milestonesobject)
                milestonesobject.setmiscproperty("streamedundo", 1)
            Catch ex As Exception
                CleanupAndEnd2(milestonesobject)
            End Try
        End Sub
        ''' <summary>
        ''' A name already in the cache is kept, so a new path under that name is ignored; a load
        ''' failure is swallowed and leaves the name absent, so DrawImage for it draws nothing.
        ''' </summary>
        Public Sub Loadimage(ByVal name As String, ByVal path As String)
            If Images.ContainsKey(name) Then Exit Sub
            Try
                Dim image1 As Image = Image.FromFile(path)

                Images.Add(name, image1)
            Catch ex As Exception
            End Try
        End Sub
        Public Sub Removeimage(ByVal name As String)
            If Images.ContainsKey(name) Then
                ' Disposing before removing releases the bitmap and the file lock that
                ' Image.FromFile holds.
                Images(name).Dispose()
                Images.Remove(name)
            End If
        End Sub

        ''' <summary>
        ''' Records the project's full path as the last used file, publishes both objects in shared
        ''' fields, and loads schedule tags and registry settings before building the chart.
        ''' </summary>
        Public Sub Makeschedule(ByVal objproject As Microsoft.Office.Interop.MSProject.Project, ByVal milestonesobject As Object)

            Dim lastmppfilesave As String = objproject.fullname
            milestonesobject.setlastusedmppfile(lastmppfilesave)
            CommonMilesObject = milestonesobject
            CommonProjectObject = objproject
            ShowSelected = MPCWizMain.Getregistrysettinginteger("ShowSelected", 0)
            GetCustomEnterpriseFieldsFromRegistry()
            Call MPCMilespcaux.GetScheduleTags(milestonesobject)

            Call MPCWizMain.Getsetregistrysettings(2)
            milestonesobject.setmiscproperty("streamedundo", 0)
            Call MakeMPchartMain(objproject, milestonesobject)
            milestonesobject.setmiscproperty("streamedundo", 1)
            Try
                milestonesobject.keepscheduleopen()
            Catch
            End Try

            ' Parameters are ByVal, so this clears only the local references; CommonProjectObject
            ' and CommonMilesObject still hold the objects.
            objproject = Nothing
            milestonesobject = Nothing

        End Sub
        ''' <summary>
        ''' Chart build that skips recording the last used file, GetScheduleTags and
        ''' Getsetregistrysettings, and restores the Project window first.
        ''' </summary>
        Public Sub Makeschedule2(ByVal objproject As Microsoft.Office.Interop.MSProject.Project, ByVal milestonesobject As Object)

            CommonMilesObject = milestonesobject
            CommonProjectObject = objproject
            ShowSelected = MPCWizMain.Getregistrysettinginteger("ShowSelected", 0)
            GetCustomEnterpriseFieldsFromRegistry()
            objproject.application.apprestore()
            milestonesobject.setmiscproperty("streamedundo", 0)
            Call MakeMPchartMain(objproject, milestonesobject)
            milestonesobject.setmiscproperty("streamedundo", 1)

            Try
                milestonesobject.keepscheduleopen()
            Catch
            End Try
            objproject = Nothing
            milestonesobject = Nothing
        End Sub
        ''' <summary>
        ''' Size defaults to Point.Empty, so an explicit 0,0 also draws at the image's own size;
        ''' Position 10,5 with size 50,20 paints into a 50 by 20 rectangle whose top left is 10,5.
        ''' Unknown names and drawing errors are ignored.
        ''' </summary>
        Public Sub DrawImage(ByVal surface As Object, ByVal Name As String, Position As Point, Optional size As Point = Nothing)


            Try
                If Images.ContainsKey(Name) Then
                    ' The surface is late bound, and the Using block disposes the Graphics after
                    ' each draw.
                    Using g As Graphics = surface.CreateGraphics()

                    ' Each image is drawn at its position, scaled to the given size if one is set
                    If size.IsEmpty Then
                        g.DrawImage(Images(Name), Position)
                    Else
                        Dim rect As New Rectangle(Position.X, Position.Y, size.X, size.Y)
                        g.DrawImage(Images(Name), rect)
                    End If
                    End Using
                End If
            Catch ex As Exception

            End Try

        End Sub

    End Class


End Namespace
