' Holds the add-in's shared wizard state as module-level fields and arrays, along with the
' routines that fill, save and clear it. Bitmap file names come from the late-bound
' OBJMilestonesTemp object. Custom construct and enterprise field settings come from
' comma-separated registry strings, which are split into arrays starting at slot 1;
' GetServerCustomEnterpriseTaskFields scans a range of field constants on the project's
' application and saves what it finds for the registry loader to read later.
' Buildenterprisefieldtypelists needs enterprisefields, enterprisecontants, enterprisefieldtype
' and enterprisefieldcount filled first, and Setfields fills each wizard combo box once per index
' until clearforms drops the forms and resets that guard with the page Initialized flags.
' cleanupandend ends a session by calling clearforms, deleting temp files through KillTempFiles,
' which finds the temp folder by creating a file with MakeTempFileName, and releasing
' OBJMilestonesTemp.
Option Explicit On
Imports System.Globalization
Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core

Imports MSProject = Microsoft.Office.Interop.MSProject 'be sure to put a space between the = and MSProject
Imports MSForms = Microsoft.Office.Interop.MSForms 'be sure to put a space between the = and MSForms
Imports Microsoft.Vbe.Interop.Forms
Imports Microsoft.Vbe.Interop

''' <summary>
''' Members of a Module are shared, so each field below is one value seen by every form and routine
''' of the add-in for the life of the process.
''' </summary>
Module MPCWizMain

    Public CurrentHelpString As String
    Public MyStrMessageBox As String

    ''' <summary>
    ''' Several routines here write their own name into it on entry and never clear it, so it holds
    ''' the last such routine entered, not necessarily one still running.
    ''' </summary>
    Public fnname As String   'this string will be the function it is currently running
    ''''''''''''''''''''''''''''''
    Public WhichCustomConstructConnector As Integer
    Public WhichCustomConstructSymbol As Integer

    Public SymbolText As String
    Public PercentCompleteField As String
    Public BUsingCustomConstructTemplate As Boolean
    Public CCPercentCompleteField As String

    Public ShowSelected As Integer

    Public numberfieldlistcount As Integer
    Public numberfieldlistcountNoEnterprise As Integer
    Public iMultipleBaseline As Integer
    Public iMultipleBaseline1 As Integer
    Public iMultipleBaseline2 As Integer
    Public iMultipleBaseline3 As Integer
    Public iMultipleBaseline4 As Integer
    Public iMultipleBaseline5 As Integer
    Public iMultipleBaseline6 As Integer
    Public iMultipleBaseline7 As Integer
    Public iMultipleBaseline8 As Integer
    Public iMultipleBaseline9 As Integer
    Public iNumberofMultBaselines As Integer
    Public iAntiAliasSetting As Integer
    Public nicknamestringfortag As String
    Public bShowSymbologyOptionsDialog As Boolean
    Public nicknameforbuild As String
    Public setpercentcompleteforindividualbars As Integer
    Public waitlooplength As Integer
    Public customtemplatetitleline1 As String
    Public customtemplatetitleline2 As String
    Public customtemplatetitleline3 As String
    Public iCustomTitleOption As Integer
    Public applyshadowsandhighlights As Integer
    Public CustomTemplateType As String

    ''' <summary>
    ''' Slots 1 to 64 are filled by Getsymbolandconnectorbitmapnames; KillTempFiles deletes the
    ''' files named in slots 1 to 62.
    ''' </summary>
    Public SymbolBitmapNames(0 To 65) As String
    ''' <summary>
    ''' Slots 1 to 32 are filled by Getsymbolandconnectorbitmapnames and read back by KillTempFiles;
    ''' slot 0 is not written here.
    ''' </summary>
    Public ConnectorBitmapNames(0 To 33) As String
    ''' <summary>
    ''' Slots 1 to 32 are filled by both bitmap routines; no code here writes the slots above 32.
    ''' </summary>
    Public ComboBitmapNames(0 To 40) As String
    ''' <summary>
    ''' The custom construct arrays are filled from slot 1 by Getcustomconstructsettings, nine
    ''' entries at most, so slots 0 and 10 are never written by it.
    ''' </summary>
    Public CCSymShape(0 To 10) As Integer '10
    Public CCDateField(0 To 10) As String '10
    Public CCSymbolNote(0 To 10) As String
    Public CCPercentComplete(0 To 10) As Integer

    Public CCSymText1(0 To 10) As String '10
    Public CCSymText2(0 To 10) As String '10
    Public CCSymText3(0 To 10) As String '10
    Public CCBarType(0 To 10) As Integer '10
    Public CCLevel(0 To 10) As Integer '10
    Public CCToolboxLevel(0 To 33) As Integer
    Public CCSymShowNote(0 To 10) As Integer

    ''' <summary>
    ''' One guard per combo box number given to Setfields; a number above 30 throws there, and the
    ''' throw is caught and logged.
    ''' </summary>
    Public bFieldsAlreadySet(0 To 30) As Boolean

    Public columnleft(0 To 11) As String
    Public columnright(0 To 11) As String

    ''' <summary>
    ''' Reads the separator from the current culture on each call, so it follows the user's regional
    ''' settings, for example "," under a culture that writes one and a half as 1,5.
    ''' </summary>
    Public Function Getnumberdecimalseparator() As String
        Dim nfi As NumberFormatInfo = CultureInfo.CurrentCulture.NumberFormat
        Return nfi.NumberDecimalSeparator
    End Function

    ''' <summary>
    ''' Asks the scheduling object for temp bitmap file names and stores them in the three name
    ''' arrays; height is passed only with the symbol requests. The connector and symbol loops sit
    ''' outside any Try, so a failure there reaches the caller and leaves the later slots with their
    ''' earlier names.
    ''' </summary>
    Public Sub Getsymbolandconnectorbitmapnames(ByVal height As Integer)

        fnname = "getsymbolandconnectorbitmapnames"
        Logthis("1", "getsymbolandconnectorbitmapnames")

        Dim nn As Integer
        ' Declared as Object so the calls below are bound by name at run time through COM; none of
        ' them is checked at compile time.
        Dim objnewmacro As Object

        objnewmacro = OBJMilestonesTemp

        ' The refresh branch picks the same OBJMilestonesTemp object, so the result does not
        ' depend on what ProjectInterfaceType holds.
        If LCase(ProjectInterfaceType) = "refresh" Then
            objnewmacro = OBJMilestonesTemp
        End If

        nn = 1
        Do While nn <= 32
            ConnectorBitmapNames(nn) = CStr(objnewmacro.Getconnectorbitmap(nn))
            ' This overwrites the name from the line above, so only the extended call's result is
            ' kept, although the plain call still runs first.
            ConnectorBitmapNames(nn) = CStr(objnewmacro.Getconnectorbitmapex(nn, 0, 1))
            nn = nn + 1
        Loop

        nn = 1

        ' One request per symbol number from 1 to 64, each passing the caller's height.
        Do While nn <= 64
            SymbolBitmapNames(nn) = CStr(objnewmacro.getsymbolbitmapex(nn, height))
            nn = nn + 1
        Loop

        ' The combo loop has its own Try, so a failure there is logged as E1 without losing the
        ' connector and symbol names already read; combo slots filled before the failure keep
        ' their new names.
        Try
            nn = 1
            Do While nn <= 32
                ComboBitmapNames(nn) = CStr(OBJMilestonesTemp.GetComboBitmap(nn))
                nn = nn + 1
            Loop
        Catch ex As System.Exception
            Logerrormessage("E1", "getbitmapnames")
        End Try

    End Sub

    ''' <summary>
    ''' Refreshes only ComboBitmapNames slots 1 to 32 from OBJMilestonesTemp and does not use
    ''' height. Any failure is logged, and the slots not yet reached keep their earlier names.
    ''' </summary>
    Public Sub Getcombobitmaps(ByVal height As Integer)

        fnname = "getsymbolandconnectorbitmapnames"
        Logthis("1", "getsymbolandconnectorbitmapnames")

        Dim nn As Integer

        Try
            nn = 1
            Do While nn <= 32
                ComboBitmapNames(nn) = CStr(OBJMilestonesTemp.GetComboBitmap(nn))
                nn = nn + 1
            Loop
        Catch ex As System.Exception
            Logerrormessage("E1", "getbitmapnames")
        End Try

    End Sub
    ''' <summary>
    ''' For each list, UBound of the split gives the last index, which is capped at 8, and entries 0
    ''' to that index go to slots 1 to index+1. With the default shape list "3,4,5,6,5,6,7", UBound
    ''' is 6, so CCSymShape(1) to CCSymShape(7) become 3,4,5,6,5,6,7. A list holding one entry, or
    ''' an empty string, has UBound 0, so its array keeps its old values. A non-numeric entry in a
    ''' numeric list makes CInt throw, and nothing here catches that.
    ''' </summary>
    Public Sub Getcustomconstructsettings()

        fnname = "getcustomconstructsettings"
        Logthis("1", "getcustomconstructsettings")

        Dim ShapeString, CCDateString, CCText1String, CCText2String, CCText3String, CCSymNoteString As String
        Dim CCPercentCompleteString, CCSymShowNoteString As String
        Dim CCBarTypeString, CCLevelString As String
        Dim iArrayIndex As Integer
        Dim HoldArray() As String
        Dim iArraySize As Integer

        'This sub retrieves the custom construct settings from the registry and builds a custom construct array
        'Init the percent complete field
        PercentCompleteField = Getregistrysetting("PercentCompleteField", "percentcomplete")
        CCSymShowNoteString = Getregistrysetting("CCSymShowNoteString", "0,0,0,0,0,0,0")
        CCPercentCompleteString = Getregistrysetting("CCPercentCompleteString", "0,0,0,0,0,0,0")
        ShapeString = Getregistrysetting("CCSymShapeString", "3,4,5,6,5,6,7")
        ' This default has ten entries (UBound 9); the cap cuts that to 8, so only the first nine
        ' levels are stored.
        CCLevelString = Getregistrysetting("CCLevelString", "6,6,6,6,6,6,6,6,6,6")
        CCDateString = Getregistrysetting("CCDateFieldString", "start,finish,baselinestart,baselinefinish,none,none,none")
        CCText1String = Getregistrysetting("CCSymText1String", "none,none,none,none,none,none,none")
        CCText2String = Getregistrysetting("CCSymText2String", "none,none,none,none,none,none,none")
        CCText3String = Getregistrysetting("CCSymText3String", "none,none,none,none,none,none,none")
        CCSymNoteString = Getregistrysetting("CCSymNoteSTring", "none,none,none,none,none,none,none")
        ' This default has six entries, so only CCBarType(1) to CCBarType(6) are set from it.
        CCBarTypeString = Getregistrysetting("CCBartypestring", "1,0,3,0,5,0")

        'set the custom construct symbol array
        HoldArray = Split(ShapeString, ",")

        iArraySize = UBound(HoldArray)

        ' With the cap, the highest slot written is 9 (index 8 plus one), inside the arrays' upper
        ' bound of 10.
        If iArraySize > 8 Then
            iArraySize = 8
        End If

        ' Needs at least two entries; a single value such as "5" is not stored in slot 1.
        If iArraySize > 0 Then
            For iArrayIndex = 0 To iArraySize
                CCSymShape(iArrayIndex + 1) = CInt(HoldArray(iArrayIndex))
                ' A shape outside 0 to 64 falls back to 1, so a stored 70 becomes 1. The bound
                ' matches the 64 symbol bitmap names loaded by Getsymbolandconnectorbitmapnames.
                If CCSymShape(iArrayIndex + 1) < 0 Or CCSymShape(iArrayIndex + 1) > 64 Then
                    CCSymShape(iArrayIndex + 1) = 1
                End If
            Next iArrayIndex
        End If

        'set the custom construct  show note array
        HoldArray = Split(CCSymShowNoteString, ",")

        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        If iArraySize > 0 Then
            For iArrayIndex = 0 To iArraySize
                CCSymShowNote(iArrayIndex + 1) = CInt(HoldArray(iArrayIndex))
                ' A show-note flag other than 0 or 1 becomes 0, so a stored 2 turns the note off.
                If CCSymShowNote(iArrayIndex + 1) < 0 Or CCSymShowNote(iArrayIndex + 1) > 1 Then
                    CCSymShowNote(iArrayIndex + 1) = 0
                End If
            Next iArrayIndex
        End If

        'set the custom construct  array for percent complete
        HoldArray = Split(CCPercentCompleteString, ",")

        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        If iArraySize > 0 Then
            For iArrayIndex = 0 To iArraySize
                ' Unlike shapes and bar types, percent values are stored without a range check.
                CCPercentComplete(iArrayIndex + 1) = CInt(HoldArray(iArrayIndex))
            Next iArrayIndex
        End If

        'set the custom construct date array
        HoldArray = Split(CCDateString, ",")

        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        If iArraySize > 0 Then
            For iArrayIndex = 0 To iArraySize
                ' Field names are kept as text, including the "none" placeholders used by the
                ' default.
                CCDateField(iArrayIndex + 1) = HoldArray(iArrayIndex)
            Next iArrayIndex
        End If

        'set the custom construct level array
        HoldArray = Split(CCLevelString, ",")

        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        If iArraySize > 0 Then
            For iArrayIndex = 0 To iArraySize
                CCLevel(iArrayIndex + 1) = CInt(HoldArray(iArrayIndex))
            Next iArrayIndex
        End If

        'set the custom construct symbol note array
        HoldArray = Split(CCSymNoteString, ",")

        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        If iArraySize > 0 Then
            For iArrayIndex = 0 To iArraySize
                CCSymbolNote(iArrayIndex + 1) = HoldArray(iArrayIndex)
            Next iArrayIndex
        End If

        'set the custom construct symbol text array1
        HoldArray = Split(CCText1String, ",")

        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        If iArraySize > 0 Then
            For iArrayIndex = 0 To iArraySize
                CCSymText1(iArrayIndex + 1) = HoldArray(iArrayIndex)
            Next iArrayIndex
        End If
        'set the custom construct symbol text array2
        HoldArray = Split(CCText2String, ",")

        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        If iArraySize > 0 Then
            For iArrayIndex = 0 To iArraySize
                CCSymText2(iArrayIndex + 1) = HoldArray(iArrayIndex)
            Next iArrayIndex
        End If
        'set the custom construct symbol text array3
        HoldArray = Split(CCText3String, ",")

        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        If iArraySize > 0 Then
            For iArrayIndex = 0 To iArraySize
                CCSymText3(iArrayIndex + 1) = HoldArray(iArrayIndex)
            Next iArrayIndex
        End If

        'set the custom construct bar type array
        HoldArray = Split(CCBarTypeString, ",")

        iArraySize = UBound(HoldArray)

        If iArraySize > 8 Then
            iArraySize = 8
        End If

        If iArraySize > 0 Then
            For iArrayIndex = 0 To iArraySize
                CCBarType(iArrayIndex + 1) = CInt(HoldArray(iArrayIndex))
                ' A bar type outside 0 to 32 falls back to 1, so a stored 40 becomes 1.
                If CCBarType(iArrayIndex + 1) < 0 Or CCBarType(iArrayIndex + 1) > 32 Then
                    CCBarType(iArrayIndex + 1) = 1
                End If
            Next iArrayIndex
        End If

    End Sub

    Public Sub InitializeMainDialogBoxCSOM()

    End Sub
    ''' <summary>
    ''' A field's name, constant and type share one index across these three arrays.
    ''' </summary>
    Public enterprisefields(0 To 10000) As String
    Public enterprisecontants(0 To 10000) As Long
    Public enterprisefieldtype(0 To 10000) As String   'cost,text,date,flag,duration,number
    ''' <summary>
    ''' In both loaders this holds the highest slot index written, not a number of fields; -1 after
    ''' a server scan means no field was found.
    ''' </summary>
    Public enterprisefieldcount As Integer
    ''' <summary>
    ''' Each per-type counter is both the number of fields of that type and the last slot used in
    ''' its arrays, which Buildenterprisefieldtypelists fills from slot 1.
    ''' </summary>
    Public nEnterpriseCostFields As Integer
    Public nEnterpriseDateFields As Integer
    Public nEnterpriseDurationFields As Integer
    Public nEnterpriseFlagFields As Integer
    Public nEnterpriseNumberFields As Integer
    Public nEnterpriseTextFields As Integer

    Public EnterpriseCostFieldConstants(0 To 10000) As Long
    Public EnterpriseDateFieldConstants(0 To 10000) As Long
    Public EnterpriseDurationFieldConstants(0 To 10000) As Long
    Public EnterpriseFlagFieldConstants(0 To 10000) As Long
    Public EnterpriseNumberFieldConstants(0 To 10000) As Long
    Public EnterpriseTextFieldConstants(0 To 10000) As Long

    Public EnterpriseCostFieldNames(0 To 10000) As String
    Public EnterpriseDateFieldNames(0 To 10000) As String
    Public EnterpriseDurationFieldNames(0 To 10000) As String
    Public EnterpriseFlagFieldNames(0 To 10000) As String
    Public EnterpriseNumberFieldNames(0 To 10000) As String
    Public EnterpriseTextFieldNames(0 To 10000) As String

    ''' <summary>
    ''' Reads the names and constants saved by GetServerCustomEnterpriseTaskFields; types are not
    ''' read here. The server save repeats its last item, so the saved list "A,B,C,C" has UBound 3:
    ''' slots 1 to 3 get A, B and C, and enterprisefieldcount becomes 3. A non-numeric constant, or
    ''' a constant list shorter than the name list, throws during the copy; the error is logged as
    ''' E1, and the slots already copied stay filled.
    ''' </summary>
    Public Sub GetCustomEnterpriseFieldsFromRegistry()

        fnname = "GetCustomEnterpriseFieldsFromRegistry"
        Logthis("1", "GetCustomEnterpriseFieldsFromRegistry")
        'get custom fields from the registry, if available
        Try
            Dim strList As String
            Dim strconstants As String
            Dim FieldArray() As String
            Dim ConstantArray() As String
            Dim i As Integer
            Dim size As Integer

            strList = Getregistrysetting("EnterpriseFieldList", "")
            strconstants = Getregistrysetting("EnterpriseFieldConstants", "")

            FieldArray = Split(strList, ",")
            ConstantArray = Split(strconstants, ",")

            ' An empty string splits to a single empty item, so size is 0, nothing is copied and
            ' enterprisefieldcount becomes 0.
            size = UBound(FieldArray)
            enterprisefieldcount = size

            If size > 0 Then
                ' Fields and their constants land in slots 1 to size, one above their list position.
                ' The server scan fills from slot 0.
                For i = 1 To size
                    enterprisefields(i) = FieldArray(i - 1)
                    enterprisecontants(i) = ConstantArray(i - 1)
                Next i
            End If
        Catch ex As System.Exception
            Logerrormessage("E1", "GetCustomEnterpriseFieldsFromRegistry")
        End Try
    End Sub

    Public ganttoptionalSymbolText(0 To 21) As String
    Public ganttoptionalsymbolstype(0 To 21) As Integer
    Public GanttShowOptionalBar(0 To 11) As Integer
    Public ganttoptionalsymbolsField(0 To 21) As String
    Public ganttoptionalconnector(0 To 11) As Integer
    ''' <summary>
    ''' Only writes a log line; it sets no fields.
    ''' </summary>
    Public Sub Setscatterchartfields()

        Logthis("1", "setscatterchartfields")

    End Sub

    Public costtype(0 To 7) As String

    Public ganttoptionalsymbolsdatestatusfield As String
    Public ganttoptionalsymbolsnumericstatusfield As String
    Public ganttshowstatusline As Integer
    Public ganttshowcurrentdateline As Integer
    Public ganttstoplighttitle As String

    Public ganttshowdependencies As Integer

    Public highlightchangeddates As Integer

    Public ganttstoplight4 As String
    Public ganttstoplight2 As String
    Public ganttstoplight1 As String
    Public ganttstoplight3 As String
    Public ganttstoplight5 As String

    ''' <summary>
    ''' Forms and flags are cleared first, temp files are deleted next, and the scheduling object is
    ''' released last. The later steps each have their own Try, so a failure while deleting files
    ''' still lets the anti-aliasing value be written back and the object be released.
    ''' </summary>
    Public Sub cleanupandend()

        clearforms()
        bIsADialogBoxShown = False

        Try
            KillTempFiles()
        Catch ex As System.Exception
            Logerrormessage("E8", "Cleanup")

        End Try

        Try
            ' Reads the saved anti-aliasing value from the registry and applies it to the object
            ' before the reference is dropped.
            iAntiAliasSetting = SmartStringToInt(Getregistrysetting("iAntiAliasSetting", "0"), 0)
            If Not OBJMilestonesTemp Is Nothing Then
                OBJMilestonesTemp.setmiscproperty("UseAntiAliasing", iAntiAliasSetting)
                OBJMilestonesTemp.keepscheduleopen()
                ' After this, Getsymbolandconnectorbitmapnames and Getcombobitmaps need
                ' OBJMilestonesTemp set again before their next use.
                OBJMilestonesTemp = Nothing
            End If

        Catch ex As System.Exception
            Logerrormessage("E1", "Cleanup")
        End Try

    End Sub

    ''' <summary>
    ''' Only the references held in these variables are dropped; nothing here closes or disposes the
    ''' forms themselves.
    ''' </summary>
    Public Sub clearforms()

        FormGetEnterpriseFieldsStatusx = Nothing
        FormAppendTaskOptionsx = Nothing
        FormWizardDataGraphsx = Nothing
        FormRefreshScreenx = Nothing
        FormOpenMilestonesSchedulex = Nothing
        FormMainWindowx = Nothing
        FormWizardStoplightsx = Nothing
        FormWizardDataGraph2x = Nothing
        FormWizardAddTextx = Nothing
        FormWizardChartTitlex = Nothing
        FormWizardChartTypesx = Nothing
        FormWizardChartTypesBaselineOptionsx = Nothing
        FormWizardChartTypesoptionsx = Nothing
        FormWizardChartTypessummaryoptionsx = Nothing
        FormWizardChooseColumnsx = Nothing
        FormWizardChooseSymbologyx = Nothing
        ' The page made next time starts uninitialized, so its set numbers draw no preview before
        ' its Load.
        bChooseSymbologyInitialized = False
        FormWizardCodedMainx = Nothing
        FormWizardCodedSymbolsNewx = Nothing
        FormWizardColorThemex = Nothing
        FormWizardCustomOptionsx = Nothing
        FormWizardCustomTemplatex = Nothing
        FormWizardScheduleLayoutOptionsx = Nothing
        FormWizardSymbologyOptionsx = Nothing
        FormOptionalSymbologyx = Nothing

        FormCustomConstructsx = Nothing
        FormCustomConstructsChooseBarx = Nothing
        FormCustomConstructsChooseSymbolx = Nothing

        FormCodeDefinitions1x = Nothing
        FormCodeDefinitions1Morex = Nothing
        FormCodeDefinitions2x = Nothing
        FormCodeDefinitions2Morex = Nothing
        FormCodeDefinitions3x = Nothing
        FormCodeDefinitions3Morex = Nothing

        ' The pages getallwindows makes anew start as on first use: none counts as loaded until its
        ' own Load has run, and their field lists are filled again.
        bChartTypesInitialized = False : bChooseColumnsInitialized = False : bChooseSymbologyInitialized = False : bCustom1Initialized = False
        bCustomOptionsInitialized = False : bDataGraphInitialized = False : bDataGraph2Initialized = False : bFinalOptionsInitialized = False
        bFinalOptions2Initialized = False : bFormWizardChartTextInitialized = False : bFormWizardChartTitleInitialized = False : bStopsInitialized = False
        bOptionalSymbologyInitialized = False : bRefreshScreenInitialized = False : bSymbologyOptionsInitialized = False : bCodedSymbolsInitialized = False
        bCodedOptionsInitialized = False : bCodedOptionsSelectInitialized = False : bFrmCodedSelct2Initialized = False : bFormCodedSelect2Initialized = False
        ' Array.Clear sets all 31 guards back to False, so Setfields fills each combo box again on
        ' its next call.
        bCodedInitialized = False : bNumFieldsInitialized = False : Array.Clear(bFieldsAlreadySet, 0, bFieldsAlreadySet.Length)

    End Sub

    ''' <summary>
    ''' Adds FieldArrayList names, in order, to the combo box or boxes chosen by whichcombobox, only
    ''' the first time for each number. The guard is set before filling, so a call that fails
    ''' partway is not retried until clearforms clears it. Reading stops at the first entry shorter
    ''' than two characters. If the list ends before such an entry, the out-of-range read is caught
    ''' and logged as E1, and the items already added stay. Numbers such as 13 or 14 add nothing but
    ''' still set their guard.
    ''' </summary>
    Public Sub Setfields(ByRef whichcombobox As Integer)

        fnname = "setfields"
        Dim i As Integer
        Try
            If bFieldsAlreadySet(whichcombobox) = True Then Exit Sub
            bFieldsAlreadySet(whichcombobox) = True
            For i = 0 To 900
                If Len(FieldArrayList(i)) < 2 Then Exit Sub
                ' Numbers 1 to 5 feed the left column boxes and 6 to 10 the right ones; 11, 12, 22
                ' and 23 feed groups of start or finish text boxes; 15 feeds four custom symbol
                ' boxes at once; 16 to 21, 24 and 25 feed one optional symbol box each.
                Select Case whichcombobox

                    Case 1
                        FormWizardChooseColumnsx.CBcolumnleft1.Items.Add(FieldArrayList(i))
                    Case 2
                        FormWizardChooseColumnsx.CBcolumnleft2.Items.Add(FieldArrayList(i))
                    Case 3
                        FormWizardChooseColumnsx.CBcolumnleft3.Items.Add(FieldArrayList(i))
                    Case 4
                        FormWizardChooseColumnsx.CBcolumnleft4.Items.Add(FieldArrayList(i))
                    Case 5
                        FormWizardChooseColumnsx.CBcolumnleft5.Items.Add(FieldArrayList(i))
                    Case 6
                        FormWizardChooseColumnsx.CBcolumnright1.Items.Add(FieldArrayList(i))
                    Case 7
                        FormWizardChooseColumnsx.CBcolumnright2.Items.Add(FieldArrayList(i))
                    Case 8
                        FormWizardChooseColumnsx.CBcolumnright3.Items.Add(FieldArrayList(i))
                    Case 9
                        FormWizardChooseColumnsx.CBcolumnright4.Items.Add(FieldArrayList(i))
                    Case 10
                        FormWizardChooseColumnsx.CBcolumnright5.Items.Add(FieldArrayList(i))
                    Case 11
                        FormWizardAddTextx.CBStartSymbolTextLine1.Items.Add(FieldArrayList(i))
                        FormWizardAddTextx.CBStartSymbolTextLine2.Items.Add(FieldArrayList(i))
                        FormWizardAddTextx.CBStartSymbolTextLine3.Items.Add(FieldArrayList(i))
                        FormWizardAddTextx.CBStartSymbolNote.Items.Add(FieldArrayList(i))
                        FormWizardAddTextx.CBSymbolNoteFinish.Items.Add(FieldArrayList(i))
                    Case 12
                        FormWizardAddTextx.CBFinishSymbolTextLine1.Items.Add(FieldArrayList(i))
                        FormWizardAddTextx.CBFinishSymbolTextLine2.Items.Add(FieldArrayList(i))
                        FormWizardAddTextx.CBFinishSymbolTextLine3.Items.Add(FieldArrayList(i))

                    Case 14

                    Case 15
                        FormCustomConstructsChooseSymbolx.CBcustomSymbolText1.Items.Add(FieldArrayList(i))
                        FormCustomConstructsChooseSymbolx.CBcustomSymbolText2.Items.Add(FieldArrayList(i))
                        FormCustomConstructsChooseSymbolx.CBcustomSymbolText3.Items.Add(FieldArrayList(i))
                        FormCustomConstructsChooseSymbolx.CBcustomsymbolnote.Items.Add(FieldArrayList(i))

                    Case 16
                        FormOptionalSymbologyx.CBganttoptionalSymbolText1.Items.Add(FieldArrayList(i))
                    Case 17
                        FormOptionalSymbologyx.CBganttoptionalSymbolText2.Items.Add(FieldArrayList(i))
                    Case 18
                        FormOptionalSymbologyx.CBganttoptionalSymbolText3.Items.Add(FieldArrayList(i))
                    Case 19
                        FormOptionalSymbologyx.CBganttoptionalSymbolText4.Items.Add(FieldArrayList(i))
                    Case 20
                        FormOptionalSymbologyx.CBganttoptionalSymbolText5.Items.Add(FieldArrayList(i))
                    Case 21
                        FormOptionalSymbologyx.CBganttoptionalSymbolText6.Items.Add(FieldArrayList(i))

                    Case 22
                        FormWizardCustomTemplatex.CBStartSymbolTextLine1.Items.Add(FieldArrayList(i))
                        FormWizardCustomTemplatex.CBStartSymbolTextLine2.Items.Add(FieldArrayList(i))
                        FormWizardCustomTemplatex.CBStartSymbolTextLine3.Items.Add(FieldArrayList(i))
                        FormWizardCustomTemplatex.CBStartSymbolNote.Items.Add(FieldArrayList(i))
                        FormWizardCustomTemplatex.CBfinishsymbolnote.Items.Add(FieldArrayList(i))
                    Case 23
                        FormWizardCustomTemplatex.CBFinishSymbolTextLine1.Items.Add(FieldArrayList(i))
                        FormWizardCustomTemplatex.CBFinishSymbolTextLine2.Items.Add(FieldArrayList(i))
                        FormWizardCustomTemplatex.CBFinishSymbolTextLine3.Items.Add(FieldArrayList(i))

                    Case 24
                        FormOptionalSymbologyx.CBganttoptionalSymbolText7.Items.Add(FieldArrayList(i))
                    Case 25
                        FormOptionalSymbologyx.CBganttoptionalSymbolText8.Items.Add(FieldArrayList(i))

                End Select
            Next

        Catch ex As System.Exception

            Logerrormessage("E1", "setfields")

        End Try

    End Sub

    ''' <summary>
    ''' Deletes each .emf file on its own, so one file that cannot be deleted does not stop the
    ''' rest; a missing folder makes GetFiles throw, which is not caught here and leaves
    ''' KillTempFiles through its Catch.
    ''' </summary>
    Public Sub killtempfilespart2(ByVal Mytempfolder As String)

        For Each FInfo As System.IO.FileInfo In New System.IO.DirectoryInfo(Mytempfolder).GetFiles("*.emf")
            Try
                FInfo.Delete()
            Catch
            End Try
        Next FInfo

    End Sub
    ''' <summary>
    ''' Kill with a wildcard throws when a match cannot be deleted or nothing matches, and those
    ''' throws decide the route. If the .bmp and .txt deletes succeed, the routine exits at the
    ''' first Exit Sub. The by-name bitmap deletes run only when the retried .txt delete also fails.
    ''' </summary>
    Public Sub KillTempFiles()
        'This code will kill any temp file the program creates

        Dim mytempfolder As String
        Dim Stemp As String
        Dim TempfileFI As System.IO.FileInfo
        Dim DeleteString As String
        Dim i As Integer
        Dim Name As String
        Dim Mytempfoldername As String
        Dim FileName As String

        ' Creates a real one-line file in the temp folder only to learn that folder's path; the
        ' file also matches the *.txt patterns below.
        Stemp = MakeTempFileName("txt")
        DeleteString = ""

        TempfileFI = My.Computer.FileSystem.GetFileInfo(Stemp)

        FileName = TempfileFI.Name
        ' DirectoryName has no trailing separator, which is why each pattern below adds a
        ' backslash.
        Name = TempfileFI.DirectoryName

        Mytempfoldername = TempfileFI.Name
        mytempfolder = Name

        ' Delete any temp EMF files created
        Try
            DeleteString = Name & "\*.emf"

            ' Removes every .emf match at once; on any failure the file-by-file fallback runs and
            ' E1 is logged.
            Kill(DeleteString)
        Catch
            killtempfilespart2(Name)
            Logerrormessage("E1", "KillTempFiles " & DeleteString)
        End Try

        ' delete any temp bmp files created.
        Try
            ' Matches .bmp names containing "bit"; if this Kill throws, the .txt delete on the
            ' next line is skipped and retried at nextstep.
            DeleteString = Name & "\*bit*.bmp"
            Kill(DeleteString)

            DeleteString = Name & "\*.txt"
            ' Removes every .txt file in the temp folder, including the one MakeTempFileName just
            ' made.
            Kill(DeleteString)
        Catch
            Logerrormessage("E2", "KillTempFiles " & DeleteString)
            GoTo nextstep
        End Try
        ' Reached only when both deletes above succeed.
        Exit Sub
