' Copies every page of a schedule, reached through the late-bound objmilestonesP object, into
' PowerPoint as one picture per slide. Copymilestopower reads the schedule file name from the
' registry and asks whether to build a new presentation or insert after the selected slide, then
' hands that choice to Formatslides. Formatslides starts PowerPoint over COM, exports each page to
' its own EMF temp file, adds a blank slide, inserts the picture and passes it to
' Resize_Oversized_Image to shrink and center it. The module shares the PowerPoint instance, the
' temp file names and waitloopfactor, which scales every pause between COM calls.
Imports Microsoft.Office
Imports Microsoft.Office.Interop

Module MPCPowerPoint

    ''' <summary>
    ''' Multiplier for every Waitloop delay in this module; with a factor of 2 the pause after
    ''' adding each slide becomes Waitloop(2000).
    ''' </summary>
    Public waitloopfactor As Integer
    ''' <summary>
    ''' Set by Formatslides and still used at its NormalExit to maximize the PowerPoint window.
    ''' </summary>
    Public objPowerPointApplication As PowerPoint.Application
    ''' <summary>
    ''' One EMF path per schedule page, indexed by page number from 1; index 0 is never filled, and
    ''' the 700-page cap keeps indexes in range.
    ''' </summary>
    Private tempfilename(1000) As String

    ''' <summary>
    ''' Runs the whole copy: settle the file name, ask new-or-insert, enable shading, build the
    ''' slides, then clean up and clear the registry flag.
    ''' </summary>
    Public Sub Copymilestopower(objmilestonesP)
        ' Copy slides directly from Milestones
        Dim binsertincurrentpresentation As Boolean

        Dim myMessage, myResult As String
        ' A pending cancel skips straight to NormalExit, so cleanup and the registry reset still
        ' happen.
        If bcanceltasks Then
            GoTo NormalExit
        End If
        myMessage = "Create a new PowerPoint Presentation?" & vbCrLf & "YES for a new presentation. NO to paste after selected slide in active presentation.  " & vbCrLf & "Choose CANCEL to abort."

        Dim milesfilename As String

        ' When bProjectToPowerPoint is set the registry lookup is skipped and MilestonesFileName
        ' keeps whatever value it already holds.
        If bProjectToPowerPoint Then
        Else
            Try

                milesfilename = "milestonesfilename"
                ' "xxx" is the default returned when the setting is absent, which is how a missing
                ' value is detected.
                MilestonesFileName = Getregistrysetting(milesfilename, "xxx")
                If MilestonesFileName = "xxx" Then
                    DoStandardMessageBox("Problem reading Milestones Filename from Registry for PowerPoint copy")
                    GoTo NormalExit
                End If
                If bDebugging Then MsgBox("Starting PowerPoint interface.  Creating connection to Milestones", MsgBoxStyle.OkOnly, "Message from Milestones")
                MilesSetStatusMessage("Creating PowerPoint from: ", "", MilestonesFileName, objmilestonesP)
            Catch ex As Exception
                milesfilename = "Trouble creating connection to Milestones Object"
                Logerrormessage(milesfilename, FNname)
                MsgBox("Trouble creating connection to Milestones Object " & Err.Description, MsgBoxStyle.OkOnly, "Message from Milestones")
                CleanupAndEnd2(objmilestonesP)
            End Try

        End If


        Try
            Logthis("Beginning copy to PowerPoint from Milestones file: " & MilestonesFileName, "copymilestopower", objmilestonesP)
            ' The answer is compared lower-cased; anything other than cancel or yes, such as no,
            ' means insert into the current presentation. If this call throws, the flag keeps its
            ' default False and a new presentation is made.
            myResult = objmilestonesP.DisplayMessageBoxYesNoCancel(myMessage, "Milestones Professional")
            If LCase(myResult) = "cancel" Then
                objmilestonesP.setstatusmessage("Copy to PowerPoint cancelled")
                GoTo NormalExit
            ElseIf LCase(myResult) = "yes" Then
                binsertincurrentpresentation = False
            Else
                binsertincurrentpresentation = True
            End If
        Catch ex As Exception
            milesfilename = "2"
            Logerrormessage(milesfilename, FNname)
        End Try

        Try
            ' Turned on before any page is exported, because Formatslides saves every page as a
            ' metafile.
            objmilestonesP.setmiscproperty("IncludeShadingOnPrintsMetafiles", 1)
            Formatslides(binsertincurrentpresentation, objmilestonesP)
        Catch ex As Exception
            milesfilename = "3"
            Logerrormessage(milesfilename, FNname)
        End Try

        ' Reported even when Formatslides failed, since its errors are caught and only logged
        ' above.
        objmilestonesP.setstatusmessage("Copy to PowerPoint Complete")

NormalExit:
        ' Reached on cancel, on a missing registry value and after a normal copy alike.
        CleanupAndEnd2(objmilestonesP)
        ' When the copy was started from PowerPoint, the schedule object is closed with
        ' "nosaveexit" once the work is done.
        If invokedfrom = "powerpoint" Then
            If objmilestonesP IsNot Nothing Then
                objmilestonesP.Close("nosaveexit")
            End If

        End If

        Saveregistrysetting("PowerPoint", "no")
    End Sub

    ''' <summary>
    ''' Needs PowerPoint reachable and objmilestonesP able to report its page count, change page and
    ''' save EMF; the slides are added at positions counted from the selected slide in insert mode
    ''' or from the start otherwise.
    ''' </summary>
    Public Sub Formatslides(ByVal binsertincurrentpresentation As Boolean, objmilestonesP As Object)

        ' Assume project is open, viewing Schedule
        Dim currentslideindex As Long
        Dim MyNewPres As PowerPoint.Presentation
        Dim i, numpages, j As Integer
        Dim debugstop As Integer
        ' Slides indexed by page number; 800 entries cover the 700-page cap.
        Dim myslides(800) As PowerPoint.Slide

        ' j is an Integer, so each step marker string is converted; "6.4" is stored as 6 and the
        ' outer handler logs it as "E1 6".
        j = "1"

        ' Shown for the duration of the copy and hidden again at NormalExit.
        formstatusformx.Show()

        If bcanceltasks Then
            GoTo NormalExit
        End If
        FNname = "formatslides"


        Logthis("0.1", "formatslidescurrentpresentation", objmilestonesP)
        ' Creation is tried twice more with pauses that scale with waitloopfactor; after the last
        ' failure the user is told to repair PowerPoint. A creation that throws leaves the object
        ' Nothing, so the next try still runs.
        Try
            objPowerPointApplication = CreateObject("PowerPoint.application")
        Catch ex As Exception
        End Try
        If objPowerPointApplication Is Nothing Then
            Logthis("0.3", "formatslidescurrentpresentation", objmilestonesP)
            Waitloop(400 * waitloopfactor)
        End If
        If objPowerPointApplication Is Nothing Then
            Logthis("0.35", "formatslidescurrentpresentation", objmilestonesP)
            Try
                objPowerPointApplication = CreateObject("PowerPoint.application")
            Catch ex As Exception
            End Try
            Waitloop(400 * waitloopfactor)
        End If
        If objPowerPointApplication Is Nothing Then
            Logthis("0.36", "trouble creating PowerPoint Object", objmilestonesP)
            objmilestonesP.displaymessagebox("Trouble communicating with PowerPoint. Recommend repairing PowerPoint.")
            CleanupAndEnd2(objmilestonesP)
        End If
        Try
            Logthis("0.4", "formatslidescurrentpresentation", objmilestonesP)
            objPowerPointApplication.Activate()
            Logthis("0.5", "formatslidescurrentpresentation", objmilestonesP)
        Catch ex As Exception
            objmilestonesP.displaymessagebox("Trouble communicating with PowerPoint. Recommend repairing PowerPoint.")
            CleanupAndEnd2(objmilestonesP)
        End Try

        Dim currentshape As PowerPoint.Shape

        numpages = 1

        Try

            j = "1.1"
            ' Presentations.Add with msoTrue opens the new presentation in a visible window.
            If Not binsertincurrentpresentation Then
                Logthis("0.6", "formatslidescurrentpresentation", objmilestonesP)
                MyNewPres = objPowerPointApplication.Windows.Application.Presentations.Add(Core.MsoTriState.msoTrue)
                Logthis("0.7", "formatslidescurrentpresentation", objmilestonesP)
            Else
                Try
                    Logthis("0.65", "formatslidescurrentpresentation", objmilestonesP)
                    ' With no presentation open this throws, and insert mode falls back to a fresh
                    ' presentation.
                    MyNewPres = objPowerPointApplication.ActivePresentation
                Catch exces As Exception
                    Logthis("0.66", "formatslidescurrentpresentation", objmilestonesP)
                    MyNewPres = objPowerPointApplication.Windows.Application.Presentations.Add(Core.MsoTriState.msoTrue)
                End Try
                Try
                    ' Index of the slide shown in the active window; if the view has no current
                    ' slide it becomes 0 and pages go in from the start.
                    currentslideindex = objPowerPointApplication.ActiveWindow.View.Slide.SlideIndex
                Catch exce3 As Exception
                    currentslideindex = 0
                End Try
            End If
            Logthis("2", "formatslidescurrentpresentation", objmilestonesP)
            Logthis("0.7", "formatslidescurrentpresentation", objmilestonesP)
            Waitloop(333 * waitloopfactor)

            j = "1.2"
            ' The page count comes back as a string and is converted here.
            numpages = SmartStringToInt(objmilestonesP.getnumberofpages(), 1)
            Logthis("0.8", "formatslidescurrentpresentation", objmilestonesP)
            j = "1.3"
            If numpages < 1 Then
                objmilestonesP.DisplayMessageBox("no pages in schedule")
                GoTo NormalExit
            Else
                j = "2"
                ' Capped so page indexes stay inside myslides and tempfilename.
                If numpages > 700 Then numpages = 700
                j = "4"
                i = 0
                j = "4"
                Dim startaddingslidesatslide As Integer
                If binsertincurrentpresentation Then
                    startaddingslidesatslide = currentslideindex
                Else
                    startaddingslidesatslide = 0
                End If
                For i = 1 To numpages
                    If i = 101 Then
                        debugstop = 1
                    End If

                    ' Begin pasting slide i from Milestones into the current powerpoint presentation.
                    Logthis("4.1", "formatslidescurrentpresentation", objmilestonesP)
                    ' Checked once per page, before that page is exported.
                    Checkforescapekeyppt(objmilestonesP)
                    tempfilename(i) = MakeTempFileName("emf")
                    Logthis("4.2", "formatslidescurrentpresentation", objmilestonesP)
                    ' The current page must be set before saveemf, otherwise the file would hold
                    ' the previously selected page.
                    objmilestonesP.setcurrentpage(i)

                    objmilestonesP.saveemf(tempfilename(i))

                    j = "5"
                    Logthis("setcurrentpage in Milestones", "formatslides", objmilestonesP)
                    Logthis("4.3", "formatslidescurrentpresentation", objmilestonesP)
                    MilesSetStatusMessage("Copying page: " & CStr(i) & " Of " & CStr(numpages), "", "", objmilestonesP)
                    Logthis("4.4", "formatslidescurrentpresentation", objmilestonesP)

                    j = "6"
                    Logthis("add slide", "formatslides", objmilestonesP)
                    Try
                        j = "6.1"
                    Catch exxx As Exception
                        Waitloop(200 * waitloopfactor)
                        j = "6.2"
                        startaddingslidesatslide = MyNewPres.Slides.Count() + 1
                    End Try

                    j = "6.3"
                    Try

                        Logthis("6.3", "formatslidescurrentpresentation", objmilestonesP)

                        ' Position is the start offset plus the page number: with slide 3
                        ' selected, page 1 lands at 4 and page 2 at 5; in a new, empty
                        ' presentation page i becomes slide i. A failed add is retried once after
                        ' a pause, and a second failure goes to the outer handler.
                        myslides(i) = MyNewPres.Slides.Add(startaddingslidesatslide + i, PowerPoint.PpSlideLayout.ppLayoutBlank)
                    Catch exx As Exception
                        Waitloop(300 * waitloopfactor)
                        j = "6.4"
                        myslides(i) = MyNewPres.Slides.Add(startaddingslidesatslide + i, PowerPoint.PpSlideLayout.ppLayoutBlank)
                    End Try
                    ' The longest pause per page; it is scaled by waitloopfactor like the others
                    ' and repeats for every page.
                    Waitloop(1000 * waitloopfactor)

                    ' paste picture from Milestones to active powerpoint(or new) presentation
                    j = "6.5"
                    Logthis("paste metafile", "formatslides", objmilestonesP)

                    j = "7"
                    Try
                        j = "7.2"
                        Logthis("6.5", "formatslidescurrentpresentation", objmilestonesP)
                        ' The file is embedded rather than linked (LinkToFile false,
                        ' SaveWithDocument true), placed at 10,10, and the -1 width and height
                        ' keep the picture's own size. A failure is retried once after a pause.
                        myslides(i).Shapes.AddPicture(tempfilename(i), Core.MsoTriState.msoFalse, Core.MsoTriState.msoTrue, 10, 10, -1, -1)
                    Catch expic As Exception
                        j = "7.3"
                        Waitloop(500 * waitloopfactor)
                        Logthis("6.6", "formatslidescurrentpresentation", objmilestonesP)
                        myslides(i).Shapes.AddPicture(tempfilename(i), Core.MsoTriState.msoFalse, Core.MsoTriState.msoTrue, 10, 10, -1, -1)
                        Logthis("6.7", "formatslidescurrentpresentation", objmilestonesP)

                    End Try
                    ' Force reading image metafile
                    Waitloop(333 * waitloopfactor)

                    ' The blank layout has no placeholders, so the inserted picture is the first
                    ' shape on the slide.
                    currentshape = myslides(i).Shapes.Item(1)

                    Logthis("6.8", "formatslidescurrentpresentation", objmilestonesP)

                    Waitloop(333 * waitloopfactor)

                    j = "8"
                    Logthis("rescale", "formatslides", objmilestonesP)
                    ' Force rescale to fit inside powerpoint format (usually happens)
                    Resize_Oversized_Image(objPowerPointApplication.Windows.Application.ActivePresentation, currentshape, objmilestonesP)
                    Logthis("6.9", "formatslidescurrentpresentation", objmilestonesP)


                    Logthis("next page", "formatslides", objmilestonesP)
                Next

            End If

        Catch exouter As Exception
            ' Any unhandled failure abandons the remaining pages; slides already added stay in the
            ' presentation.
            Logerrormessage("E1 " & CStr(j), "formatslides")
            objmilestonesP.displaymessagebox("Trouble pasting into PowerPoint. Schedule may be too complex.")
            CleanupAndEnd2(objmilestonesP)
        End Try
