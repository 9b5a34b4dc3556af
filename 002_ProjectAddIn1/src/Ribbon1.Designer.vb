Partial Class Ribbon1
  Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New(ByVal container As System.ComponentModel.IContainer)
		MyClass.New()

		'Required for Windows.Forms Class Composition Designer support
		If (container IsNot Nothing) Then
			container.Add(Me)
		End If

	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New(Globals.Factory.GetRibbonFactory())

		'This call is required by the Component Designer.
		InitializeComponent()

	End Sub

	'Component overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso (components IsNot Nothing) Then

			'Required by the Component Designer
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Component Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Component Designer
	'It can be modified using the Component Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.tab1 = Me.Factory.CreateRibbonTab()
		Me.Group2 = Me.Factory.CreateRibbonGroup()
		Me.ObjMiles_SaveMilestones = Me.Factory.CreateRibbonButton()
		Me.ObjMiles_connectproject = Me.Factory.CreateRibbonButton()
		Me.Group1 = Me.Factory.CreateRibbonGroup()
		Me.ObjMiles_Makemilestones = Me.Factory.CreateRibbonButton()
		Me.ObjMiles_CreateMilestones = Me.Factory.CreateRibbonButton()
		Me.ObjMiles_ImportTasks = Me.Factory.CreateRibbonButton()
		Me.ObjMiles_Updatefromproject = Me.Factory.CreateRibbonButton()
		Me.ObjMiles_RemoveSymbol = Me.Factory.CreateRibbonButton()
		Me.ObjMiles_Options = Me.Factory.CreateRibbonButton()
		Me.tab2 = Me.Factory.CreateRibbonTab()
		Me.Group3 = Me.Factory.CreateRibbonGroup()
		Me.ObjMiles_AutosizeRows = Me.Factory.CreateRibbonButton()
		Me.ObjMiles_CreateProjectSchedule = Me.Factory.CreateRibbonButton()
		Me.ObjMiles_CreateSchedule = Me.Factory.CreateRibbonButton()
		Me.ObjMiles_updatemp = Me.Factory.CreateRibbonButton()
		Me.ObjMiles_exportfromproject = Me.Factory.CreateRibbonButton()
		Me.tab1.SuspendLayout()
		Me.Group2.SuspendLayout()
		Me.Group1.SuspendLayout()
		Me.tab2.SuspendLayout()
		Me.Group3.SuspendLayout()
		Me.SuspendLayout()
		'
		'tab1
		'
		Me.tab1.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Custom
		Me.tab1.ControlId.OfficeId = "TabMMSSHHome"
		Me.tab1.Groups.Add(Me.Group2)
		Me.tab1.Groups.Add(Me.Group1)
		Me.tab1.Label = "Milestones"
		Me.tab1.Name = "tab1"
		'
		'Group2
		'
		Me.Group2.Items.Add(Me.ObjMiles_SaveMilestones)
		Me.Group2.Items.Add(Me.ObjMiles_connectproject)
		Me.Group2.Label = "File"
		Me.Group2.Name = "Group2"
		'
		'ObjMiles_SaveMilestones
		'
		Me.ObjMiles_SaveMilestones.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
		Me.ObjMiles_SaveMilestones.Label = "Save"
		Me.ObjMiles_SaveMilestones.Name = "ObjMiles_SaveMilestones"
		Me.ObjMiles_SaveMilestones.OfficeImageId = "MyQueryParameters"
		'
		'ObjMiles_connectproject
		'
		Me.ObjMiles_connectproject.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
		Me.ObjMiles_connectproject.Label = "Connect Project"
		Me.ObjMiles_connectproject.Name = "ObjMiles_connectproject"
		Me.ObjMiles_connectproject.OfficeImageId = "HiperlinkInsert"
		'
		'Group1
		'
		Me.Group1.Items.Add(Me.ObjMiles_Makemilestones)
		Me.Group1.Items.Add(Me.ObjMiles_CreateMilestones)
		Me.Group1.Items.Add(Me.ObjMiles_ImportTasks)
		Me.Group1.Items.Add(Me.ObjMiles_Updatefromproject)
		Me.Group1.Items.Add(Me.ObjMiles_RemoveSymbol)
		Me.Group1.Items.Add(Me.ObjMiles_Options)
		Me.Group1.Label = "Edit"
		Me.Group1.Name = "Group1"
		'
		'ObjMiles_Makemilestones
		'
		Me.ObjMiles_Makemilestones.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
		Me.ObjMiles_Makemilestones.Image = Global.ProjectAddIn1.My.Resources.Resources.NewSymbol
		Me.ObjMiles_Makemilestones.Label = "New Milestone Symbol"
		Me.ObjMiles_Makemilestones.Name = "ObjMiles_Makemilestones"
		'
		'ObjMiles_CreateMilestones
		'
		Me.ObjMiles_CreateMilestones.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
		Me.ObjMiles_CreateMilestones.Label = "Create Symbols From Tasks"
		Me.ObjMiles_CreateMilestones.Name = "ObjMiles_CreateMilestones"
		Me.ObjMiles_CreateMilestones.OfficeImageId = "AutoFormat"
		'
		'ObjMiles_ImportTasks
		'
		Me.ObjMiles_ImportTasks.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
		Me.ObjMiles_ImportTasks.Label = "Convert Project To Milestones"
		Me.ObjMiles_ImportTasks.Name = "ObjMiles_ImportTasks"
		Me.ObjMiles_ImportTasks.OfficeImageId = "AppendRows"
		'
		'ObjMiles_Updatefromproject
		'
		Me.ObjMiles_Updatefromproject.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
		Me.ObjMiles_Updatefromproject.Label = "Update from Project"
		Me.ObjMiles_Updatefromproject.Name = "ObjMiles_Updatefromproject"
		Me.ObjMiles_Updatefromproject.OfficeImageId = "ReplaceDialog"
		'
		'ObjMiles_RemoveSymbol
		'
		Me.ObjMiles_RemoveSymbol.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
		Me.ObjMiles_RemoveSymbol.Label = "Remove Symbol"
		Me.ObjMiles_RemoveSymbol.Name = "ObjMiles_RemoveSymbol"
		Me.ObjMiles_RemoveSymbol.OfficeImageId = "RemoveSum"
		'
		'ObjMiles_Options
		'
		Me.ObjMiles_Options.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
		Me.ObjMiles_Options.Description = "Options for this add in"
		Me.ObjMiles_Options.Label = "Options"
		Me.ObjMiles_Options.Name = "ObjMiles_Options"
		Me.ObjMiles_Options.OfficeImageId = "AdpAutoKeyIndexes"
		'
		'tab2
		'
		Me.tab2.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Office
		Me.tab2.ControlId.OfficeId = "TabProject"
		Me.tab2.Groups.Add(Me.Group3)
		Me.tab2.Label = "TabProject"
		Me.tab2.Name = "tab2"
		'
		'Group3
		'
		Me.Group3.Items.Add(Me.ObjMiles_AutosizeRows)
		Me.Group3.Items.Add(Me.ObjMiles_CreateProjectSchedule)
		Me.Group3.Items.Add(Me.ObjMiles_CreateSchedule)
		Me.Group3.Items.Add(Me.ObjMiles_updatemp)
		Me.Group3.Items.Add(Me.ObjMiles_exportfromproject)
		Me.Group3.Label = "Milestones"
		Me.Group3.Name = "Group3"
		'
		'ObjMiles_AutosizeRows
		'
		Me.ObjMiles_AutosizeRows.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
		Me.ObjMiles_AutosizeRows.Label = "Autosize Rows"
		Me.ObjMiles_AutosizeRows.Name = "ObjMiles_AutosizeRows"
		Me.ObjMiles_AutosizeRows.OfficeImageId = "BarAutoSizeMenuAdp"
		'
		'ObjMiles_CreateProjectSchedule
		'
		Me.ObjMiles_CreateProjectSchedule.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
		Me.ObjMiles_CreateProjectSchedule.Image = Global.ProjectAddIn1.My.Resources.Resources.openAddress
		Me.ObjMiles_CreateProjectSchedule.Label = "Update Milestones from Project Schedule"
		Me.ObjMiles_CreateProjectSchedule.Name = "ObjMiles_CreateProjectSchedule"
		'
		'ObjMiles_CreateSchedule
		'
		Me.ObjMiles_CreateSchedule.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
		Me.ObjMiles_CreateSchedule.Image = Global.ProjectAddIn1.My.Resources.Resources.NewSymbol
		Me.ObjMiles_CreateSchedule.Label = "Create Project Schedule from Milestones"
		Me.ObjMiles_CreateSchedule.Name = "ObjMiles_CreateSchedule"
		'
		'ObjMiles_updatemp
		'
		Me.ObjMiles_updatemp.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
		Me.ObjMiles_updatemp.Label = "Create Milestones from Project Schedule"
		Me.ObjMiles_updatemp.Name = "ObjMiles_updatemp"
		Me.ObjMiles_updatemp.OfficeImageId = "SaveAs"
		'
		'ObjMiles_exportfromproject
		'
		Me.ObjMiles_exportfromproject.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
		Me.ObjMiles_exportfromproject.Label = "Export Milestones from Project Schedule"
		Me.ObjMiles_exportfromproject.Name = "ObjMiles_exportfromproject"
		Me.ObjMiles_exportfromproject.OfficeImageId = "SaveAsExcelXlsx"
		'
		'Ribbon1
		'
		Me.Name = "Ribbon1"
		Me.RibbonType = "Microsoft.Project.Project"
		Me.Tabs.Add(Me.tab1)
		Me.Tabs.Add(Me.tab2)
		Me.tab1.ResumeLayout(False)
		Me.tab1.PerformLayout()
		Me.Group2.ResumeLayout(False)
		Me.Group2.PerformLayout()
		Me.Group1.ResumeLayout(False)
		Me.Group1.PerformLayout()
		Me.tab2.ResumeLayout(False)
		Me.tab2.PerformLayout()
		Me.Group3.ResumeLayout(False)
		Me.Group3.PerformLayout()
		Me.ResumeLayout(False)

	End Sub

	Friend WithEvents tab1 As Microsoft.Office.Tools.Ribbon.RibbonTab
  Friend WithEvents Group1 As Microsoft.Office.Tools.Ribbon.RibbonGroup
	Friend WithEvents ObjMiles_Makemilestones As Microsoft.Office.Tools.Ribbon.RibbonButton
	Friend WithEvents Group2 As Microsoft.Office.Tools.Ribbon.RibbonGroup
  Friend WithEvents ObjMiles_SaveMilestones As Microsoft.Office.Tools.Ribbon.RibbonButton
	Friend WithEvents ObjMiles_connectproject As Microsoft.Office.Tools.Ribbon.RibbonButton
	Friend WithEvents ObjMiles_CreateMilestones As Microsoft.Office.Tools.Ribbon.RibbonButton
	Friend WithEvents ObjMiles_ImportTasks As Microsoft.Office.Tools.Ribbon.RibbonButton
	Friend WithEvents ObjMiles_Updatefromproject As Microsoft.Office.Tools.Ribbon.RibbonButton
	Friend WithEvents ObjMiles_RemoveSymbol As Microsoft.Office.Tools.Ribbon.RibbonButton
	Friend WithEvents ObjMiles_Options As Microsoft.Office.Tools.Ribbon.RibbonButton
	Friend WithEvents tab2 As Microsoft.Office.Tools.Ribbon.RibbonTab
  Friend WithEvents Group3 As Microsoft.Office.Tools.Ribbon.RibbonGroup
  Friend WithEvents ObjMiles_AutosizeRows As Microsoft.Office.Tools.Ribbon.RibbonButton
  Friend WithEvents ObjMiles_CreateProjectSchedule As Microsoft.Office.Tools.Ribbon.RibbonButton
  Friend WithEvents ObjMiles_CreateSchedule As Microsoft.Office.Tools.Ribbon.RibbonButton
  Friend WithEvents ObjMiles_updatemp As Microsoft.Office.Tools.Ribbon.RibbonButton
  Friend WithEvents ObjMiles_exportfromproject As Microsoft.Office.Tools.Ribbon.RibbonButton
End Class

Partial Class ThisRibbonCollection

	<System.Diagnostics.DebuggerNonUserCode()> _
	Friend ReadOnly Property Ribbon1() As Ribbon1
		Get
			Return Me.GetRibbon(Of Ribbon1)()
		End Get
	End Property
End Class