nextstep:


        'Delete the temp log file
        Try
            DeleteString = Name & "\*.txt"
            Kill(DeleteString)
        Catch
            Logerrormessage("E3", "KillTempFiles " & DeleteString)
            GoTo next3
        End Try
        ' Reached when the retried .txt delete succeeds, so the by-name deletes below run only if
        ' it throws.
        Exit Sub
next3:
        ' Comparing a String with Nothing using = is also true for an empty string, so an empty
        ' name from MakeTempFileName skips the bitmap deletes.
        If Stemp = Nothing Then GoTo Sendfinalstring
        ' The symbol loop stops at the first name that cannot be resolved or deleted; the
        ' connector loop still runs after it.
        For i = 1 To 62
            Try
                TempfileFI = My.Computer.FileSystem.GetFileInfo(SymbolBitmapNames(i))
                TempfileFI.Delete()
            Catch
                Exit For
            End Try
        Next i

        ' A connector failure jumps to Next2, which also skips the whole combo loop.
        For i = 1 To 32
            Try
                TempfileFI = My.Computer.FileSystem.GetFileInfo(ConnectorBitmapNames(i))
                TempfileFI.Delete()
            Catch
                GoTo Next2
            End Try
        Next i

        For i = 1 To 32
            Try
                TempfileFI = My.Computer.FileSystem.GetFileInfo(ComboBitmapNames(i))
                TempfileFI.Delete()
            Catch
                Logerrormessage("E4", "KillTempFiles " & DeleteString)
                GoTo Next2
            End Try
        Next
