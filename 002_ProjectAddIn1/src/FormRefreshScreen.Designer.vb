<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRefreshScreen
    Inherits System.Windows.Forms.Form
#Region "Windows デザイナーで生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRefreshScreen))
        Me.WIZFINISHBUTTON = New System.Windows.Forms.Button()
        Me.WIZCANCELBUTTON = New System.Windows.Forms.Button()
        Me.WIZHELPBUTTON = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CHKMultifile = New System.Windows.Forms.CheckBox()
        Me.CHKReportTasksNotTagged = New System.Windows.Forms.CheckBox()
        Me.RBUpdateonlysymbolswithsymbolnotetags = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CHKRefreshOnlyVisible = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.CBFinishSymbolNote = New System.Windows.Forms.ComboBox()
        Me.CHKHighlightObsoleteMilestones = New System.Windows.Forms.CheckBox()
        Me.CBStartSymbolNote = New System.Windows.Forms.ComboBox()
        Me.CHKRefreshPC = New System.Windows.Forms.CheckBox()
        Me.RBUpdatesymbolnotesusingfieldsspecified = New System.Windows.Forms.RadioButton()
        Me.BTNCustomize = New System.Windows.Forms.Button()
        Me.CHKRefreshNotes = New System.Windows.Forms.CheckBox()
        Me.CHKSetIndividualPercentComplete = New System.Windows.Forms.CheckBox()
        Me.CHKReportMissingProjectTasks = New System.Windows.Forms.CheckBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.CHKRefreshAllColumns = New System.Windows.Forms.CheckBox()
        Me.CBPercentCompleteField = New System.Windows.Forms.ComboBox()
        Me.Constraintlabel3 = New System.Windows.Forms.Label()
        Me.Constraintlabel2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CHKupdatedependentsymbols = New System.Windows.Forms.CheckBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.CConstraintDateFieldDateField = New System.Windows.Forms.ComboBox()
        Me.CBFinishSymbolTextLine3 = New System.Windows.Forms.ComboBox()
        Me.ConstraintLabel1 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.CBConstraintType = New System.Windows.Forms.ComboBox()
        Me.CHKRefreshSymbolText = New System.Windows.Forms.CheckBox()
        Me.CBConstraintField = New System.Windows.Forms.ComboBox()
        Me.CBFinishSymbolTextLine2 = New System.Windows.Forms.ComboBox()
        Me.CHKIgnoreTimes = New System.Windows.Forms.CheckBox()
        Me.CHKHighlightchangeddates = New System.Windows.Forms.CheckBox()
        Me.CHKReportExceptions = New System.Windows.Forms.CheckBox()
        Me.RBUpdateonlysymbolswithSymbolTexttags = New System.Windows.Forms.RadioButton()
        Me.CHKResetDates = New System.Windows.Forms.CheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CHKAppendTasks = New System.Windows.Forms.CheckBox()
        Me.CBStartSymbolTextLine3 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.RBUpdatesymbolsusingfieldsspecified = New System.Windows.Forms.RadioButton()
        Me.CBRefreshwith = New System.Windows.Forms.ComboBox()
        Me.CBStartSymbolTextLine2 = New System.Windows.Forms.ComboBox()
        Me.Labelx = New System.Windows.Forms.Label()
        Me.CBStartSymbolTextLine1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CBFinishSymbolTextLine1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LeavescheduleOpen = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CHKHighlightInactive = New System.Windows.Forms.CheckBox()
        Me.CHKReportInactive = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'WIZFINISHBUTTON
        '
        Me.WIZFINISHBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZFINISHBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Italic)
        Me.WIZFINISHBUTTON.Location = New System.Drawing.Point(526, 581)
        Me.WIZFINISHBUTTON.Name = "WIZFINISHBUTTON"
        Me.WIZFINISHBUTTON.Size = New System.Drawing.Size(80, 29)
        Me.WIZFINISHBUTTON.TabIndex = 338
        Me.WIZFINISHBUTTON.Text = "refresh"
        Me.WIZFINISHBUTTON.UseVisualStyleBackColor = True
        '
        'WIZCANCELBUTTON
        '
        Me.WIZCANCELBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZCANCELBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Italic)
        Me.WIZCANCELBUTTON.Location = New System.Drawing.Point(272, 581)
        Me.WIZCANCELBUTTON.Name = "WIZCANCELBUTTON"
        Me.WIZCANCELBUTTON.Size = New System.Drawing.Size(79, 29)
        Me.WIZCANCELBUTTON.TabIndex = 337
        Me.WIZCANCELBUTTON.Text = "cancel"
        Me.WIZCANCELBUTTON.UseVisualStyleBackColor = True
        '
        'WIZHELPBUTTON
        '
        Me.WIZHELPBUTTON.FlatAppearance.BorderSize = 0
        Me.WIZHELPBUTTON.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WIZHELPBUTTON.Location = New System.Drawing.Point(41, 581)
        Me.WIZHELPBUTTON.Name = "WIZHELPBUTTON"
        Me.WIZHELPBUTTON.Size = New System.Drawing.Size(61, 29)
        Me.WIZHELPBUTTON.TabIndex = 336
        Me.WIZHELPBUTTON.Text = "help"
        Me.WIZHELPBUTTON.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label12.Location = New System.Drawing.Point(90, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(467, 26)
        Me.Label12.TabIndex = 335
        Me.Label12.Text = "Refresh a Milestones schedule from Microsoft Project"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CHKMultifile
        '
        Me.CHKMultifile.BackColor = System.Drawing.Color.Transparent
        Me.CHKMultifile.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKMultifile.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKMultifile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKMultifile.Location = New System.Drawing.Point(24, 78)
        Me.CHKMultifile.Name = "CHKMultifile"
        Me.CHKMultifile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKMultifile.Size = New System.Drawing.Size(252, 30)
        Me.CHKMultifile.TabIndex = 285
        Me.CHKMultifile.Text = "Schedule is tagged with file nicknames"
        Me.ToolTip1.SetToolTip(Me.CHKMultifile, "Check if using file nicknames (for multi-file refresh.)")
        Me.CHKMultifile.UseVisualStyleBackColor = False
        '
        'CHKReportTasksNotTagged
        '
        Me.CHKReportTasksNotTagged.BackColor = System.Drawing.Color.Transparent
        Me.CHKReportTasksNotTagged.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKReportTasksNotTagged.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKReportTasksNotTagged.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKReportTasksNotTagged.Location = New System.Drawing.Point(365, 430)
        Me.CHKReportTasksNotTagged.Name = "CHKReportTasksNotTagged"
        Me.CHKReportTasksNotTagged.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKReportTasksNotTagged.Size = New System.Drawing.Size(223, 19)
        Me.CHKReportTasksNotTagged.TabIndex = 330
        Me.CHKReportTasksNotTagged.Text = "Report untagged milestones "
        Me.ToolTip1.SetToolTip(Me.CHKReportTasksNotTagged, "Symbols in the Milestones schedule which do not have tags will be highlighted.")
        Me.CHKReportTasksNotTagged.UseVisualStyleBackColor = False
        '
        'RBUpdateonlysymbolswithsymbolnotetags
        '
        Me.RBUpdateonlysymbolswithsymbolnotetags.AutoSize = True
        Me.RBUpdateonlysymbolswithsymbolnotetags.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RBUpdateonlysymbolswithsymbolnotetags.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.RBUpdateonlysymbolswithsymbolnotetags.Location = New System.Drawing.Point(17, 53)
        Me.RBUpdateonlysymbolswithsymbolnotetags.Name = "RBUpdateonlysymbolswithsymbolnotetags"
        Me.RBUpdateonlysymbolswithsymbolnotetags.Size = New System.Drawing.Size(256, 19)
        Me.RBUpdateonlysymbolswithsymbolnotetags.TabIndex = 297
        Me.RBUpdateonlysymbolswithsymbolnotetags.TabStop = True
        Me.RBUpdateonlysymbolswithsymbolnotetags.Text = "Update only symbols with symbol note tags"
        Me.ToolTip1.SetToolTip(Me.RBUpdateonlysymbolswithsymbolnotetags, "Only refresh symbol notes for symbols which include symbol note field references." &
        "")
        Me.RBUpdateonlysymbolswithsymbolnotetags.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(380, 187)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(102, 20)
        Me.Label1.TabIndex = 287
        Me.Label1.Text = "% complete field:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(170, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(61, 17)
        Me.Label4.TabIndex = 324
        Me.Label4.Text = "Finish:"
        '
        'CHKRefreshOnlyVisible
        '
        Me.CHKRefreshOnlyVisible.BackColor = System.Drawing.Color.Transparent
        Me.CHKRefreshOnlyVisible.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKRefreshOnlyVisible.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKRefreshOnlyVisible.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKRefreshOnlyVisible.Location = New System.Drawing.Point(365, 450)
        Me.CHKRefreshOnlyVisible.Name = "CHKRefreshOnlyVisible"
        Me.CHKRefreshOnlyVisible.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKRefreshOnlyVisible.Size = New System.Drawing.Size(223, 19)
        Me.CHKRefreshOnlyVisible.TabIndex = 329
        Me.CHKRefreshOnlyVisible.Text = "Refresh only tasks visible in Project"
        Me.ToolTip1.SetToolTip(Me.CHKRefreshOnlyVisible, "Refreshes with tasks visible in Project only.")
        Me.CHKRefreshOnlyVisible.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(17, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(61, 17)
        Me.Label5.TabIndex = 322
        Me.Label5.Text = "Start:"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel9.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Panel9.Location = New System.Drawing.Point(346, 213)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(278, 1)
        Me.Panel9.TabIndex = 334
        '
        'CBFinishSymbolNote
        '
        Me.CBFinishSymbolNote.BackColor = System.Drawing.SystemColors.Window
        Me.CBFinishSymbolNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBFinishSymbolNote.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBFinishSymbolNote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBFinishSymbolNote.Location = New System.Drawing.Point(170, 126)
        Me.CBFinishSymbolNote.Name = "CBFinishSymbolNote"
        Me.CBFinishSymbolNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBFinishSymbolNote.Size = New System.Drawing.Size(131, 21)
        Me.CBFinishSymbolNote.TabIndex = 300
        Me.CBFinishSymbolNote.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBFinishSymbolNote, "Project field used to update  notes for symbols tagged as finish.")
        '
        'CHKHighlightObsoleteMilestones
        '
        Me.CHKHighlightObsoleteMilestones.BackColor = System.Drawing.Color.Transparent
        Me.CHKHighlightObsoleteMilestones.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKHighlightObsoleteMilestones.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKHighlightObsoleteMilestones.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKHighlightObsoleteMilestones.Location = New System.Drawing.Point(536, 386)
        Me.CHKHighlightObsoleteMilestones.Name = "CHKHighlightObsoleteMilestones"
        Me.CHKHighlightObsoleteMilestones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKHighlightObsoleteMilestones.Size = New System.Drawing.Size(80, 19)
        Me.CHKHighlightObsoleteMilestones.TabIndex = 319
        Me.CHKHighlightObsoleteMilestones.Text = "Highlight"
        Me.ToolTip1.SetToolTip(Me.CHKHighlightObsoleteMilestones, resources.GetString("CHKHighlightObsoleteMilestones.ToolTip"))
        Me.CHKHighlightObsoleteMilestones.UseVisualStyleBackColor = False
        '
        'CBStartSymbolNote
        '
        Me.CBStartSymbolNote.BackColor = System.Drawing.SystemColors.Window
        Me.CBStartSymbolNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStartSymbolNote.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBStartSymbolNote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStartSymbolNote.Location = New System.Drawing.Point(17, 126)
        Me.CBStartSymbolNote.Name = "CBStartSymbolNote"
        Me.CBStartSymbolNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStartSymbolNote.Size = New System.Drawing.Size(131, 21)
        Me.CBStartSymbolNote.TabIndex = 299
        Me.CBStartSymbolNote.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBStartSymbolNote, "Project field used to update  notes for symbols tagged as start.")
        '
        'CHKRefreshPC
        '
        Me.CHKRefreshPC.BackColor = System.Drawing.Color.Transparent
        Me.CHKRefreshPC.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKRefreshPC.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKRefreshPC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKRefreshPC.Location = New System.Drawing.Point(366, 137)
        Me.CHKRefreshPC.Name = "CHKRefreshPC"
        Me.CHKRefreshPC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKRefreshPC.Size = New System.Drawing.Size(206, 18)
        Me.CHKRefreshPC.TabIndex = 302
        Me.CHKRefreshPC.Text = "Refresh percent complete"
        Me.ToolTip1.SetToolTip(Me.CHKRefreshPC, "Updates each task according to the latest percent complete values.  ")
        Me.CHKRefreshPC.UseVisualStyleBackColor = False
        '
        'RBUpdatesymbolnotesusingfieldsspecified
        '
        Me.RBUpdatesymbolnotesusingfieldsspecified.AutoSize = True
        Me.RBUpdatesymbolnotesusingfieldsspecified.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RBUpdatesymbolnotesusingfieldsspecified.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.RBUpdatesymbolnotesusingfieldsspecified.Location = New System.Drawing.Point(17, 77)
        Me.RBUpdatesymbolnotesusingfieldsspecified.Name = "RBUpdatesymbolnotesusingfieldsspecified"
        Me.RBUpdatesymbolnotesusingfieldsspecified.Size = New System.Drawing.Size(226, 19)
        Me.RBUpdatesymbolnotesusingfieldsspecified.TabIndex = 298
        Me.RBUpdatesymbolnotesusingfieldsspecified.TabStop = True
        Me.RBUpdatesymbolnotesusingfieldsspecified.Text = "Update start and finish symbols using:"
        Me.ToolTip1.SetToolTip(Me.RBUpdatesymbolnotesusingfieldsspecified, "Disregard the symbol tag and update the symbol note using the fields specified." &
        "")
        Me.RBUpdatesymbolnotesusingfieldsspecified.UseVisualStyleBackColor = True
        '
        'BTNCustomize
        '
        Me.BTNCustomize.BackColor = System.Drawing.Color.White
        Me.BTNCustomize.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTNCustomize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTNCustomize.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BTNCustomize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTNCustomize.Location = New System.Drawing.Point(494, 335)
        Me.BTNCustomize.Name = "BTNCustomize"
        Me.BTNCustomize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTNCustomize.Size = New System.Drawing.Size(106, 24)
        Me.BTNCustomize.TabIndex = 317
        Me.BTNCustomize.Text = "Customize"
        Me.BTNCustomize.UseVisualStyleBackColor = False
        '
        'CHKRefreshNotes
        '
        Me.CHKRefreshNotes.BackColor = System.Drawing.Color.Transparent
        Me.CHKRefreshNotes.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKRefreshNotes.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKRefreshNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKRefreshNotes.Location = New System.Drawing.Point(17, 23)
        Me.CHKRefreshNotes.Name = "CHKRefreshNotes"
        Me.CHKRefreshNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKRefreshNotes.Size = New System.Drawing.Size(181, 27)
        Me.CHKRefreshNotes.TabIndex = 296
        Me.CHKRefreshNotes.Text = "Refresh Symbol Notes"
        Me.ToolTip1.SetToolTip(Me.CHKRefreshNotes, "Updates notes attached to symbols with the source field’s text/values.")
        Me.CHKRefreshNotes.UseVisualStyleBackColor = False
        '
        'CHKSetIndividualPercentComplete
        '
        Me.CHKSetIndividualPercentComplete.BackColor = System.Drawing.Color.Transparent
        Me.CHKSetIndividualPercentComplete.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKSetIndividualPercentComplete.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKSetIndividualPercentComplete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKSetIndividualPercentComplete.Location = New System.Drawing.Point(366, 161)
        Me.CHKSetIndividualPercentComplete.Name = "CHKSetIndividualPercentComplete"
        Me.CHKSetIndividualPercentComplete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKSetIndividualPercentComplete.Size = New System.Drawing.Size(230, 20)
        Me.CHKSetIndividualPercentComplete.TabIndex = 305
        Me.CHKSetIndividualPercentComplete.Text = "Update individual bars && symbols"
        Me.ToolTip1.SetToolTip(Me.CHKSetIndividualPercentComplete, "Sets the percent complete for individual symbols.  Useful for when there are seve" &
        "ral symbols or bars on one Milestones task.")
        Me.CHKSetIndividualPercentComplete.UseVisualStyleBackColor = False
        '
        'CHKReportMissingProjectTasks
        '
        Me.CHKReportMissingProjectTasks.BackColor = System.Drawing.Color.Transparent
        Me.CHKReportMissingProjectTasks.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKReportMissingProjectTasks.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKReportMissingProjectTasks.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKReportMissingProjectTasks.Location = New System.Drawing.Point(365, 470)
        Me.CHKReportMissingProjectTasks.Name = "CHKReportMissingProjectTasks"
        Me.CHKReportMissingProjectTasks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKReportMissingProjectTasks.Size = New System.Drawing.Size(240, 19)
        Me.CHKReportMissingProjectTasks.TabIndex = 320
        Me.CHKReportMissingProjectTasks.Text = "Report missing Project tasks"
        Me.ToolTip1.SetToolTip(Me.CHKReportMissingProjectTasks, "Tasks in the Microsoft Project file that are not on the Milestones schedule will " &
        "be reported.")
        Me.CHKReportMissingProjectTasks.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel8.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Panel8.Location = New System.Drawing.Point(331, 122)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1, 440)
        Me.Panel8.TabIndex = 333
        '
        'CHKRefreshAllColumns
        '
        Me.CHKRefreshAllColumns.BackColor = System.Drawing.Color.Transparent
        Me.CHKRefreshAllColumns.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKRefreshAllColumns.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKRefreshAllColumns.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKRefreshAllColumns.Location = New System.Drawing.Point(365, 238)
        Me.CHKRefreshAllColumns.Name = "CHKRefreshAllColumns"
        Me.CHKRefreshAllColumns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKRefreshAllColumns.Size = New System.Drawing.Size(202, 19)
        Me.CHKRefreshAllColumns.TabIndex = 307
        Me.CHKRefreshAllColumns.Text = "Refresh tagged columns"
        Me.ToolTip1.SetToolTip(Me.CHKRefreshAllColumns, "Update all columns tagged with Microsoft Project field names.  Note that rows must" &
        " be tagged with the Unique ID or field specified for Refresh Using.")
        Me.CHKRefreshAllColumns.UseVisualStyleBackColor = False
        '
        'CBPercentCompleteField
        '
        Me.CBPercentCompleteField.BackColor = System.Drawing.SystemColors.Window
        Me.CBPercentCompleteField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBPercentCompleteField.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBPercentCompleteField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBPercentCompleteField.IntegralHeight = False
        Me.CBPercentCompleteField.Items.AddRange(New Object() {"% Complete", "% Work Complete", "Physical % Complete", "Number 1", "Number 2", "Number 3", "Number 4", "Number 5", "Number 6", "Number 7", "Number 8", "Number 9", "Number 10", "Number 11", "Number 12", "Number 13", "Number 14", "Number 15", "Number 16", "Number 17", "Number 18", "Number 19", "Number 20"})
        Me.CBPercentCompleteField.Location = New System.Drawing.Point(489, 184)
        Me.CBPercentCompleteField.Name = "CBPercentCompleteField"
        Me.CBPercentCompleteField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBPercentCompleteField.Size = New System.Drawing.Size(121, 23)
        Me.CBPercentCompleteField.TabIndex = 304
        Me.CBPercentCompleteField.Text = "% Complete"
        Me.ToolTip1.SetToolTip(Me.CBPercentCompleteField, "Numeric field to use when setting % complete.")
        '
        'Constraintlabel3
        '
        Me.Constraintlabel3.AutoSize = True
        Me.Constraintlabel3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Constraintlabel3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Constraintlabel3.Location = New System.Drawing.Point(446, 551)
        Me.Constraintlabel3.Name = "Constraintlabel3"
        Me.Constraintlabel3.Size = New System.Drawing.Size(46, 15)
        Me.Constraintlabel3.TabIndex = 328
        Me.Constraintlabel3.Text = "Add to:"
        '
        'Constraintlabel2
        '
        Me.Constraintlabel2.AutoSize = True
        Me.Constraintlabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Constraintlabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Constraintlabel2.Location = New System.Drawing.Point(455, 528)
        Me.Constraintlabel2.Name = "Constraintlabel2"
        Me.Constraintlabel2.Size = New System.Drawing.Size(35, 15)
        Me.Constraintlabel2.TabIndex = 327
        Me.Constraintlabel2.Text = "Type:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(357, 116)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(118, 18)
        Me.Label10.TabIndex = 315
        Me.Label10.Text = "Percent complete"
        '
        'CHKupdatedependentsymbols
        '
        Me.CHKupdatedependentsymbols.BackColor = System.Drawing.Color.Transparent
        Me.CHKupdatedependentsymbols.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKupdatedependentsymbols.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKupdatedependentsymbols.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKupdatedependentsymbols.Location = New System.Drawing.Point(365, 258)
        Me.CHKupdatedependentsymbols.Name = "CHKupdatedependentsymbols"
        Me.CHKupdatedependentsymbols.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKupdatedependentsymbols.Size = New System.Drawing.Size(226, 19)
        Me.CHKupdatedependentsymbols.TabIndex = 308
        Me.CHKupdatedependentsymbols.Text = "Update dependent symbols"
        Me.ToolTip1.SetToolTip(Me.CHKupdatedependentsymbols, "Move dependent symbols when a symbol date is changed by refresh.")
        Me.CHKupdatedependentsymbols.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel7.Location = New System.Drawing.Point(29, 347)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(290, 1)
        Me.Panel7.TabIndex = 332
        '
        'CConstraintDateFieldDateField
        '
        Me.CConstraintDateFieldDateField.BackColor = System.Drawing.SystemColors.Window
        Me.CConstraintDateFieldDateField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CConstraintDateFieldDateField.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CConstraintDateFieldDateField.ForeColor = System.Drawing.Color.Black
        Me.CConstraintDateFieldDateField.Items.AddRange(New Object() {"All Date Fields", "Baseline Finish", "Baseline Start", "Created", "Deadline", "Early Finish", "Early Start", "Finish", "Late Finish", "Late Start", "Start", "Stop", "Baseline 1 Finish", "Baseline 2 Finish", "Baseline 3 Finish", "Baseline 4 Finish", "Baseline 5 Finish", "Baseline 6 Finish", "Baseline 7 Finish", "Baseline 8 Finish", "Baseline 9 Finish", "Baseline 10 Finish", "Baseline 1 Start", "Baseline 2 Start", "Baseline 3 Start", "Baseline 4 Start", "Baseline 5 Start", "Baseline 6 Start", "Baseline 7 Start", "Baseline 8 Start", "Baseline 9 Start", "Baseline 10 Start", "Finish 1", "Finish 2", "Finish 3", "Finish 4", "Finish 5", "Finish 6", "Finish 7", "Finish 8", "Finish 9", "Finish 10", "Start 1", "Start 2", "Start 3", "Start 4", "Start 5", "Start 6", "Start 7", "Start 8", "Start 9", "Start 10"})
        Me.CConstraintDateFieldDateField.Location = New System.Drawing.Point(494, 549)
        Me.CConstraintDateFieldDateField.Name = "CConstraintDateFieldDateField"
        Me.CConstraintDateFieldDateField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CConstraintDateFieldDateField.Size = New System.Drawing.Size(106, 23)
        Me.CConstraintDateFieldDateField.TabIndex = 325
        Me.CConstraintDateFieldDateField.Text = "none"
        '
        'CBFinishSymbolTextLine3
        '
        Me.CBFinishSymbolTextLine3.BackColor = System.Drawing.SystemColors.Window
        Me.CBFinishSymbolTextLine3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBFinishSymbolTextLine3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBFinishSymbolTextLine3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBFinishSymbolTextLine3.Location = New System.Drawing.Point(172, 188)
        Me.CBFinishSymbolTextLine3.Name = "CBFinishSymbolTextLine3"
        Me.CBFinishSymbolTextLine3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBFinishSymbolTextLine3.Size = New System.Drawing.Size(131, 23)
        Me.CBFinishSymbolTextLine3.TabIndex = 295
        Me.CBFinishSymbolTextLine3.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBFinishSymbolTextLine3, "Field to refresh every finish symbol on schedule (line 3)")
        '
        'ConstraintLabel1
        '
        Me.ConstraintLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ConstraintLabel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConstraintLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ConstraintLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ConstraintLabel1.Location = New System.Drawing.Point(373, 504)
        Me.ConstraintLabel1.Name = "ConstraintLabel1"
        Me.ConstraintLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConstraintLabel1.Size = New System.Drawing.Size(115, 19)
        Me.ConstraintLabel1.TabIndex = 326
        Me.ConstraintLabel1.Text = "Constraint Field:"
        Me.ConstraintLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel6.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Panel6.Location = New System.Drawing.Point(24, 108)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(600, 1)
        Me.Panel6.TabIndex = 331
        '
        'CBConstraintType
        '
        Me.CBConstraintType.BackColor = System.Drawing.SystemColors.Window
        Me.CBConstraintType.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBConstraintType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBConstraintType.ForeColor = System.Drawing.Color.Black
        Me.CBConstraintType.Items.AddRange(New Object() {"(none)", "must be on this date", "no later than", "no earlier than", "lock to this date", "display notes on this date", "launch hyperlink on this date"})
        Me.CBConstraintType.Location = New System.Drawing.Point(494, 524)
        Me.CBConstraintType.Name = "CBConstraintType"
        Me.CBConstraintType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBConstraintType.Size = New System.Drawing.Size(106, 23)
        Me.CBConstraintType.TabIndex = 323
        Me.CBConstraintType.Text = "none"
        '
        'CHKRefreshSymbolText
        '
        Me.CHKRefreshSymbolText.BackColor = System.Drawing.Color.Transparent
        Me.CHKRefreshSymbolText.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKRefreshSymbolText.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CHKRefreshSymbolText.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.CHKRefreshSymbolText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKRefreshSymbolText.Location = New System.Drawing.Point(15, 22)
        Me.CHKRefreshSymbolText.Name = "CHKRefreshSymbolText"
        Me.CHKRefreshSymbolText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKRefreshSymbolText.Size = New System.Drawing.Size(161, 18)
        Me.CHKRefreshSymbolText.TabIndex = 286
        Me.CHKRefreshSymbolText.Text = "Refresh Symbol Text"
        Me.ToolTip1.SetToolTip(Me.CHKRefreshSymbolText, "Updates text attached to symbols using selections below.")
        Me.CHKRefreshSymbolText.UseVisualStyleBackColor = False
        '
        'CBConstraintField
        '
        Me.CBConstraintField.BackColor = System.Drawing.SystemColors.Window
        Me.CBConstraintField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBConstraintField.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBConstraintField.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CBConstraintField.Items.AddRange(New Object() {"(None)", "Date 1", "Date 2", "Date 3", "Date 4", "Date 5", "Date 6", "Date 7", "Date 8", "Date 9", "Date 10"})
        Me.CBConstraintField.Location = New System.Drawing.Point(494, 500)
        Me.CBConstraintField.Name = "CBConstraintField"
        Me.CBConstraintField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBConstraintField.Size = New System.Drawing.Size(106, 23)
        Me.CBConstraintField.TabIndex = 321
        Me.CBConstraintField.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBConstraintField, "Usually set to none.  Symbol constraints which can be applied to imported symbols" &
        " during the Refresh process. ")
        '
        'CBFinishSymbolTextLine2
        '
        Me.CBFinishSymbolTextLine2.BackColor = System.Drawing.SystemColors.Window
        Me.CBFinishSymbolTextLine2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBFinishSymbolTextLine2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBFinishSymbolTextLine2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBFinishSymbolTextLine2.Location = New System.Drawing.Point(172, 157)
        Me.CBFinishSymbolTextLine2.Name = "CBFinishSymbolTextLine2"
        Me.CBFinishSymbolTextLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBFinishSymbolTextLine2.Size = New System.Drawing.Size(131, 23)
        Me.CBFinishSymbolTextLine2.TabIndex = 293
        Me.CBFinishSymbolTextLine2.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBFinishSymbolTextLine2, "Field to refresh every finish symbol on schedule (line 2)")
        '
        'CHKIgnoreTimes
        '
        Me.CHKIgnoreTimes.BackColor = System.Drawing.Color.Transparent
        Me.CHKIgnoreTimes.Checked = True
        Me.CHKIgnoreTimes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKIgnoreTimes.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKIgnoreTimes.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKIgnoreTimes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKIgnoreTimes.Location = New System.Drawing.Point(365, 278)
        Me.CHKIgnoreTimes.Name = "CHKIgnoreTimes"
        Me.CHKIgnoreTimes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKIgnoreTimes.Size = New System.Drawing.Size(240, 19)
        Me.CHKIgnoreTimes.TabIndex = 309
        Me.CHKIgnoreTimes.Text = "Ignore times (compare date only)"
        Me.ToolTip1.SetToolTip(Me.CHKIgnoreTimes, "Changes the date but not the time (hour or minute) of a symbol. ")
        Me.CHKIgnoreTimes.UseVisualStyleBackColor = False
        '
        'CHKHighlightchangeddates
        '
        Me.CHKHighlightchangeddates.BackColor = System.Drawing.Color.Transparent
        Me.CHKHighlightchangeddates.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKHighlightchangeddates.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKHighlightchangeddates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKHighlightchangeddates.Location = New System.Drawing.Point(365, 298)
        Me.CHKHighlightchangeddates.Name = "CHKHighlightchangeddates"
        Me.CHKHighlightchangeddates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKHighlightchangeddates.Size = New System.Drawing.Size(240, 19)
        Me.CHKHighlightchangeddates.TabIndex = 310
        Me.CHKHighlightchangeddates.Text = "Highlight Changed Dates"
        Me.ToolTip1.SetToolTip(Me.CHKHighlightchangeddates, "Highlights dates changed by the refresh process.")
        Me.CHKHighlightchangeddates.UseVisualStyleBackColor = False
        '
        'CHKReportExceptions
        '
        Me.CHKReportExceptions.BackColor = System.Drawing.Color.Transparent
        Me.CHKReportExceptions.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKReportExceptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKReportExceptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKReportExceptions.Location = New System.Drawing.Point(475, 386)
        Me.CHKReportExceptions.Name = "CHKReportExceptions"
        Me.CHKReportExceptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKReportExceptions.Size = New System.Drawing.Size(65, 19)
        Me.CHKReportExceptions.TabIndex = 318
        Me.CHKReportExceptions.Text = "Report"
        Me.ToolTip1.SetToolTip(Me.CHKReportExceptions, "Symbols in the Milestones schedule which are no longer in the Microsoft Project f" &
        "ile will be reported.")
        Me.CHKReportExceptions.UseVisualStyleBackColor = False
        '
        'RBUpdateonlysymbolswithSymbolTexttags
        '
        Me.RBUpdateonlysymbolswithSymbolTexttags.AutoSize = True
        Me.RBUpdateonlysymbolswithSymbolTexttags.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RBUpdateonlysymbolswithSymbolTexttags.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.RBUpdateonlysymbolswithSymbolTexttags.Location = New System.Drawing.Point(15, 46)
        Me.RBUpdateonlysymbolswithSymbolTexttags.Name = "RBUpdateonlysymbolswithSymbolTexttags"
        Me.RBUpdateonlysymbolswithSymbolTexttags.Size = New System.Drawing.Size(251, 19)
        Me.RBUpdateonlysymbolswithSymbolTexttags.TabIndex = 288
        Me.RBUpdateonlysymbolswithSymbolTexttags.TabStop = True
        Me.RBUpdateonlysymbolswithSymbolTexttags.Text = "Update only symbols with symbol text tags"
        Me.ToolTip1.SetToolTip(Me.RBUpdateonlysymbolswithSymbolTexttags, "Only refresh symbol text for symbols which are tagged.")
        Me.RBUpdateonlysymbolswithSymbolTexttags.UseVisualStyleBackColor = True
        '
        'CHKResetDates
        '
        Me.CHKResetDates.BackColor = System.Drawing.Color.Transparent
        Me.CHKResetDates.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKResetDates.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKResetDates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKResetDates.Location = New System.Drawing.Point(365, 318)
        Me.CHKResetDates.Name = "CHKResetDates"
        Me.CHKResetDates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKResetDates.Size = New System.Drawing.Size(240, 19)
        Me.CHKResetDates.TabIndex = 311
        Me.CHKResetDates.Text = "Reset date Range "
        Me.ToolTip1.SetToolTip(Me.CHKResetDates, "Resets dates range as needed to accomodate changes")
        Me.CHKResetDates.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LightYellow
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Panel5.Location = New System.Drawing.Point(336, 51)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(236, 23)
        Me.Panel5.TabIndex = 283
        Me.Panel5.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label9.Location = New System.Drawing.Point(11, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(210, 15)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "NOTE: Using this schedule's refresh list"
        Me.Label9.Visible = False
        '
        'CHKAppendTasks
        '
        Me.CHKAppendTasks.BackColor = System.Drawing.Color.Transparent
        Me.CHKAppendTasks.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKAppendTasks.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKAppendTasks.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKAppendTasks.Location = New System.Drawing.Point(365, 338)
        Me.CHKAppendTasks.Name = "CHKAppendTasks"
        Me.CHKAppendTasks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKAppendTasks.Size = New System.Drawing.Size(134, 19)
        Me.CHKAppendTasks.TabIndex = 316
        Me.CHKAppendTasks.Text = "Append new tasks"
        Me.ToolTip1.SetToolTip(Me.CHKAppendTasks, "Add tasks to the end of a presentation chart. Note that if a number of tasks have" &
        " been added in the Microsoft Project schedule, re-importing is usually best.")
        Me.CHKAppendTasks.UseVisualStyleBackColor = False
        '
        'CBStartSymbolTextLine3
        '
        Me.CBStartSymbolTextLine3.BackColor = System.Drawing.SystemColors.Window
        Me.CBStartSymbolTextLine3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStartSymbolTextLine3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBStartSymbolTextLine3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStartSymbolTextLine3.Location = New System.Drawing.Point(15, 188)
        Me.CBStartSymbolTextLine3.Name = "CBStartSymbolTextLine3"
        Me.CBStartSymbolTextLine3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStartSymbolTextLine3.Size = New System.Drawing.Size(131, 23)
        Me.CBStartSymbolTextLine3.TabIndex = 294
        Me.CBStartSymbolTextLine3.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBStartSymbolTextLine3, "Field to refresh every start symbol on schedule (line 3)")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(357, 218)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 18)
        Me.Label8.TabIndex = 313
        Me.Label8.Text = "Options"
        '
        'RBUpdatesymbolsusingfieldsspecified
        '
        Me.RBUpdatesymbolsusingfieldsspecified.AutoSize = True
        Me.RBUpdatesymbolsusingfieldsspecified.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RBUpdatesymbolsusingfieldsspecified.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.RBUpdatesymbolsusingfieldsspecified.Location = New System.Drawing.Point(15, 72)
        Me.RBUpdatesymbolsusingfieldsspecified.Name = "RBUpdatesymbolsusingfieldsspecified"
        Me.RBUpdatesymbolsusingfieldsspecified.Size = New System.Drawing.Size(226, 19)
        Me.RBUpdatesymbolsusingfieldsspecified.TabIndex = 289
        Me.RBUpdatesymbolsusingfieldsspecified.TabStop = True
        Me.RBUpdatesymbolsusingfieldsspecified.Text = "Update start and finish symbols using:"
        Me.ToolTip1.SetToolTip(Me.RBUpdatesymbolsusingfieldsspecified, "Disregard the symbol tag and update the symbol text using the fields specified.")
        Me.RBUpdatesymbolsusingfieldsspecified.UseVisualStyleBackColor = True
        '
        'CBRefreshwith
        '
        Me.CBRefreshwith.BackColor = System.Drawing.SystemColors.Window
        Me.CBRefreshwith.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBRefreshwith.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBRefreshwith.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBRefreshwith.Items.AddRange(New Object() {"UniqueID", "Text1", "Text2", "Text3", "Text4", "Text5", "Text6", "Text7", "Text8", "Text9", "Text10", "Text11", "Text12", "Text13", "Text14", "Text15", "Text16", "Text17", "Text18", "Text19", "Text20", "Text21", "Text22", "Text23", "Text24", "Text25", "Text26", "Text27", "Text28", "Text29", "Text30", "GUID", "WBS", "Number1", "Number2", "Number3", "Number4", "Number5", "Number6", "Number7", "Number8", "Number9", "Number10", "Number11", "Number12", "Number13", "Number14", "Number15", "Number16", "Number17", "Number18", "Number19", "Number20"})
        Me.CBRefreshwith.Location = New System.Drawing.Point(129, 51)
        Me.CBRefreshwith.Name = "CBRefreshwith"
        Me.CBRefreshwith.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBRefreshwith.Size = New System.Drawing.Size(196, 23)
        Me.CBRefreshwith.TabIndex = 284
        Me.CBRefreshwith.Text = "Unique ID"
        '
        'CBStartSymbolTextLine2
        '
        Me.CBStartSymbolTextLine2.BackColor = System.Drawing.SystemColors.Window
        Me.CBStartSymbolTextLine2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStartSymbolTextLine2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBStartSymbolTextLine2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStartSymbolTextLine2.Location = New System.Drawing.Point(15, 157)
        Me.CBStartSymbolTextLine2.Name = "CBStartSymbolTextLine2"
        Me.CBStartSymbolTextLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStartSymbolTextLine2.Size = New System.Drawing.Size(131, 23)
        Me.CBStartSymbolTextLine2.TabIndex = 292
        Me.CBStartSymbolTextLine2.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBStartSymbolTextLine2, "Field to refresh every start symbol on schedule (line 2)")
        '
        'Labelx
        '
        Me.Labelx.BackColor = System.Drawing.Color.Transparent
        Me.Labelx.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelx.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Labelx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelx.Location = New System.Drawing.Point(21, 53)
        Me.Labelx.Name = "Labelx"
        Me.Labelx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelx.Size = New System.Drawing.Size(102, 21)
        Me.Labelx.TabIndex = 282
        Me.Labelx.Text = "Refresh using:"
        '
        'CBStartSymbolTextLine1
        '
        Me.CBStartSymbolTextLine1.BackColor = System.Drawing.SystemColors.Window
        Me.CBStartSymbolTextLine1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStartSymbolTextLine1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBStartSymbolTextLine1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBStartSymbolTextLine1.Location = New System.Drawing.Point(15, 126)
        Me.CBStartSymbolTextLine1.Name = "CBStartSymbolTextLine1"
        Me.CBStartSymbolTextLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStartSymbolTextLine1.Size = New System.Drawing.Size(131, 23)
        Me.CBStartSymbolTextLine1.TabIndex = 290
        Me.CBStartSymbolTextLine1.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBStartSymbolTextLine1, "Field to refresh every start symbol on schedule (line 1)")
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(172, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(61, 17)
        Me.Label3.TabIndex = 306
        Me.Label3.Text = "Finish:"
        '
        'CBFinishSymbolTextLine1
        '
        Me.CBFinishSymbolTextLine1.BackColor = System.Drawing.SystemColors.Window
        Me.CBFinishSymbolTextLine1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBFinishSymbolTextLine1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CBFinishSymbolTextLine1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBFinishSymbolTextLine1.Location = New System.Drawing.Point(172, 126)
        Me.CBFinishSymbolTextLine1.Name = "CBFinishSymbolTextLine1"
        Me.CBFinishSymbolTextLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBFinishSymbolTextLine1.Size = New System.Drawing.Size(131, 23)
        Me.CBFinishSymbolTextLine1.TabIndex = 291
        Me.CBFinishSymbolTextLine1.Text = "none"
        Me.ToolTip1.SetToolTip(Me.CBFinishSymbolTextLine1, "Field to refresh every finish symbol on schedule (line 1)")
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(15, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(61, 17)
        Me.Label2.TabIndex = 303
        Me.Label2.Text = "Start:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CBFinishSymbolTextLine3)
        Me.GroupBox1.Controls.Add(Me.CHKRefreshSymbolText)
        Me.GroupBox1.Controls.Add(Me.CBFinishSymbolTextLine2)
        Me.GroupBox1.Controls.Add(Me.RBUpdateonlysymbolswithSymbolTexttags)
        Me.GroupBox1.Controls.Add(Me.CBStartSymbolTextLine3)
        Me.GroupBox1.Controls.Add(Me.RBUpdatesymbolsusingfieldsspecified)
        Me.GroupBox1.Controls.Add(Me.CBStartSymbolTextLine2)
        Me.GroupBox1.Controls.Add(Me.CBStartSymbolTextLine1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CBFinishSymbolTextLine1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(14, 115)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(311, 224)
        Me.GroupBox1.TabIndex = 339
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Symbol text"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RBUpdateonlysymbolswithsymbolnotetags)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.CBFinishSymbolNote)
        Me.GroupBox2.Controls.Add(Me.CBStartSymbolNote)
        Me.GroupBox2.Controls.Add(Me.RBUpdatesymbolnotesusingfieldsspecified)
        Me.GroupBox2.Controls.Add(Me.CHKRefreshNotes)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(14, 356)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(311, 172)
        Me.GroupBox2.TabIndex = 340
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Symbol notes"
        '
        'LeavescheduleOpen
        '
        Me.LeavescheduleOpen.BackColor = System.Drawing.Color.Transparent
        Me.LeavescheduleOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.LeavescheduleOpen.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LeavescheduleOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LeavescheduleOpen.Location = New System.Drawing.Point(335, 76)
        Me.LeavescheduleOpen.Name = "LeavescheduleOpen"
        Me.LeavescheduleOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LeavescheduleOpen.Size = New System.Drawing.Size(285, 30)
        Me.LeavescheduleOpen.TabIndex = 342
        Me.LeavescheduleOpen.Text = "Leave all Project online schedules open"
        Me.ToolTip1.SetToolTip(Me.LeavescheduleOpen, "Checking this will leave all Project Server schedules open.")
        Me.LeavescheduleOpen.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(359, 388)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 13)
        Me.Label6.TabIndex = 343
        Me.Label6.Text = "Obsolete symbols:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(359, 409)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 13)
        Me.Label7.TabIndex = 346
        Me.Label7.Text = "Inactive Project tasks:"
        '
        'CHKHighlightInactive
        '
        Me.CHKHighlightInactive.BackColor = System.Drawing.Color.Transparent
        Me.CHKHighlightInactive.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKHighlightInactive.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKHighlightInactive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKHighlightInactive.Location = New System.Drawing.Point(536, 409)
        Me.CHKHighlightInactive.Name = "CHKHighlightInactive"
        Me.CHKHighlightInactive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKHighlightInactive.Size = New System.Drawing.Size(80, 19)
        Me.CHKHighlightInactive.TabIndex = 345
        Me.CHKHighlightInactive.Text = "Highlight"
        Me.ToolTip1.SetToolTip(Me.CHKHighlightInactive, "Symbols which are linked to inactive Project tasks will be replaced with a questi" &
        "on mark.")
        Me.CHKHighlightInactive.UseVisualStyleBackColor = False
        '
        'CHKReportInactive
        '
        Me.CHKReportInactive.BackColor = System.Drawing.Color.Transparent
        Me.CHKReportInactive.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHKReportInactive.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CHKReportInactive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CHKReportInactive.Location = New System.Drawing.Point(475, 409)
        Me.CHKReportInactive.Name = "CHKReportInactive"
        Me.CHKReportInactive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHKReportInactive.Size = New System.Drawing.Size(65, 19)
        Me.CHKReportInactive.TabIndex = 344
        Me.CHKReportInactive.Text = "Report"
        Me.ToolTip1.SetToolTip(Me.CHKReportInactive, "Symbols which are linked to inactive Project tasks will be reported.")
        Me.CHKReportInactive.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel1.Location = New System.Drawing.Point(351, 375)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(276, 1)
        Me.Panel1.TabIndex = 333
        '
        'FormRefreshScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(644, 617)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CHKHighlightInactive)
        Me.Controls.Add(Me.CHKReportInactive)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LeavescheduleOpen)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.WIZFINISHBUTTON)
        Me.Controls.Add(Me.WIZCANCELBUTTON)
        Me.Controls.Add(Me.WIZHELPBUTTON)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CHKMultifile)
        Me.Controls.Add(Me.CHKReportTasksNotTagged)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CHKRefreshOnlyVisible)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.CHKHighlightObsoleteMilestones)
        Me.Controls.Add(Me.CHKRefreshPC)
        Me.Controls.Add(Me.BTNCustomize)
        Me.Controls.Add(Me.CHKSetIndividualPercentComplete)
        Me.Controls.Add(Me.CHKReportMissingProjectTasks)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.CHKRefreshAllColumns)
        Me.Controls.Add(Me.CBPercentCompleteField)
        Me.Controls.Add(Me.Constraintlabel3)
        Me.Controls.Add(Me.Constraintlabel2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.CHKupdatedependentsymbols)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.CConstraintDateFieldDateField)
        Me.Controls.Add(Me.ConstraintLabel1)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.CBConstraintType)
        Me.Controls.Add(Me.CBConstraintField)
        Me.Controls.Add(Me.CHKIgnoreTimes)
        Me.Controls.Add(Me.CHKHighlightchangeddates)
        Me.Controls.Add(Me.CHKReportExceptions)
        Me.Controls.Add(Me.CHKResetDates)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.CHKAppendTasks)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CBRefreshwith)
        Me.Controls.Add(Me.Labelx)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormRefreshScreen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  "
        Me.TopMost = True
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WIZFINISHBUTTON As Button
    Friend WithEvents WIZCANCELBUTTON As Button
    Friend WithEvents WIZHELPBUTTON As Button
    Public WithEvents Label12 As Label
    Public WithEvents CHKMultifile As CheckBox
    Public WithEvents CHKReportTasksNotTagged As CheckBox
    Friend WithEvents RBUpdateonlysymbolswithsymbolnotetags As RadioButton
    Public WithEvents Label1 As Label
    Public WithEvents Label4 As Label
    Public WithEvents CHKRefreshOnlyVisible As CheckBox
    Public WithEvents Label5 As Label
    Friend WithEvents Panel9 As Panel
    Public WithEvents CBFinishSymbolNote As ComboBox
    Public WithEvents CHKHighlightObsoleteMilestones As CheckBox
    Public WithEvents CBStartSymbolNote As ComboBox
    Public WithEvents CHKRefreshPC As CheckBox
    Friend WithEvents RBUpdatesymbolnotesusingfieldsspecified As RadioButton
    Public WithEvents BTNCustomize As Button
    Public WithEvents CHKRefreshNotes As CheckBox
    Public WithEvents CHKSetIndividualPercentComplete As CheckBox
    Public WithEvents CHKReportMissingProjectTasks As CheckBox
    Friend WithEvents Panel8 As Panel
    Public WithEvents CHKRefreshAllColumns As CheckBox
    Public WithEvents CBPercentCompleteField As ComboBox
    Friend WithEvents Constraintlabel3 As Label
    Friend WithEvents Constraintlabel2 As Label
    Friend WithEvents Label10 As Label
    Public WithEvents CHKupdatedependentsymbols As CheckBox
    Friend WithEvents Panel7 As Panel
    Public WithEvents CConstraintDateFieldDateField As ComboBox
    Public WithEvents CBFinishSymbolTextLine3 As ComboBox
    Public WithEvents ConstraintLabel1 As Label
    Friend WithEvents Panel6 As Panel
    Public WithEvents CBConstraintType As ComboBox
    Public WithEvents CHKRefreshSymbolText As CheckBox
    Public WithEvents CBConstraintField As ComboBox
    Public WithEvents CBFinishSymbolTextLine2 As ComboBox
    Public WithEvents CHKIgnoreTimes As CheckBox
    Public WithEvents CHKHighlightchangeddates As CheckBox
    Public WithEvents CHKReportExceptions As CheckBox
    Friend WithEvents RBUpdateonlysymbolswithSymbolTexttags As RadioButton
    Public WithEvents CHKResetDates As CheckBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label9 As Label
    Public WithEvents CHKAppendTasks As CheckBox
    Public WithEvents CBStartSymbolTextLine3 As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents RBUpdatesymbolsusingfieldsspecified As RadioButton
    Public WithEvents CBRefreshwith As ComboBox
    Public WithEvents CBStartSymbolTextLine2 As ComboBox
    Public WithEvents Labelx As Label
    Public WithEvents CBStartSymbolTextLine1 As ComboBox
    Public WithEvents Label3 As Label
    Public WithEvents CBFinishSymbolTextLine1 As ComboBox
    Public WithEvents Label2 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Public WithEvents LeavescheduleOpen As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Public WithEvents CHKHighlightInactive As CheckBox
    Public WithEvents CHKReportInactive As CheckBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Panel1 As Panel
#End Region
End Class