NormalExit:
        formstatusformx.Hide()

        ' Reached after a normal copy, a cancel or an empty schedule; both PowerPoint and the
        ' schedule window are maximized.
        objPowerPointApplication.ActiveWindow.WindowState = PowerPoint.PpWindowState.ppWindowMaximized
        Logthis("6.11.1", "formatslidescurrentpresentation", objmilestonesP)
        objmilestonesP.maximizewindow()
        CleanupAndEnd2(objmilestonesP)

    End Sub


    ''' <summary>
    ''' Width is checked first and then height, each with the aspect ratio locked and reduced to the
    ''' slide size minus 100. Example: a 1200x800 picture on a 960x540 slide becomes 860x573.3, then
    ''' 660x440, and is centered at left 150, top 50.
    ''' </summary>
    Public Sub Resize_Oversized_Image(activepresentation As Object, mypic As Object, objmilestonesP As Object)

        ' Declared Long, so the Single slide sizes are rounded to whole points.
        Dim myslidewidth, myslideheight As Long

        Dim bPictureTooLarge As Boolean
        bPictureTooLarge = False

        Try
            myslidewidth = activepresentation.PageSetup.SlideWidth
            Logthis2("active presentation width: " & CStr(myslidewidth) & " picture width: " & CStr(mypic.width), objmilestonesP)
            If mypic.Width > myslidewidth Then
                Logthis2("Scaling width:  slide width: " & CStr(myslidewidth) & " picture width: " & CStr(mypic.width), objmilestonesP)
                mypic.LockAspectRatio = True
                mypic.Width = myslidewidth - 100
                bPictureTooLarge = True
            End If
            myslideheight = activepresentation.PageSetup.SlideHeight
            If mypic.Height > myslideheight Then
                Logthis2("Scaling height:  slide height: " & CStr(myslideheight) & " picture height: " & CStr(mypic.Height), objmilestonesP)
                mypic.LockAspectRatio = True
                mypic.Height = myslideheight - 100
                bPictureTooLarge = True
            End If

            If bPictureTooLarge Then
                Logthis2("Scaled to fit.  Resulting dimensions are Width: " & CStr(mypic.width) & " Height: " & CStr(mypic.height), objmilestonesP)
                Logthis2("Slide dimensions are Width: " & CStr(myslidewidth) & " Height: " & CStr(myslideheight), objmilestonesP)

            Else
                Logthis2("No scaling performed.", objmilestonesP)
            End If
        Catch ex As Exception
            ' The centering below still runs after a scaling error; any dimension that was not
            ' read stays 0.
            Logerrormessage("Copy to powerpoint scaling error " & Err.Description, " Resize ")
        End Try
        ' Now try to center picture on slide.
        Try
            ' Integer division (\) rounds each operand to a whole number, so the offsets are whole
            ' points.
            mypic.Left = myslidewidth \ 2 - mypic.Width \ 2
            mypic.Top = myslideheight \ 2 - mypic.Height \ 2
        Catch exx As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Escape during the copy to PowerPoint (Checkforescapekey): the chart shows that the copy was
    ''' cancelled.
    ''' </summary>
    Public Function Checkforescapekeyppt(ByVal objmilestonesP As Object) As Boolean
        ' Returns True only when the shared check reports Escape, after posting the cancelled
        ' status.
        If Checkforescapekey(CommonProjectObject, objmilestonesP) Then
            objmilestonesP.setstatusmessage("Copy to PowerPoint cancelled")
            Return True
        End If
        Return False
    End Function

End Module