Next2:
Sendfinalstring:

        Try
            ' FileName holds the name without its folder, so Kill resolves it against the current
            ' directory; any failure is ignored.
            Kill(FileName)
        Catch
            GoTo lastone
        End Try
lastone:
        Exit Sub

    End Sub
    'MakeTempFileName returns the name of a new temporary file in the TEMP folder of the current user
    'Extension is a string for the file extension of the temp file ie txt or log or inf
    Public Function MakeTempFileName(ByRef Extension As String) As String
        Dim sResult As String                    'result
        Dim lNextFile As Integer                'next free file number
        Dim iCounter As Integer                     'some test
        Const MAXITERATIONS As Integer = 20        'some cap on the number of iterations
        Dim sFileName As String
        Dim iConter2 As Integer
        Dim sFullName As String

        ' Builds the temp folder path plus eight random digits and the given extension, opens that
        ' file for output, writes one line, closes it and returns the full path. On any exception
        ' it logs E1 and returns the empty string set here.
        sResult = ""
        Try
            iCounter = 0
            ' FreeFile gives a file number not in use at that moment; the same number is used for
            ' the open, the write and the close.
            lNextFile = FreeFile()
            Do
                Err.Clear()

                'Generate the first Part of the temp file  ==> TEMP
                sFileName = IO.Path.GetTempPath()

                'Now add the random 8 character part ==> TEMP1638644105

                For iConter2 = 1 To 8
                    ' Rnd() * 10 lies from 0 up to but not including 10, and CShort rounds, so 10
                    ' can occur. Str adds a leading space, which LTrim removes, and Mid keeps only
                    ' the first character. For example, 0.97 gives 9.7, rounds to 10 and adds "1",
                    ' while 0.42 adds "4".
                    sFileName = sFileName & Mid(LTrim(Str(CShort(Rnd() * 10))), 1, 1)
                Next iConter2

                'Now add the extension
                sFullName = Trim(sFileName) & "." & Extension

                'Now open the file for output
                FileOpen(lNextFile, sFullName, OpenMode.Output)
                Debug.Print(sFullName)
                ' Errors inside this Try go to the Catch rather than setting Err, so Err.Number is
                ' 0 when the loop condition is tested and the body runs once.
                Err.Clear()

                'print dummy line to the file
                PrintLine(lNextFile, "This is a Temp file")

            Loop While (Err.Number > 0)

            'close the test file
            FileClose(lNextFile)

            'you have the file name.  Now return it as a value in the main program
            sResult = sFullName

            'report any error to the error log
        Catch ex As System.Exception
            Logerrormessage("E1", "maketempfilename")
        End Try

        Return (sResult)

    End Function

    ''' <summary>
    ''' Compares fieldin with DateArrayList entries 1 to 88, after FixedUpText on both sides, and
    ''' returns True on the first match. "none" and names under three characters return False
    ''' without a search, and entry 0 is never compared. If the list has fewer than 89 entries and
    ''' no match comes first, the out-of-range read is caught, logged as E1, and False is returned.
    ''' </summary>
    Public Function Isavaliddatefield(ByRef fieldin As String) As Boolean
        fnname = "isavaliddatefield"
        Dim bValid As Boolean = False
        Dim i As Integer
        Try
            fnname = "isavaliddatefield"
            If fieldin = "none" Then Exit Try
            If Len(fieldin) < 3 Then Exit Try
            For i = 1 To 88
                If FixedUpText(fieldin) = FixedUpText(DateArrayList(i)) Then
                    bValid = True
                    Exit Try
                End If
            Next i
        Catch ex As System.Exception
            Logerrormessage("E1", "isavaliddatefield")
        End Try
        Return bValid
    End Function

    ''' <summary>
    ''' Binds to the object for the file path through COM GetObject, then calls Activate,
    ''' allcolorsarergb and notooltips on it. The result is assigned before those calls, so a
    ''' failure in them still returns the bound object; only a failure in GetObject itself returns
    ''' Nothing. Both failures are logged with "1".
    ''' </summary>
    Public Function Getmilestonesobjectfile2(ByVal filenamex As String) As Object
        fnname = "getmilestonesobjectfile2"
        Logthis("1", "getmilestonesobjectfile2")
        Dim objMilestones As Object = Nothing
        Try
            Dim objFile As Object = GetObject(filenamex)
            objMilestones = objFile
            With objMilestones
                .Activate()
                .allcolorsarergb()
                .notooltips()
            End With
        Catch ex As System.Exception
            Logerrormessage("1", "getmilestonesobjectfile2")
        End Try
        Return objMilestones
    End Function

    ''' <summary>
    ''' The log line is written only after the user closes the modal box, with the message as
    ''' Logthis's first argument and an empty second one.
    ''' </summary>
    Public Sub DoStandardMessageBox(ByVal messagetodisplay As String)
        MsgBox(messagetodisplay, MsgBoxStyle.OkOnly, "Message from Project to Milestones Wizard")
        Logthis(messagetodisplay, "")
    End Sub

    ''' <summary>
    ''' Type 1 returns before anything is reset. Type 2 or higher scans the 65,536 constants from
    ''' 188776448 to 188841983, asking the application for each name and recording every name longer
    ''' than one character that does not contain "unavailable". Any other Type skips the scan and
    ''' saves an empty list with count -1. The status form's text box shows each constant as it is
    ''' tried.
    ''' </summary>
    Public Sub GetServerCustomEnterpriseTaskFields(ByVal objproject As Object)
        If objproject.Type = 1 Then Exit Sub
        fnname = "GetServerCustomEnterpriseTaskFields"
        Logthis("1", "GetServerCustomEnterpriseTaskFields")

        Dim n As Long
        Dim i As Integer
        Dim unusedfieldcount As Integer
        Dim fieldname As String
        Dim fieldlist As String = ""
        Dim constantlist As String = ""
        Dim typelist As String = ""

        ' Starting at -1 makes the first recorded field land in slot 0.
        enterprisefieldcount = -1
        fieldname = ""

        If objproject.Type >= 2 Then
            For n = 188776448 To 188841983
                Try
                    FormGetEnterpriseFieldsStatusx.tbserverid.Text = CStr(n)
                    ' The scan stops after more than 10000 names containing "unavailable" in a
                    ' row; a recorded field resets the run, while empty or one-character names
                    ' leave it unchanged.
                    If unusedfieldcount > 10000 Then
                        Exit For
                    End If
                    fieldname = CStr(objproject.Application.FieldConstantToFieldName(n))
                Catch ex As System.Exception
                    ' No name was read for this constant, so the previous one is not recorded again.
                    fieldname = ""
                    Logerrormessage("1", "GetServerCustomEnterpriseTaskFields ")
                    Logerrormessage("unusedfieldcount: " & CStr(unusedfieldcount), " n: " & CStr(n))
                End Try

                Try
                    If Len(fieldname) > 1 Then
                        If InStr(LCase(fieldname), "unavailable") = 0 Then
                            enterprisefieldcount = enterprisefieldcount + 1
                            ' At most 1000 fields are recorded, in slots 0 to 999; the count is
                            ' raised before this test, so it reads 1000 when the stop is taken.
                            If enterprisefieldcount > 999 Then
                                Exit For
                            End If
                            FormGetEnterpriseFieldsStatusx.tbNumberOfDefinedFields.Text = CStr(enterprisefieldcount)
                            FormGetEnterpriseFieldsStatusx.cbFieldName.Items.Add(fieldname)
                            ' The type is guessed from the name, and the first word found wins:
                            ' "cost" is tested before "flag", "duration" and "date". So "Baseline
                            ' Cost Date" becomes Cost and "Flag Duration" becomes Flag, while any
                            ' other name stays Text.
                            enterprisefieldtype(enterprisefieldcount) = "Text"
                            If InStr(LCase(fieldname), "cost") <> 0 Then
                                enterprisefieldtype(enterprisefieldcount) = "Cost"
                            ElseIf InStr(LCase(fieldname), "flag") <> 0 Then
                                enterprisefieldtype(enterprisefieldcount) = "Flag"
                            ElseIf InStr(LCase(fieldname), "duration") <> 0 Then
                                enterprisefieldtype(enterprisefieldcount) = "Duration"
                            ElseIf InStr(LCase(fieldname), "date") <> 0 Then
                                enterprisefieldtype(enterprisefieldcount) = "Date"
                            End If
                            enterprisefields(enterprisefieldcount) = fieldname
                            enterprisecontants(enterprisefieldcount) = n
                            unusedfieldcount = 0
                        Else
                            unusedfieldcount = unusedfieldcount + 1
                        End If
                    End If
                Catch ex As System.Exception
                    Logerrormessage("2", "GetServerCustomEnterpriseTaskFields field count: " & CStr(enterprisefieldcount))
                End Try
            Next n
        End If

        Try
            FormGetEnterpriseFieldsStatusx.tbNumberOfDefinedFields.Text = "Done"
            ' For count 2 with names A, B and C, the loop writes "A,B,C," and the line after it
            ' appends the last name again, giving "A,B,C,C". Constants follow the same pattern,
            ' while types are joined with no separator, for example "TextTextTextText".
            If enterprisefieldcount > 0 Then
                For i = 0 To enterprisefieldcount
                    fieldlist = fieldlist & enterprisefields(i) & ","
                    constantlist = constantlist & CStr(enterprisecontants(i)) & ","
                    typelist = typelist & enterprisefieldtype(i)
                Next i
                fieldlist = fieldlist & enterprisefields(enterprisefieldcount)
                constantlist = constantlist & CStr(enterprisecontants(enterprisefieldcount))
                typelist = typelist & enterprisefieldtype(enterprisefieldcount)
            ElseIf enterprisefieldcount = 0 Then
                fieldlist = enterprisefields(0)
            End If

            Saveregistrysetting("EnterpriseFieldList", fieldlist)
            Saveregistrysetting("enterprisefieldtypes", typelist)
            Saveregistrysetting("EnterpriseFieldConstants", constantlist)
            ' The saved count is the last index, so one field saves "0" and no field saves "-1".
            Saveregistrysetting("EnterpriseFieldsCount", CStr(enterprisefieldcount))
            Saveregistrysetting("iEnterprisefieldsloaded", "1")
        Catch ex As System.Exception
            Logerrormessage("3", "GetServerCustomEnterpriseTaskFields field count: " & CStr(enterprisefieldcount))
        End Try
    End Sub

    ''' <summary>
    ''' Sorts the combined lists into per-type name and constant arrays by a case-insensitive type
    ''' match, filling each from slot 1; types other than the six cases are skipped. Nothing is
    ''' sorted when enterprisefieldcount is 0 or -1, so a single field in slot 0 gets no per-type
    ''' entry. The server scan never assigns "Number", so fields typed by that scan leave the number
    ''' arrays empty.
    ''' </summary>
    Public Sub Buildenterprisefieldtypelists()
        fnname = "buildenterprisefieldtypelists"
        Logthis("1", "buildenterprisefieldtypelists")

        nEnterpriseCostFields = 0
        nEnterpriseTextFields = 0
        nEnterpriseDateFields = 0
        nEnterpriseFlagFields = 0
        nEnterpriseNumberFields = 0
        nEnterpriseDurationFields = 0

        If enterprisefieldcount > 0 Then
            Dim i As Integer
            Dim fieldtype As String
            For i = 0 To enterprisefieldcount
                fieldtype = LCase(enterprisefieldtype(i))
                Select Case fieldtype
                    Case "cost"
                        nEnterpriseCostFields = nEnterpriseCostFields + 1
                        EnterpriseCostFieldConstants(nEnterpriseCostFields) = enterprisecontants(i)
                        EnterpriseCostFieldNames(nEnterpriseCostFields) = enterprisefields(i)
                    Case "text"
                        nEnterpriseTextFields = nEnterpriseTextFields + 1
                        EnterpriseTextFieldConstants(nEnterpriseTextFields) = enterprisecontants(i)
                        EnterpriseTextFieldNames(nEnterpriseTextFields) = enterprisefields(i)
                    Case "date"
                        nEnterpriseDateFields = nEnterpriseDateFields + 1
                        EnterpriseDateFieldConstants(nEnterpriseDateFields) = enterprisecontants(i)
                        EnterpriseDateFieldNames(nEnterpriseDateFields) = enterprisefields(i)
                    Case "flag"
                        nEnterpriseFlagFields = nEnterpriseFlagFields + 1
                        EnterpriseFlagFieldConstants(nEnterpriseFlagFields) = enterprisecontants(i)
                        EnterpriseFlagFieldNames(nEnterpriseFlagFields) = enterprisefields(i)
                    Case "number"
                        nEnterpriseNumberFields = nEnterpriseNumberFields + 1
                        EnterpriseNumberFieldConstants(nEnterpriseNumberFields) = enterprisecontants(i)
                        EnterpriseNumberFieldNames(nEnterpriseNumberFields) = enterprisefields(i)
                    Case "duration"
                        nEnterpriseDurationFields = nEnterpriseDurationFields + 1
                        EnterpriseDurationFieldConstants(nEnterpriseDurationFields) = enterprisecontants(i)
                        EnterpriseDurationFieldNames(nEnterpriseDurationFields) = enterprisefields(i)
                End Select
            Next i
        End If
    End Sub

    Public MSProjectFileName As String
    Public nProjectTaskCount As Integer
    ''' <summary>
    ''' FieldArrayList is read by Setfields at indexes 0 to 900, and DateArrayList by
    ''' Isavaliddatefield at indexes 1 to 88.
    ''' </summary>
    Public FieldArrayList, DateArrayList As ArrayList
    Public iOptionalSymbology As Integer

    Public bNumFieldsInitialized As Boolean
    Public enterprisefieldsonlist As Boolean
    Public bCustom1Initialized As Boolean
    Public bShowCodedNextControl As Boolean
    Public bShowFinalOptionsOptionalControls As Boolean
    '''''''''''''''''''''
    Public bShowColorCriticalRedControl As Boolean
    Public bShowDependenciesControl As Boolean
    Public bShowShadeSymbolsAndBarsControl As Boolean
    Public bShowShadeTaskLinesControl As Boolean
    Public bShowDateLineControl As Boolean
    Public bShowStatusLineControl As Boolean
    Public bShowSummaryBarControls As Boolean
    Public bShowStartTextControl1 As Boolean
    Public bShowFinishTextControl1 As Boolean
    Public bShowStartNoteControl As Boolean
    Public bShowFinishNoteControl As Boolean
    Public bShowStartTextControl2 As Boolean
    Public bShowStartTextControl3 As Boolean
    Public bShowFinishTextControl2 As Boolean
    Public bShowFinishTextControl3 As Boolean
    Public bIncludeToolboxColors As Boolean
    Public bLeaveOutGridlines As Boolean
    Public bNeedtoShowPreview As Boolean

    Public bFrmCodedSelct2Initialized As Boolean
    ''' <summary>
    ''' clearforms does not reset this flag.
    ''' </summary>
    Public bCodedSelect2Initialized As Boolean

    Public nCustomTemplates As Integer

    ''' <summary>
    ''' clearforms resets most Initialized flags in this group; bDatagraphsInitialized,
    ''' bMainWindowInitialized, bCodedSummaryInitialized and bDynamicRollupInitialized keep their
    ''' values through it.
    ''' </summary>
    Public bFormWizardChartTitleInitialized As Boolean
    Public bFormWizardChartTextInitialized As Boolean
    Public bDatagraphsInitialized As Boolean
    Public bMainWindowInitialized As Boolean
    Public bChooseColumnsInitialized As Boolean
    Public bCustomOptionsInitialized As Boolean
    Public bFinalOptionsInitialized As Boolean
    Public bStopsInitialized As Boolean
    Public bFinalOptions2Initialized As Boolean
    Public bDataGraph2Initialized As Boolean
    Public bChooseSymbologyInitialized As Boolean
    Public bCodedSummaryInitialized As Boolean
    Public bDataGraphInitialized As Boolean
    Public bSymbologyOptionsInitialized As Boolean
    Public bDynamicRollupInitialized As Boolean
    Public bRefreshScreenInitialized As Boolean
    Public bCodedSymbolsInitialized As Boolean
    Public bChartTypesInitialized As Boolean
    Public bOptionalSymbologyInitialized As Boolean
    Public bCodedOptionsSelectInitialized As Boolean
    Public bCodedOptionsInitialized As Boolean

    Public bformatshowlegend As Boolean
    Public iSetBestFit As Integer

    Public customtemplatestring As String
    Public customptemplatename As String
    Public customtemplatex() As String 'what used to be called file1X

    Public Dg1overlay As Integer

    Public graphcum3 As Integer
    Public graphcum1 As Integer
    Public graphcum2 As Integer
    Public graphcum4 As Integer
    Public graphcum5 As Integer
    Public graphcum6 As Integer

    Public Graph1Type As String
    Public Graph2Type As String
    Public HelpTopicName As String
    Public helpfilename As String
    Public iOverrideTitle As Integer
    Public iShowBaseline As Integer
    Public iAddProjectSummaryBars As Integer
    Public iGradientShading As Integer
    Public iAlternatingShading As Integer
    Public iShowLegend As Integer
    Public isDateSensitive As Integer
    Public isBaselineOn As Integer
    Public icriticaltasksRed As Integer
    Public LinesPerPage As Integer
    Public majortypestring As String
    Public minorstring As String
    Public maxsymbologychoices As Integer
    Public nextrightcolumn As Integer
    Public numberfieldlist As ArrayList
    Public Milesxpos As Integer
    Public Milesypos As Integer
    Public numberofvaluesetsonDataGraph1 As Integer
    Public numberofvaluesetsonDataGraph2 As Integer
    Public ptemplatename As String
    Public papersizestring As String
    Public pagesizex As Double
    Public pagesizey As Double
    Public pagedimensions As String
    Public refreshnotes As Integer
    Public iReduceRows As Integer
    Public shadingtype As Integer
    Public standardtemplatesfolder As String
    Public sysfolder As String
    Public spibarstring As String
    Public spibartype As String
    Public ShowAllTasks As Integer
    Public showdg1 As Integer
    Public showdg2 As Integer
    Public setdateheadings As Integer
    Public scattersyms As Integer
    Public scattertext As String
    Public StartDateRange As String
    Public ScheduleStopLightColumn As Integer
    Public StartSymbolTextLine1 As String
    Public StartSymbolTextLine2 As String
    Public StartSymbolTextLine3 As String
    Public FinishSymbolTextLine1 As String
    Public FinishSymbolTextLine2 As String
    Public FinishSymbolTextLine3 As String
    Public StartSymbolNoteField As String
    Public FinishSymbolNoteField As String
    Public StartSymbolNoteString As String
    Public FinishSymbolNoteString As String
    Public stoplight4 As Integer
    Public stoplight2 As Integer
    Public stoplight1 As Integer
    Public stoplight3 As Integer
    Public stoplight5 As Integer
    Public stoplighttitle As String
    Public ShowDependencies As Integer
    Public SelectionFlag As String
    Public shadetaskrowpercent As Integer
    Public ShowUniqueIDOnsummary2 As Integer
    Public SuppressShading As Integer
    Public DefaultThemeShading As Integer
    Public hidegridlines As Integer
    Public Stoplighttype As String
    Public stoplightnumberfieldA As String
    Public stoplightdatefieldA As String
    Public stoplightdatefieldB As String
    Public stoplightnumberfieldB As String
    Public title1override As String
    Public title2override As String
    Public title3override As String
    Public templatefilename As String
    Public taskshadingtype As Integer
    ''' <summary>
    ''' Getsymbolandconnectorbitmapnames compares this case-insensitively with "refresh".
    ''' </summary>
    Public ProjectInterfaceType As String
    Public UseMatchingColors As Integer
    Public useroutlinelevel As Integer
    Public valuesetalignment As String
    Public WhichSymbologyToolbox As Integer
    Public whichdatagraphontop As Integer
    Public wizardpath As String
    Public WhichMain As String
    Public WizardSymbologyType As String
    Public iScatterSymbolsonPresentationTimeline As Integer

End Module
