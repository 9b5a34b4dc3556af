' Loads, edits and saves the optional Gantt symbology settings: per-slot text, field names, symbol
' and connector indexes, bar-visibility flags, a mode flag and a status-field choice. All of these
' live in shared MPCWizMain arrays and are persisted through the CommonFunctions1 registry
' helpers. The Load handler clears bOptionalSymbologyInitialized, reads every value from the
' registry into the arrays, copies them into the controls, and then sets the flag so the guarded
' checkbox handlers start writing user changes back. Saveoptionalsymbology runs the reverse path,
' from controls to arrays to registry. The finish handler calls it before fixing the symbol and
' connector indexes and handing off to the shared finish routine.
Option Strict Off
Option Explicit On

Partial Public Class FormOptionalSymbology
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The value 15 (&amp;HF) is the HTML Help command that opens a topic by numeric context id.
    ''' The Load handler also reuses it as the upper limit for connector indexes, so any stored
    ''' connector above 15 becomes 15.
    ''' </summary>
    Const HH_HELP_CONTEXT As Integer = &HF
    Public BSymbologyFieldsLoaded As Boolean

    ''' <summary>
    ''' Binds to the ANSI entry point of the HTML Help control. With HH_HELP_CONTEXT as uCommand,
    ''' dwData carries the context id of the topic to open in pszFile.
    ''' </summary>
    Private Declare Function HtmlHelp Lib "HHCtrl.ocx" Alias "HtmlHelpA" (ByVal hWndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer

    ''' <summary>
    ''' Copies the current control values into the shared arrays, then writes them and the other
    ''' symbology values to the registry through Saveregistrysetting. Any caller that later changes
    ''' these arrays in memory must call this first if the registry is to keep the form's values
    ''' rather than the later ones.
    ''' </summary>
    Public Sub Saveoptionalsymbology()
        'Save settings to the registry
        'SAVE THEM ALL -even if not used yet for komplete backward campatibility
        Dim x As Integer
        ' Each text passes through FixedUpText before storage, so the arrays and the registry hold
        ' the adjusted form rather than the raw combo text. Only text slots 1 to 8 are refreshed
        ' here; slots 9 and 10 keep whatever the Load handler read.
        MPCWizMain.ganttoptionalSymbolText(1) = CommonFunctions1.FixedUpText(CBganttoptionalSymbolText1.Text)
        MPCWizMain.ganttoptionalSymbolText(2) = CommonFunctions1.FixedUpText(CBganttoptionalSymbolText2.Text)
        MPCWizMain.ganttoptionalSymbolText(3) = CommonFunctions1.FixedUpText(CBganttoptionalSymbolText3.Text)
        MPCWizMain.ganttoptionalSymbolText(4) = CommonFunctions1.FixedUpText(CBganttoptionalSymbolText4.Text)
        MPCWizMain.ganttoptionalSymbolText(5) = CommonFunctions1.FixedUpText(CBganttoptionalSymbolText5.Text)
        MPCWizMain.ganttoptionalSymbolText(6) = CommonFunctions1.FixedUpText(CBganttoptionalSymbolText6.Text)
        MPCWizMain.ganttoptionalSymbolText(7) = CommonFunctions1.FixedUpText(CBganttoptionalSymbolText7.Text)
        MPCWizMain.ganttoptionalSymbolText(8) = CommonFunctions1.FixedUpText(CBganttoptionalSymbolText8.Text)

        MPCWizMain.ganttoptionalsymbolsField(1) = CommonFunctions1.FixedUpText(CBGanttOptionalSymbolsField1.Text)
        MPCWizMain.ganttoptionalsymbolsField(2) = CommonFunctions1.FixedUpText(CBGanttOptionalSymbolsField2.Text)
        MPCWizMain.ganttoptionalsymbolsField(3) = CommonFunctions1.FixedUpText(CBGanttOptionalSymbolsField3.Text)
        MPCWizMain.ganttoptionalsymbolsField(4) = CommonFunctions1.FixedUpText(CBGanttOptionalSymbolsField4.Text)
        MPCWizMain.ganttoptionalsymbolsField(5) = CommonFunctions1.FixedUpText(CBGanttOptionalSymbolsField5.Text)
        MPCWizMain.ganttoptionalsymbolsField(6) = CommonFunctions1.FixedUpText(CBGanttOptionalSymbolsField6.Text)
        MPCWizMain.ganttoptionalsymbolsField(7) = CommonFunctions1.FixedUpText(CBGanttOptionalSymbolsField7.Text)
        MPCWizMain.ganttoptionalsymbolsField(8) = CommonFunctions1.FixedUpText(CBGanttOptionalSymbolsField8.Text)
        ' Slot 9 of the field array is filled from the date status combo, the same text that goes
        ' into ganttoptionalsymbolsdatestatusfield below, so two registry keys end up holding that
        ' value.
        MPCWizMain.ganttoptionalsymbolsField(9) = CommonFunctions1.FixedUpText(CBGanttDateStatusField.Text)

        MPCWizMain.ganttoptionalsymbolsdatestatusfield = CommonFunctions1.FixedUpText(CBGanttDateStatusField.Text)
        MPCWizMain.ganttoptionalsymbolsnumericstatusfield = CommonFunctions1.FixedUpText(CBPercentCompleteField.Text)

        ' A checkbox maps to 1 when Checked and to 0 in any other state. Only bars 1 to 4 have
        ' checkboxes, so entry 5 keeps its loaded value.
        If CHKGanttShowOptionalBar1.CheckState = System.Windows.Forms.CheckState.Checked Then
            MPCWizMain.GanttShowOptionalBar(1) = 1
        Else
            MPCWizMain.GanttShowOptionalBar(1) = 0
        End If

        If CHKGanttShowOptionalBar2.CheckState = System.Windows.Forms.CheckState.Checked Then
            MPCWizMain.GanttShowOptionalBar(2) = 1
        Else
            MPCWizMain.GanttShowOptionalBar(2) = 0
        End If

        If CHKGanttShowOptionalBar3.CheckState = System.Windows.Forms.CheckState.Checked Then
            MPCWizMain.GanttShowOptionalBar(3) = 1
        Else
            MPCWizMain.GanttShowOptionalBar(3) = 0
        End If

        If CHKGanttShowOptionalBar4.CheckState = System.Windows.Forms.CheckState.Checked Then
            MPCWizMain.GanttShowOptionalBar(4) = 1
        Else
            MPCWizMain.GanttShowOptionalBar(4) = 0
        End If


        ' Key names are built by appending the slot number; for x = 3 the key is
        ' GanttOptionalSymbolsField3. The Load handler's loop reads the same names back, so
        ' renaming a key on only one side breaks the round trip. Symbol types are not edited on
        ' this form, so they are saved exactly as they were loaded and clamped.
        For x = 1 To 10
            CommonFunctions1.tempstring = "ganttoptionalSymbolText" & x
            CommonFunctions1.Saveregistrysetting(CommonFunctions1.tempstring, MPCWizMain.ganttoptionalSymbolText(x))
            CommonFunctions1.tempstring = "GanttOptionalSymbolsType" & x
            ' The type is stored as text through CStr and turned back into an integer by
            ' Getregistrysettinginteger on load.
            CommonFunctions1.Saveregistrysetting(CommonFunctions1.tempstring, CStr(MPCWizMain.ganttoptionalsymbolstype(x)))
            CommonFunctions1.tempstring = "GanttOptionalSymbolsField" & x
            CommonFunctions1.Saveregistrysetting(CommonFunctions1.tempstring, MPCWizMain.ganttoptionalsymbolsField(x))
        Next x

        CommonFunctions1.Saveregistrysetting("ganttoptionalsymbolsdatestatusfield", MPCWizMain.ganttoptionalsymbolsdatestatusfield)
        CommonFunctions1.Saveregistrysetting("ganttoptionalsymbolsnumericstatusfield", MPCWizMain.ganttoptionalsymbolsnumericstatusfield)

        'not really needed, but just in case!
        For x = 1 To 5
            ' Entry 5 has no checkbox but is still written, so its loaded value survives a
            ' save-and-load cycle.
            CommonFunctions1.tempstring = "GanttShowOptionalBar" & x
            CommonFunctions1.Saveregistrysetting(CommonFunctions1.tempstring, CStr(MPCWizMain.GanttShowOptionalBar(x)))
        Next x

        ' The mode flag is saved as the radio-button handler last set it: 2 for this symbology
        ' only, 1 otherwise, or the loaded value if that handler has not run.
        CommonFunctions1.Saveregistrysetting("optionalsymbology", CStr(MPCWizMain.iOptionalSymbology))

    End Sub


    ''' <summary>
    ''' Rebuilds the form from stored settings. The initialized flag is cleared first, so the
    ''' guarded handlers ignore the CheckState changes made below and do not write half-loaded
    ''' values into the shared arrays. The flag is set again only as the last step.
    ''' </summary>
    Private Sub OptionalSymbology_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        MPCWizMain.bOptionalSymbologyInitialized = False

        Dim x As Integer
        Dim yy As Integer
        Dim symbolheight As Integer
        Dim countindex As Integer
        Dim xx As Integer

        ' A missing key yields 0. Any value other than 2 is treated like 1 when the radio button
        ' and labels are chosen below.
        MPCWizMain.iOptionalSymbology = CommonFunctions1.Getregistrysettinginteger("optionalsymbology", "0")

        MPCWizFns.MoveTheForm(Me)

        ' The preview picture height is passed on before any preview is drawn. The previews below
        ' read SymbolBitmapNames and ConnectorBitmapNames, so keep this call ahead of them.
        symbolheight = PICGanttOptionalSymbols1Type.Height

        MPCWizMain.Getsymbolandconnectorbitmapnames(symbolheight)

        For yy = 16 To 27
        Next yy

        ' Each enterprise date field name, indexes 1 through nEnterpriseDateFields, is appended to
        ' each of the eight field combos. With a count of zero the lists stay as designed.
        If MPCWizMain.nEnterpriseDateFields > 0 Then

            For countindex = 1 To MPCWizMain.nEnterpriseDateFields
                CBGanttOptionalSymbolsField1.Items.Add(MPCWizMain.EnterpriseDateFieldNames(countindex))
                CBGanttOptionalSymbolsField2.Items.Add(MPCWizMain.EnterpriseDateFieldNames(countindex))
                CBGanttOptionalSymbolsField3.Items.Add(MPCWizMain.EnterpriseDateFieldNames(countindex))
                CBGanttOptionalSymbolsField4.Items.Add(MPCWizMain.EnterpriseDateFieldNames(countindex))
                CBGanttOptionalSymbolsField5.Items.Add(MPCWizMain.EnterpriseDateFieldNames(countindex))
                CBGanttOptionalSymbolsField6.Items.Add(MPCWizMain.EnterpriseDateFieldNames(countindex))
                CBGanttOptionalSymbolsField7.Items.Add(MPCWizMain.EnterpriseDateFieldNames(countindex))
                CBGanttOptionalSymbolsField8.Items.Add(MPCWizMain.EnterpriseDateFieldNames(countindex))
            Next countindex

        End If

        ' A value of 2 selects "this symbology only" and labels sets 1 and 2 as normal and
        ' baseline; any other value selects the option-and-normal button with all four sets
        ' labelled as comment symbols. Setting Checked here can raise
        ' RBShowThisSymbologyOnly_CheckedChanged, which has no initialized guard. When WhichMain
        ' is wizard, its side effects on the wizard symbology options form therefore also run
        ' during load.
        If MPCWizMain.iOptionalSymbology = 2 Then
            LabelSet1.Text = "Normal symbols"
            LabelSet2.Text = "Baseline symbols"
            LabelSet3.Text = "Comment symbols"
            LabelSet4.Text = "Comment symbols"
            RBShowThisSymbologyOnly.Checked = True
        Else
            LabelSet1.Text = "Comment symbols"
            LabelSet2.Text = "Comment symbols"
            LabelSet3.Text = "Comment symbols"
            LabelSet4.Text = "Comment symbols"
            RBShowOptionAndNormal.Checked = True
        End If

        ' The defaults are "none" for texts and fields and 1 for types, so a first run without
        ' saved keys still fills every slot from 1 to 10.
        For x = 1 To 10
            CommonFunctions1.tempstring = "ganttoptionalSymbolText" & x
            MPCWizMain.ganttoptionalSymbolText(x) = CommonFunctions1.Getregistrysetting(CommonFunctions1.tempstring, "none")

            CommonFunctions1.tempstring = "GanttOptionalSymbolsType" & x
            MPCWizMain.ganttoptionalsymbolstype(x) = CommonFunctions1.Getregistrysettinginteger(CommonFunctions1.tempstring, "1")

            CommonFunctions1.tempstring = "GanttOptionalSymbolsField" & x
            MPCWizMain.ganttoptionalsymbolsField(x) = CommonFunctions1.Getregistrysetting(CommonFunctions1.tempstring, "none")

        Next x

        MPCWizMain.ganttoptionalsymbolsdatestatusfield = CommonFunctions1.Getregistrysetting("ganttoptionalsymbolsdatestatusfield", "none")
        MPCWizMain.ganttoptionalsymbolsnumericstatusfield = CommonFunctions1.Getregistrysetting("ganttoptionalsymbolsnumericstatusfield", "none")

        ' A missing bar key defaults to 1, so on a first run every bar checkbox ends up checked.
        For x = 1 To 5
            CommonFunctions1.tempstring = "GanttShowOptionalBar" & x
            MPCWizMain.GanttShowOptionalBar(x) = CommonFunctions1.Getregistrysettinginteger(CommonFunctions1.tempstring, "1")
        Next x


        CBganttoptionalSymbolText1.Text = MPCWizMain.ganttoptionalSymbolText(1)
        CBganttoptionalSymbolText2.Text = MPCWizMain.ganttoptionalSymbolText(2)
        CBganttoptionalSymbolText3.Text = MPCWizMain.ganttoptionalSymbolText(3)
        CBganttoptionalSymbolText4.Text = MPCWizMain.ganttoptionalSymbolText(4)
        CBganttoptionalSymbolText5.Text = MPCWizMain.ganttoptionalSymbolText(5)
        CBganttoptionalSymbolText6.Text = MPCWizMain.ganttoptionalSymbolText(6)
        CBganttoptionalSymbolText7.Text = MPCWizMain.ganttoptionalSymbolText(7)
        CBganttoptionalSymbolText8.Text = MPCWizMain.ganttoptionalSymbolText(8)

        ' Any symbol type outside 1 to 31 is replaced by 10; a stored 0 or 40 becomes 10, while 5
        ' is kept. Slot 11 is checked as well, although the registry loop above reads only slots 1
        ' to 10.
        For xx = 1 To 11
            If MPCWizMain.ganttoptionalsymbolstype(xx) < 1 Then
                MPCWizMain.ganttoptionalsymbolstype(xx) = 10
            End If
            If MPCWizMain.ganttoptionalsymbolstype(xx) > 31 Then
                MPCWizMain.ganttoptionalsymbolstype(xx) = 10
            End If
        Next xx

        ' Connector indexes above 15 are lowered to 15, so 20 becomes 15. Values at the low end
        ' are not checked.
        For xx = 1 To 5
            If MPCWizMain.ganttoptionalconnector(xx) > HH_HELP_CONTEXT Then
                MPCWizMain.ganttoptionalconnector(xx) = HH_HELP_CONTEXT
            End If
        Next xx

        ' The previews use the fixed symbol indexes 19 to 26 for slots 1 to 8. These are the same
        ' values the finish handler writes into ganttoptionalsymbolstype, not the types just
        ' loaded.
        ShowThePicture(PICGanttOptionalSymbols1Type, 19)
        ShowThePicture(PICGanttOptionalSymbols2Type, 20)
        ShowThePicture(PICGanttOptionalSymbols3Type, 21)
        ShowThePicture(PICGanttOptionalSymbols4Type, 22)
        ShowThePicture(PICGanttOptionalSymbols5Type, 23)
        ShowThePicture(PICGanttOptionalSymbols6Type, 24)
        ShowThePicture(PICGanttOptionalSymbols7Type, 25)
        ShowThePicture(PICGanttOptionalSymbols8Type, 26)


        ' A checkbox is set to Checked only when its flag is 1; a 0 leaves it in its designer
        ' state. Because the initialized flag is still False, the bar handlers return at once and
        ' the arrays are not touched.
        If MPCWizMain.GanttShowOptionalBar(1) = 1 Then
            CHKGanttShowOptionalBar1.CheckState = System.Windows.Forms.CheckState.Checked
        End If

        If MPCWizMain.GanttShowOptionalBar(2) = 1 Then
            CHKGanttShowOptionalBar2.CheckState = System.Windows.Forms.CheckState.Checked
        End If

        If MPCWizMain.GanttShowOptionalBar(3) = 1 Then
            CHKGanttShowOptionalBar3.CheckState = System.Windows.Forms.CheckState.Checked
        End If

        If MPCWizMain.GanttShowOptionalBar(4) = 1 Then
            CHKGanttShowOptionalBar4.CheckState = System.Windows.Forms.CheckState.Checked
        End If

        ' The connector previews use the fixed indexes 10 to 13, matching what the finish handler
        ' stores in ganttoptionalconnector.
        ShowTheconnectorPicture(PICganttoptionalconnector1, 10)
        ShowTheconnectorPicture(PICganttoptionalconnector2, 11)
        ShowTheconnectorPicture(PICganttoptionalconnector3, 12)
        ShowTheconnectorPicture(PICganttoptionalconnector4, 13)

        CBGanttOptionalSymbolsField1.Text = MPCWizMain.ganttoptionalsymbolsField(1)
        CBGanttOptionalSymbolsField2.Text = MPCWizMain.ganttoptionalsymbolsField(2)
        CBGanttOptionalSymbolsField3.Text = MPCWizMain.ganttoptionalsymbolsField(3)
        CBGanttOptionalSymbolsField4.Text = MPCWizMain.ganttoptionalsymbolsField(4)
        CBGanttOptionalSymbolsField5.Text = MPCWizMain.ganttoptionalsymbolsField(5)
        CBGanttOptionalSymbolsField6.Text = MPCWizMain.ganttoptionalsymbolsField(6)
        CBGanttOptionalSymbolsField7.Text = MPCWizMain.ganttoptionalsymbolsField(7)
        CBGanttOptionalSymbolsField8.Text = MPCWizMain.ganttoptionalsymbolsField(8)

        CBGanttDateStatusField.Text = MPCWizMain.ganttoptionalsymbolsdatestatusfield
        CBPercentCompleteField.Text = MPCWizMain.ganttoptionalsymbolsnumericstatusfield

        ' A date status field of "none" selects number mode, and anything else selects date mode.
        ' Checking one box makes its handler uncheck the other, so only one mode ends up active.
        If MPCWizMain.ganttoptionalsymbolsdatestatusfield = "none" Then
            CHKNumberfieldforstatus.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            CHKDateFieldForStatus.CheckState = System.Windows.Forms.CheckState.Checked
        End If
        MPCWizMain.bOptionalSymbologyInitialized = True

    End Sub

    ''' <summary>
    ''' Once loading is done, keeps GanttShowOptionalBar(1) in step with the checkbox, using the
    ''' same 1/0 mapping as Saveoptionalsymbology. The handlers for bars 2 to 4 follow the same
    ''' pattern.
    ''' </summary>
    Private Sub CHKGanttShowOptionalBar1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CHKGanttShowOptionalBar1.CheckStateChanged
        If MPCWizMain.bOptionalSymbologyInitialized = False Then Exit Sub
        If CHKGanttShowOptionalBar1.CheckState = System.Windows.Forms.CheckState.Checked Then
            MPCWizMain.GanttShowOptionalBar(1) = 1
        Else
            MPCWizMain.GanttShowOptionalBar(1) = 0
        End If

    End Sub
    Private Sub CHKGanttShowOptionalBar2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CHKGanttShowOptionalBar2.CheckStateChanged
        If MPCWizMain.bOptionalSymbologyInitialized = False Then Exit Sub
        If CHKGanttShowOptionalBar2.CheckState = System.Windows.Forms.CheckState.Checked Then
            MPCWizMain.GanttShowOptionalBar(2) = 1
        Else
            MPCWizMain.GanttShowOptionalBar(2) = 0
        End If
    End Sub


    ''' <summary>
    ''' This handler uses CheckedChanged rather than CheckStateChanged. On a two-state checkbox both
    ''' events fire on each toggle, so the result matches the handlers for bars 1 and 2.
    ''' </summary>
    Private Sub CHKGanttShowOptionalBar3_CheckedChanged(sender As Object, e As EventArgs) Handles CHKGanttShowOptionalBar3.CheckedChanged
        If MPCWizMain.bOptionalSymbologyInitialized = False Then Exit Sub
        If CHKGanttShowOptionalBar3.CheckState = System.Windows.Forms.CheckState.Checked Then
            MPCWizMain.GanttShowOptionalBar(3) = 1
        Else
            MPCWizMain.GanttShowOptionalBar(3) = 0
        End If
    End Sub

    Private Sub CHKGanttShowOptionalBar4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHKGanttShowOptionalBar4.CheckedChanged
        If MPCWizMain.bOptionalSymbologyInitialized = False Then Exit Sub
        If CHKGanttShowOptionalBar4.CheckState = System.Windows.Forms.CheckState.Checked Then
            MPCWizMain.GanttShowOptionalBar(4) = 1
        Else
            MPCWizMain.GanttShowOptionalBar(4) = 0
        End If
    End Sub


    ''' <summary>
    ''' Opens help topic 15 in the file named by helpfilename, with this form as the owner window.
    ''' It does nothing until the form has finished loading.
    ''' </summary>
    Private Sub Helpbutton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If MPCWizMain.bOptionalSymbologyInitialized = False Then Exit Sub
        ' help button-specific is 15
        Call HtmlHelp(Me.Handle.ToInt32, MPCWizMain.helpfilename, HH_HELP_CONTEXT, CDbl(15))
    End Sub
    ''' <summary>
    ''' Loads the image file named at the given index of SymbolBitmapNames into the picture box.
    ''' Image.FromFile throws if the file is missing or is not a valid image, and it keeps the file
    ''' open for the life of the image.
    ''' </summary>
    Sub ShowThePicture(ByRef picturecontrolname As System.Windows.Forms.PictureBox, ByRef incoming As Integer)
        Dim catchforserise As Integer
        catchforserise = incoming
        picturecontrolname.Image = System.Drawing.Image.FromFile(MPCWizMain.SymbolBitmapNames(catchforserise))
    End Sub
    ''' <summary>
    ''' Works like ShowThePicture but indexes ConnectorBitmapNames. The ByRef index is copied to a
    ''' local and only read, so the caller's variable is not changed.
    ''' </summary>
    Sub ShowTheconnectorPicture(ByRef picturecontrolname As System.Windows.Forms.PictureBox, ByRef incoming As Integer)
        Dim catchforserise As Integer
        catchforserise = incoming
        picturecontrolname.Image = System.Drawing.Image.FromFile(MPCWizMain.ConnectorBitmapNames(catchforserise))
    End Sub


    ''' <summary>
    ''' When the option-and-normal button is checked, sets mode 1 and labels all four sets as
    ''' comment symbols. Otherwise it relabels sets 1 and 2 as normal and baseline without changing
    ''' the mode.
    ''' </summary>
    Private Sub ShowOptionAndNormal_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)

        If RBShowOptionAndNormal.Checked = True Then
            MPCWizMain.iOptionalSymbology = 1
            LabelSet1.Text = "Comment symbols"
            LabelSet2.Text = "Comment symbols"
            LabelSet3.Text = "Comment symbols"
            LabelSet4.Text = "Comment symbols"

        Else
            LabelSet1.Text = "Normal symbols"
            LabelSet2.Text = "Baseline symbols"
            LabelSet3.Text = "Comment symbols"
            LabelSet4.Text = "Comment symbols"

        End If
    End Sub

    ''' <summary>
    ''' Acts only when WhichMain is "wizard". Checking sets mode 2, clears and disables the
    ''' critical-tasks-red option on the wizard symbology options form, disables its dependencies
    ''' checkbox and zeroes icriticaltasksRed. Unchecking sets mode 1 and re-enables both options
    ''' but leaves icriticaltasksRed at 0.
    ''' </summary>
    Private Sub RBShowThisSymbologyOnly_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RBShowThisSymbologyOnly.CheckedChanged
        If MPCWizMain.WhichMain <> "wizard" Then Exit Sub
        If RBShowThisSymbologyOnly.Checked = True Then
            MPCWizMain.iOptionalSymbology = 2
            CommonFunctions1.FormWizardSymbologyOptionsx.CHKcriticaltasksRed.CheckState = System.Windows.Forms.CheckState.Unchecked
            CommonFunctions1.FormWizardSymbologyOptionsx.CHKcriticaltasksRed.Enabled = False
            CommonFunctions1.FormWizardSymbologyOptionsx.CHKganttshowdependencies.Enabled = False
            MPCWizMain.icriticaltasksRed = 0
            LabelSet1.Text = "Normal symbols"
            LabelSet2.Text = "Baseline symbols"
            LabelSet3.Text = "Comment symbols"
            LabelSet4.Text = "Comment symbols"
        Else
            MPCWizMain.iOptionalSymbology = 1
            CommonFunctions1.FormWizardSymbologyOptionsx.CHKcriticaltasksRed.Enabled = True
            CommonFunctions1.FormWizardSymbologyOptionsx.CHKganttshowdependencies.Enabled = True
            LabelSet1.Text = "Comment symbols"
            LabelSet2.Text = "Comment symbols"
            LabelSet3.Text = "Comment symbols"
            LabelSet4.Text = "Comment symbols"
        End If
        'Had to had this weird thing to get around problem the setting caused 1/28/2012
        Try
            ' After the enable states change, the dependencies checkbox is set again from
            ' ganttshowdependencies: 1 means checked, and any other value means unchecked. Any
            ' exception raised here is caught and ignored, so this step never stops the handler.
            If MPCWizMain.ganttshowdependencies = 1 Then
                CommonFunctions1.FormWizardSymbologyOptionsx.CHKganttshowdependencies.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                CommonFunctions1.FormWizardSymbologyOptionsx.CHKganttshowdependencies.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Checking the date box unchecks the number box and enables only the date combo. Unchecking it
    ''' disables the date combo and resets the texts to "none" and "% Complete". For example, when
    ''' the user checks the number box, that handler unchecks this one, this branch runs, and the
    ''' percent field becomes "% Complete".
    ''' </summary>
    Private Sub CHKDateFieldForStatus_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHKDateFieldForStatus.CheckedChanged
        If CHKDateFieldForStatus.CheckState = System.Windows.Forms.CheckState.Checked Then
            CHKNumberfieldforstatus.CheckState = System.Windows.Forms.CheckState.Unchecked
            CBGanttDateStatusField.Enabled = True
            CBPercentCompleteField.Enabled = False
        Else
            CBGanttDateStatusField.Enabled = False
            CBPercentCompleteField.Enabled = True
            CBGanttDateStatusField.Text = "none"
            CBPercentCompleteField.Text = "% Complete"
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the date handler. When the user checks the date box, that handler unchecks this one,
    ''' so this branch runs: it enables the date combo, disables the percent combo and sets its text
    ''' to "none", which Saveoptionalsymbology then stores as the numeric status field.
    ''' </summary>
    Private Sub CHKNumberfieldforstatus_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHKNumberfieldforstatus.CheckedChanged
        If CHKNumberfieldforstatus.CheckState = System.Windows.Forms.CheckState.Checked Then
            CBGanttDateStatusField.Enabled = False
            CBPercentCompleteField.Enabled = True
            CHKDateFieldForStatus.CheckState = System.Windows.Forms.CheckState.Unchecked
        Else
            CBGanttDateStatusField.Enabled = True
            CBPercentCompleteField.Enabled = False
            CBPercentCompleteField.Text = "none"
        End If


    End Sub

    Private Sub RBShowOptionAndNormal_CheckedChanged_1(sender As Object, e As EventArgs) Handles RBShowOptionAndNormal.CheckedChanged

    End Sub

    Private Sub PICGanttOptionalSymbols1Type_Click(sender As Object, e As EventArgs) Handles PICGanttOptionalSymbols1Type.Click

    End Sub

    ''' <summary>
    ''' Saves the settings, sets the fixed symbol and connector indexes and calls HandleFinish.
    ''' Unlike WIZFINISHBUTTON_Click, it skips the legend setup and does not hide the form.
    ''' </summary>
    Private Sub BTNFinish_Click(ByVal sender As Object, ByVal e As EventArgs)

        Saveoptionalsymbology()

        'options as of 9/22/2007 as problems with new symbols - revert
        'to those bitmpas. 
        MPCWizMain.ganttoptionalsymbolstype(1) = 19
        MPCWizMain.ganttoptionalsymbolstype(2) = 20
        MPCWizMain.ganttoptionalsymbolstype(3) = 21
        MPCWizMain.ganttoptionalsymbolstype(4) = 22
        MPCWizMain.ganttoptionalsymbolstype(5) = 23
        MPCWizMain.ganttoptionalsymbolstype(6) = 24
        MPCWizMain.ganttoptionalsymbolstype(7) = 25
        MPCWizMain.ganttoptionalsymbolstype(8) = 26

        MPCWizMain.ganttoptionalconnector(1) = 10
        MPCWizMain.ganttoptionalconnector(2) = 11
        MPCWizMain.ganttoptionalconnector(3) = 12
        MPCWizMain.ganttoptionalconnector(4) = 13

        CommonFunctions1.HandleFinish()

    End Sub
    ''' <summary>
    ''' Order matters here. Saveoptionalsymbology writes the symbol types as loaded; only afterwards
    ''' are types 1 to 8 set to 19 to 26 and connectors 1 to 4 set to 10 to 13. These fixed values
    ''' are therefore in memory for the legend setup and finish handling, but they are not what this
    ''' call saves to the registry.
    ''' </summary>
    Private Sub WIZFINISHBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZFINISHBUTTON.Click
        Saveoptionalsymbology()

        'options as of 9/22/2007 as problems with new symbols - revert
        'to those bitmpas. 
        MPCWizMain.ganttoptionalsymbolstype(1) = 19
        MPCWizMain.ganttoptionalsymbolstype(2) = 20
        MPCWizMain.ganttoptionalsymbolstype(3) = 21
        MPCWizMain.ganttoptionalsymbolstype(4) = 22
        MPCWizMain.ganttoptionalsymbolstype(5) = 23
        MPCWizMain.ganttoptionalsymbolstype(6) = 24
        MPCWizMain.ganttoptionalsymbolstype(7) = 25
        MPCWizMain.ganttoptionalsymbolstype(8) = 26

        MPCWizMain.ganttoptionalconnector(1) = 10
        MPCWizMain.ganttoptionalconnector(2) = 11
        MPCWizMain.ganttoptionalconnector(3) = 12
        MPCWizMain.ganttoptionalconnector(4) = 13

        CommonFunctions1.SetUpOptionalSymbologyLegend()

        ' The form is hidden rather than closed after the legend setup and before HandleFinish, so
        ' the instance and its control values remain.
        Me.Hide()
        CommonFunctions1.HandleFinish()
    End Sub


    ''' <summary>
    ''' Repositions the form through MoveTheForm each time it gets focus, the same call the Load
    ''' handler makes.
    ''' </summary>
    Private Sub FormOptionalSymbology_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        MPCWizFns.MoveTheForm(Me)
    End Sub

    Private Sub FormOptionalSymbology_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        ' Every move of the form is passed to formmoved.
        MPCWizFns.formmoved(Me)
    End Sub
End Class
