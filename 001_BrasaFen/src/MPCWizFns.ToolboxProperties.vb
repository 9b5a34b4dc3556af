' Forwards toolbox connector, symbol, legend and page settings to a late-bound milestones object,
' clamping choice values into fixed ranges first. It also checks dates, page breaks, color
' indexes, Microsoft Project view kinds, blank strings, nicknames and refresh-list membership.
' Option Strict Off is what lets the code call members on ObjMilestones typed As Object.
' Procedures share module-level state such as FNname, Currentprojectview, bIsFileXML, currentrow,
' currentpage and LinesPerPage. IsCurrentViewATaskView and ApplyAGanttView read
' ObjProject.CurrentView into Currentprojectview, while the resource and network checks only read
' that cached value, so one of the first two must run before them.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop

Partial Module MPCWizFns
    ''' <summary>
    ''' Clamps whichchoice by property kind before forwarding it; because whichchoice is ByRef, the
    ''' caller's variable also receives the clamped value. For example, type 70 becomes 1 and
    ''' FillPattern 0 becomes 1.
    ''' </summary>
    Private Sub SettoolboxHorizontalConnectorProperty(ByRef whichconn As Integer, ByRef whichtype As String, ByRef whichchoice As Integer, ByVal ObjMilestones As Object)
        '---------------------------------------------------------------------------------------
        ' Procedure : settoolboxHorizontalConnectorProperty
        ' Purpose   : set the horizontal connector properties
        '---------------------------------------------------------------------------------------
        FNname = "settoolboxHorizontalConnectorProperty"
        Call Logthis("1", "settoolboxHorizontalConnectorProperty", ObjMilestones)
        Try
            Select Case whichtype
                Case "type"
                    ' Valid connector types are 1 through 64; anything outside falls back to 1.
                    If whichchoice < 1 Or whichchoice > 64 Then whichchoice = 1
                Case "FillPattern"
                    If whichchoice < 1 Or whichchoice > 57 Then whichchoice = 1
                ' The outlinecolor and fillcolor cases are empty, so color values, like any
                ' unlisted whichtype, pass through unchanged.
                Case "outlinecolor"
                Case "linePattern"
                    ' Out-of-range line patterns reset to the top of the range, 26, not to 1: both
                    ' 0 and 27 become 26.
                    If whichchoice < 1 Or whichchoice > 26 Then whichchoice = 26
                Case "fillcolor"
            End Select
            ' An exception raised by the milestones object is logged with code E1 and swallowed,
            ' so the caller gets no sign of failure.
            ObjMilestones.settoolboxHorizontalConnectorProperty(whichconn, whichtype, whichchoice)
        Catch ex As Exception
            Call Logerrormessage("E1", "settoolboxHorizontalConnectorProperty")
        End Try
    End Sub
    ''' <summary>
    ''' Calls the same settoolboxHorizontalConnectorProperty member as the procedure above but
    ''' without any range clamping, so color values, including 0, reach the milestones object
    ''' exactly as given.
    ''' </summary>
    Private Sub SettoolboxHorizontalConnectorColor(ByRef whichconn As Integer, ByRef whichtype As String, ByRef whichchoice As Integer, ByVal ObjMilestones As Object)
        '---------------------------------------------------------------------------------------
        ' Procedure : settoolboxHorizontalConnectorColor
        ' Purpose   : set the horizontal connector color properties
        ' to turn a color on or off - just call this routine with whichchoice set to 0
        '---------------------------------------------------------------------------------------
        FNname = "settoolboxHorizontalConnectorColor"
        Call Logthis("1", "settoolboxHorizontalConnectorColor", ObjMilestones)
        Try
            ObjMilestones.settoolboxHorizontalConnectorProperty(whichconn, whichtype, whichchoice)
        Catch ex As Exception
            Call Logerrormessage("E1", "settoolboxHorizontalConnectorColor")
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the connector version, for symbols: symbol types must lie in 1 to 128 and
    ''' vertical levels in 0 to 2, and the ByRef whichchoice carries any correction back to the
    ''' caller.
    ''' </summary>
    Private Sub Settoolboxsymbolproperty(ByRef whichsymbol As Integer, ByRef whichtype As String, ByRef whichchoice As Integer, ByVal ObjMilestones As Object)
        '---------------------------------------------------------------------------------------
        ' Procedure : settoolboxsymbolproperty
        ' Purpose   : set the symbol properties
        '---------------------------------------------------------------------------------------
        FNname = "settoolboxsymbolproperty"
        Call Logthis("1", "settoolboxsymbolproperty", ObjMilestones)
        Try
            Select Case whichtype
                Case "type"
                    If whichchoice < 1 Or whichchoice > 128 Then whichchoice = 1
                Case "verticallevel"
                    ' A vertical level of 3 or -1 becomes 0, the bottom of the range, whereas a
                    ' bad symbol type falls back to 1.
                    If whichchoice < 0 Or whichchoice > 2 Then whichchoice = 0
            End Select
            ObjMilestones.settoolboxsymbolproperty(whichsymbol, whichtype, whichchoice)
        Catch ex As Exception
            Call Logerrormessage("E1", "settoolboxsymbolproperty")
        End Try
    End Sub
    ''' <summary>
    ''' Forwards to settoolboxsymbolproperty with no clamping, so a 0 or any other color value is
    ''' passed through untouched.
    ''' </summary>
    Private Sub Settoolboxsymbolcolor(ByRef whichsymbol As Integer, ByRef whichtype As String, ByRef whichchoice As Integer, ByVal ObjMilestones As Object)
        '---------------------------------------------------------------------------------------
        ' Procedure : settoolboxsymbolcolor
        ' Purpose   : set the symbol color properties
        ' to turn a color on or off - just call this routine with whichchoice set to 0
        '---------------------------------------------------------------------------------------
        FNname = "settoolboxsymbolcolor"
        Call Logthis("1", "settoolboxsymbolcolor", ObjMilestones)
        Try
            ObjMilestones.settoolboxsymbolproperty(whichsymbol, whichtype, whichchoice)
        Catch ex As Exception
            Call Logerrormessage("E1", "settoolboxsymbolcolor")
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only for a boxed Date (runtime type DateTime) whose year lies strictly between
    ''' 1900 and 2900; a string such as "1/1/2000" returns False because it is never parsed.
    ''' </summary>
    Public Function MDateChk(ByVal objectin As Object, ByVal ObjMilestones As Object) As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : MDateChk
        ' Purpose   : determine if object is a date with a year after 1900 and before 2900
        '---------------------------------------------------------------------------------------
        FNname = "MDateChk"
        Dim fReturn As Boolean
        fReturn = False
        Try
            Dim fstring As String
            ' A Nothing argument makes GetType throw, which ends in the Catch with a False result.
            fstring = LCase(objectin.GetType.Name)
            ' Lowercasing the type name lets it match "datetime" regardless of how Type.Name is
            ' cased.
            If LCase(objectin.GetType.Name) = "datetime" Then
                fReturn = True
            Else
                fReturn = False
                Exit Function
            End If
            Dim fYear As Integer
            fYear = CDate(objectin).Year
            Dim fmonth As Integer
            fmonth = CDate(objectin).Month
            ' Bounds are exclusive, so years 1901 through 2899 pass and a year of exactly 1900
            ' fails.
            If fYear > 1900 And fYear < 2900 Then
                If fmonth > 0 And fmonth < 13 Then
                    fReturn = True
                Else
                    fReturn = False
                    Exit Function
                End If
            Else
                fReturn = False
                Exit Function
            End If
        Catch ex As Exception
            Call Logerrormessage("E1", "MDateChk")
            ' Assigning to the function name and then exiting returns False from the error path.
            MDateChk = False
            Exit Function
        End Try
        Return fReturn
    End Function
    ''' <summary>
    ''' Computes the page of the shared currentrow as Fix((currentrow - 1) / LinesPerPage) + 1. With
    ''' 12 lines per page, row 12 gives Fix(11 / 12) + 1 = 1 and row 13 gives Fix(12 / 12) + 1 = 2.
    ''' </summary>
    Sub Checkfornewpage(ByVal ObjMilestones As Object)
        '---------------------------------------------------------------------------------------
        ' Procedure : checkfornewpage
        ' Purpose   : determine if new page has just been added
        '---------------------------------------------------------------------------------------
        FNname = "checkfornewpage"
        Call Logthis("1", "checkfornewpage", ObjMilestones)
        Try
            ' A LinesPerPage below 2, including 0 which would divide by zero, is replaced by 12,
            ' and the replacement is stored in the shared variable so later calls keep it.
            If LinesPerPage < 2 Then LinesPerPage = 12
            Dim Newc1pagenumber As Integer
            Newc1pagenumber = SmarterC1INT(Fix((currentrow - 1) / LinesPerPage) + 1)
            ' A lower or equal page number is ignored, so moving back to an earlier row never
            ' turns pages backwards; the milestones object is told first, then the shared
            ' currentpage is updated.
            If Newc1pagenumber > currentpage Then
                ObjMilestones.setcurrentpage(Newc1pagenumber)
                currentpage = Newc1pagenumber
            End If
        Catch ex As Exception
            Call Logerrormessage("E1", "checkfornewpage")
        End Try
    End Sub
    Sub ClearLegend(ByVal ObjMilestones As Object)
        '---------------------------------------------------------------------------------------
        ' Procedure : ClearLegend
        ' Purpose   : clear legend
        '---------------------------------------------------------------------------------------
        Const fname As String = "ClearLegend"
        Try
            ' The legend is cleared by sending the ClearLegend command through the general legend
            ' setter with both numeric arguments 0; this procedure does not set FNname or call
            ' Logthis.
            ObjMilestones.setlegendproperty("ClearLegend", 0, 0)
        Catch ex As Exception
            Call Logerrormessage("E1", fname)
        End Try
    End Sub
    Sub Putschedulebackaftersymbology(ByVal ObjMilestones As Object)
        '---------------------------------------------------------------------------------------
        ' Procedure : putschedulebackaftersymbology
        ' Purpose   : set the schedulebars to the page after symbology sheets
        '---------------------------------------------------------------------------------------
        Const fname As String = "putschedulebackaftersymbology"
        FNname = "putschedulebackaftersymbology"
        Call Logthis("1", "putschedulebackaftersymbology", ObjMilestones)
        Try
            ' Turns on both page-number and current-date display through the misc property setter,
            ' each with value 1.
            ObjMilestones.setmiscproperty("ShowPageNumber", 1)
            ObjMilestones.setmiscproperty("ShowCurrentDate", 1)
        Catch ex As Exception
            Call Logerrormessage("E1", "putschedulebackaftersymbology")
        End Try
    End Sub
    ''' <summary>
    ''' Maps a color index 0 to 18 to an RGB value; the index is clamped first and, being ByRef, the
    ''' clamped index is written back to the caller. RGB packs red + green * 256 + blue * 65536, so
    ''' index 6 gives 255 and index 3 gives 16711680.
    ''' </summary>
    Function Getrgbcolor(ByRef indexcolor As Integer, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object) As Long
        '---------------------------------------------------------------------------------------
        ' Procedure : Getrgbcolor
        ' Purpose   : Get the proper RGB value of an id of a color in MS Project
        '---------------------------------------------------------------------------------------
        FNname = "getrgbcolor"
        Call Logthis("1", "getrgbcolor", ObjMilestones)
        Dim fReturn As Long
        ' Black is the result if anything below throws.
        fReturn = RGB(0, 0, 0)
        Try
            Dim fcolor As Long
            ' first get the number of the color
            If indexcolor < 0 Then indexcolor = 0
            If indexcolor > 18 Then indexcolor = 18
            Select Case indexcolor
                Case 0
                    fReturn = RGB(255, 255, 255)
                Case 1
                    fReturn = RGB(0, 255, 255)
                Case 2
                    fReturn = RGB(255, 0, 255)
                Case 3
                    fReturn = RGB(0, 0, 255)
                Case 4
                    fReturn = RGB(255, 255, 0)
                Case 5
                    fReturn = RGB(0, 255, 0)
                Case 6
                    fReturn = RGB(255, 0, 0)
                Case 7
                    fReturn = RGB(192, 192, 192)
                Case 8
                    fReturn = RGB(128, 128, 128)
                Case 9
                    fReturn = RGB(0, 128, 128)
                Case 10
                    fReturn = RGB(128, 0, 128)
                Case 11
                    fReturn = RGB(0, 0, 128)
                Case 12
                    fReturn = RGB(128, 128, 0)
                Case 13
                    fReturn = RGB(0, 128, 0)
                Case 14
                    fReturn = RGB(128, 0, 0)
                Case 15
                    fReturn = RGB(255, 255, 128)
                Case 16
                    fReturn = RGB(0, 255, 128)
                Case 17
                    fReturn = RGB(128, 255, 255)
                Case 18
                    fReturn = RGB(0, 0, 0)
            End Select
        Catch ex As Exception
            Call Logerrormessage("E1", "getrgbcolor")
        End Try
        Return fReturn
    End Function
    ''' <summary>
    ''' Compares the cached Currentprojectview with each name in the project's resource view list,
    ''' indexed from 1, and returns True at the first equal name. It does not reread the current
    ''' view, so it relies on IsCurrentViewATaskView or ApplyAGanttView having set
    ''' Currentprojectview.
    ''' </summary>
    Public Function IsCurrentViewAresourceView(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object) As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : IsCurrentViewAresourceView
        ' Purpose   : determine if current view is a resource view
        ' Changes   : 6/5/2013 - as per 2010 change the CV to Currentprojectview
        '---------------------------------------------------------------------------------------
        FNname = "IsCurrentViewAresourceView"
        Call Logthis("1", "IsCurrentViewAresourceView", ObjMilestones)
        Dim fReturn As Boolean
        fReturn = False
        Try
            Dim i As Integer
            Dim cv As String
            Dim resourceviewcount As Integer
            resourceviewcount = SmarterC1INT(ObjProject.ResourceViewList.Count)
            ' For XML files the list is not scanned and the result stays False, though the list
            ' count has already been read.
            If bIsFileXML = True Then GoTo IsCurrentViewAresourceView
            Dim savecv As String
            FNname = "IsCurrentViewAresourceView"
            Call Logthis("1", "IsCurrentViewAresourceView", ObjMilestones)
            For i = 1 To resourceviewcount
                savecv = ObjProject.ResourceViewList(i)
                If savecv = Currentprojectview Then
                    fReturn = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            Call Logerrormessage("E1", "IsCurrentViewAresourceView")
        End Try
IsCurrentViewAresourceView:
        Return fReturn
    End Function
    Public Function IsCurrentViewANetworkView(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object) As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : IsCurrentViewANetworkView
        ' Purpose   : determine if current view is a network view
        ' Changes   : 6/5/2013 - as per 2010 change the CV to Currentprojectview
        '---------------------------------------------------------------------------------------
        FNname = "IsCurrentViewANetworkView"
        Call Logthis("1", "IsCurrentViewANetworkView", ObjMilestones)
        Dim fReturn As Boolean
        fReturn = False
        Try
            Dim cv As String
            cv = Currentprojectview
            ' Both sides are lowercased, so any view name containing network in any casing, such
            ' as Network Diagram, counts as a network view.
            If InStr(LCase(cv), "network") > 0 Then fReturn = True
        Catch ex As Exception
            Call Logerrormessage("E1", "IsCurrentViewANetworkView")
        End Try
        Return fReturn
    End Function
    ''' <summary>
    ''' Unlike the resource and network checks, this function refreshes the shared
    ''' Currentprojectview from ObjProject.CurrentView before anything else, even for XML files, and
    ''' then looks for an equal name in the task view list.
    ''' </summary>
    Public Function IsCurrentViewATaskView(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object) As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : IsCurrentViewATaskView
        ' Purpose   : determine if current view is a task view
        ' Changes   : 6/5/2013 - as per 2010 change the CV to Currentprojectview
        '---------------------------------------------------------------------------------------
        FNname = "IsCurrentViewATaskView"
        Call Logthis("1", "IsCurrentViewATaskView", ObjMilestones)
        Dim fReturn As Boolean
        fReturn = False
        ' This read sits outside the Try, so an exception from it reaches the caller instead of
        ' being logged here.
        Currentprojectview = ObjProject.CurrentView
        If bIsFileXML = True Then GoTo IsCurrentViewATaskView
        Dim savecv As String
        Try
            For Each tvv As Object In ObjProject.TaskViewList
                ' Each list entry is converted to String through late binding, which Option Strict
                ' Off allows.
                savecv = tvv
                If savecv = Currentprojectview Then
                    fReturn = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            Call Logerrormessage("E1", "IsCurrentViewATaskView")
            GoTo IsCurrentViewATaskView
        End Try
IsCurrentViewATaskView:
        Return fReturn
    End Function
    ''' <summary>
    ''' Leaves the view alone when it is already a task view or the file is XML; otherwise applies
    ''' the first task view whose lowercased name contains gantt, or the first task view if none
    ''' does. For a list of Calendar and Gantt Chart, the name passed to ViewApply is the lowercased
    ''' gantt chart.
    ''' </summary>
    Public Sub ApplyAGanttView(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        '---------------------------------------------------------------------------------------
        ' Procedure : ApplyAGanttView
        ' Purpose   : makes sure we have a view that we can print
        '---------------------------------------------------------------------------------------
        FNname = "ApplyAGanttView"
        Call Logthis("1", "ApplyAGanttView", ObjMilestones)
        Currentprojectview = ObjProject.CurrentView
        If IsCurrentViewATaskView(ObjProject, ObjMilestones) = True Then
            GoTo ApplyAGanttView
        End If
        Try
            If bIsFileXML = True Then GoTo ApplyAGanttView
            FNname = "ApplyAGanttView"
            Dim i As Integer
            Dim Newview As String
            Dim Newlowercaseview As String
            Dim taskviewcount As Integer
            taskviewcount = SmarterC1INT(ObjProject.TaskViewList.Count)
            ' The first task view is the default when no name contains gantt.
            Newview = ObjProject.TaskViewList(1)
            For i = 1 To taskviewcount
                Newlowercaseview = LCase(ObjProject.TaskViewList(i))
                If InStr(Newlowercaseview, "gantt") > 0 Then
                    Newview = Newlowercaseview
                    Exit For
                End If
            Next
            ' Currentprojectview is not updated after this call and still holds the view that was
            ' current before it.
            ObjProject.Application.ViewApply(Newview)
        Catch ex As Exception
            Call Logerrormessage("E1", "ApplyAGanttView")
        End Try
ApplyAGanttView:
    End Sub
    Public Sub ApplyAResourceView(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        '---------------------------------------------------------------------------------------
        ' Procedure : ApplyAResourceView
        ' Purpose   : makes sure we have a view that we can print
        ' Note      : we can only use the builtin reports for as a resource view - we do not have a resource - select resource routine
        '---------------------------------------------------------------------------------------
        Try
            ' Only when WhichMain equals builtin does this switch to a resource view; any other
            ' WhichMain value, or an XML file, leaves the view unchanged.
            If WhichMain <> "builtin" Then GoTo ApplyAResourceView
            If bIsFileXML = True Then GoTo ApplyAResourceView
            FNname = "ApplyAResourceView"
            Dim Newview As String
            ' Always takes the first entry of the resource view list.
            Newview = ObjProject.ResourceViewList(1)
            ObjProject.Application.ViewApply(Newview)
        Catch ex As Exception
            Call Logerrormessage("E1", "ApplyAResourceView")
        End Try
ApplyAResourceView:
    End Sub
    ''' <summary>
    ''' Stores the same field name under two registry settings, projectrefreshvariable and
    ''' TaskIDField_Linking, so both stay in step. A blank value or one shorter than 3 characters
    ''' becomes uniqueid; for example "id" is saved as uniqueid. refreshwith is ByVal, so the
    ''' caller's string is not changed.
    ''' </summary>
    Sub Setcommonuniqueid(ByVal refreshwith As String)
        '---------------------------------------------------------------------------------------
        ' Procedure : setcommonuniqueid
        ' Purpose   : set the common linking string for miles110e/f
        '---------------------------------------------------------------------------------------
        If IsBlank(refreshwith) Or Len(refreshwith) < 3 Then refreshwith = "uniqueid"
        Saveregistrysetting("projectrefreshvariable", refreshwith)
        Saveregistrysetting("TaskIDField_Linking", refreshwith)
    End Sub
    ''' <summary>
    ''' Returns True for an empty string, for Nothing since Len returns 0 for it, and for a string
    ''' made only of space characters. Only the space character counts as blank: a string holding a
    ''' tab returns False.
    ''' </summary>
    Function IsBlank(ByRef MyString As String) As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : isblankstring
        ' Purpose   : determine if string is just blank
        '---------------------------------------------------------------------------------------
        FNname = "IsBlank"
        Dim fReturn As Boolean
        fReturn = True
        If Len(MyString) < 1 Then
            fReturn = True
            Return fReturn
        End If
        Dim i As Integer
        Dim NewString As String
        For i = 1 To Len(MyString)
            NewString = Mid(MyString, i, 1)
            If NewString <> " " Then
                fReturn = False
                Exit For
            End If
        Next i
        Return fReturn
    End Function
    ''' <summary>
    ''' Strips everything up to and including the first &gt;, removes any remaining &lt;, &gt; and \
    ''' characters, and returns the nickname whose file name matches case-insensitively, or an empty
    ''' string if none matches or numberofrefreshfiles is 0 or less.
    ''' </summary>
    Function Whatistheactivenickname(ByVal projectname As String, ByVal numberofrefreshfiles As Integer) As String
        '---------------------------------------------------------------------------------------
        ' Procedure : whatistheactivenickname
        ' Purpose   : Get the active nickname for this file
        '---------------------------------------------------------------------------------------
        Whatistheactivenickname = ""
        FNname = "whatistheactivenickname"
        Dim i As Integer
        Dim shortprojectname As String
        Dim standardprojectname As String
        Dim fname As String
        fname = projectname
        Dim FullLen As Integer
        FullLen = Len(fname)
        Dim stringpos As Integer
        ' For "<abc>Plan.mpp" the > is at position 5 of 13 characters, so Right keeps the last 8,
        ' Plan.mpp; with no > InStr returns 0 and the whole name is kept.
        stringpos = InStr(fname, ">")
        Dim newlen As Integer
        newlen = FullLen - stringpos
        shortprojectname = Right(fname, newlen)
        shortprojectname = Replace(shortprojectname, "<", "")
        shortprojectname = Replace(shortprojectname, ">", "")
        shortprojectname = Replace(shortprojectname, "\", "")
        Dim rawinname As String
        rawinname = shortprojectname
        If numberofrefreshfiles > 0 Then
            ' The shared refreshmultifilenames and refreshmultinicknames arrays are read as
            ' parallel lists from index 1, and the first match wins.
            For i = 1 To numberofrefreshfiles
                shortprojectname = refreshmultifilenames(i)
                standardprojectname = refreshmultinicknames(i)
                If LCase(shortprojectname) = LCase(rawinname) Then
                    Whatistheactivenickname = standardprojectname
                    Exit For
                End If
            Next i
        End If
    End Function
    ''' <summary>
    ''' Returns True when the refresh list string is under 10 characters, when GetMasterRefreshList
    ''' reports a negative count, or when the active project's name equals one of the listed file
    ''' names.
    ''' </summary>
    Public Function Iscurrentprojectscheduleonrefreshlist(ByVal ObjMilestones As Object) As Boolean
        '---------------------------------------------------------------------------------------
        ' Procedure : iscurrentprojectscheduleonrefreshlist
        ' Purpose   : Determine if this project is on refresh
        '---------------------------------------------------------------------------------------
        FNname = "iscurrentprojectscheduleonrefreshlist"
        Dim fReturn As Boolean
        fReturn = False
        Call Logthis("1", "iscurrentprojectscheduleonrefreshlist", ObjMilestones)
        Dim trimeventnames As String
        trimeventnames = ObjMilestones.GetProjectRefreshList()
        If Len(trimeventnames) < 10 Then
            fReturn = True
            GoTo iscurrentprojectscheduleonrefreshlist
        End If
        Dim taskcount As Integer
        ' The count returned here bounds the loop over the MPCRefreshMain name arrays below.
        taskcount = MPCRefreshMain.GetMasterRefreshList(trimeventnames, ObjMilestones)
        If taskcount < 0 Then
            fReturn = True
            GoTo iscurrentprojectscheduleonrefreshlist
        End If
        Dim i As Integer
        Dim foundproject As Boolean
        Dim inname As String
        Dim innick As String
        Dim actprj As String
        ' Indexes 0 through taskcount inclusive are checked; the name comparison uses the =
        ' operator with no lowercasing, unlike Whatistheactivenickname, and a match cannot be
        ' undone by a later entry.
        For i = 0 To taskcount
            inname = MPCRefreshMain.refreshmultifilenames(i)
            innick = MPCRefreshMain.refreshmultinicknames(i)
            ' The active project comes from the shared MicrosoftProjectObject, not from a
            ' parameter.
            actprj = MicrosoftProjectObject.ActiveProject.Name
            If actprj = inname Then fReturn = True
        Next i
iscurrentprojectscheduleonrefreshlist:
        Return fReturn
    End Function
End Module
