Partial Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New(Globals.Factory.GetRibbonFactory())

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ribbon1))
        Dim RibbonDropDownItemImpl1 As Microsoft.Office.Tools.Ribbon.RibbonDropDownItem = Me.Factory.CreateRibbonDropDownItem()
        Me.Tab1 = Me.Factory.CreateRibbonTab()
        Me.Milestones = Me.Factory.CreateRibbonGroup()
        Me.CreateMilestones = Me.Factory.CreateRibbonButton()
        Me.Label1 = Me.Factory.CreateRibbonLabel()
        Me.Whattoshow = Me.Factory.CreateRibbonComboBox()
        Me.Separator2 = Me.Factory.CreateRibbonSeparator()
        Me.CHKPpt = Me.Factory.CreateRibbonCheckBox()
        Me.LastSettings = Me.Factory.CreateRibbonCheckBox()
        Me.Separator1 = Me.Factory.CreateRibbonSeparator()
        Me.RefreshChart = Me.Factory.CreateRibbonButton()
        Me.CreateButton = Me.Factory.CreateRibbonButton()
        Me.Button1 = Me.Factory.CreateRibbonButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Tab1.SuspendLayout()
        Me.Milestones.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tab1
        '
        Me.Tab1.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Office
        Me.Tab1.Groups.Add(Me.Milestones)
        Me.Tab1.Label = "Milestones"
        Me.Tab1.Name = "Tab1"
        '
        'Milestones
        '
        Me.Milestones.Items.Add(Me.CreateMilestones)
        Me.Milestones.Items.Add(Me.Label1)
        Me.Milestones.Items.Add(Me.Whattoshow)
        Me.Milestones.Items.Add(Me.Separator2)
        Me.Milestones.Items.Add(Me.CHKPpt)
        Me.Milestones.Items.Add(Me.LastSettings)
        Me.Milestones.Items.Add(Me.Separator1)
        Me.Milestones.Items.Add(Me.RefreshChart)
        Me.Milestones.Items.Add(Me.Button1)
        Me.Milestones.Label = "Milestones Professional 2025"
        Me.Milestones.Name = "Milestones"
        '
        'CreateMilestones
        '
        Me.CreateMilestones.Image = CType(resources.GetObject("CreateMilestones.Image"), System.Drawing.Image)
        Me.CreateMilestones.Label = "Make Milestones chart"
        Me.CreateMilestones.Name = "CreateMilestones"
        Me.CreateMilestones.ScreenTip = "TIP:"
        Me.CreateMilestones.ShowImage = True
        Me.CreateMilestones.SuperTip = "Make a great chart!"
        '
        'Label1
        '
        Me.Label1.Label = "         Use these tasks:"
        Me.Label1.Name = "Label1"
        '
        'Whattoshow
        '
        RibbonDropDownItemImpl1.Label = "All tasks"
        Me.Whattoshow.Items.Add(RibbonDropDownItemImpl1)
        Me.Whattoshow.Label = " "
        Me.Whattoshow.Name = "Whattoshow"
        Me.Whattoshow.ScreenTip = "TIP:"
        Me.Whattoshow.SuperTip = "Choose which tasks to take to Milestones"
        Me.Whattoshow.Text = Nothing
        '
        'Separator2
        '
        Me.Separator2.Name = "Separator2"
        '
        'CHKPpt
        '
        Me.CHKPpt.Label = "Send to PowerPoint"
        Me.CHKPpt.Name = "CHKPpt"
        Me.CHKPpt.ScreenTip = "TIP:"
        Me.CHKPpt.SuperTip = "Send the Milestones chart to PowerPoint"
        '
        'LastSettings
        '
        Me.LastSettings.Label = "Use last custom template"
        Me.LastSettings.Name = "LastSettings"
        Me.LastSettings.ScreenTip = "Tip:"
        Me.LastSettings.SuperTip = "Uses the most recently saved custom project template."
        '
        'Separator1
        '
        Me.Separator1.Name = "Separator1"
        '
        'RefreshChart
        '
        Me.RefreshChart.Image = CType(resources.GetObject("RefreshChart.Image"), System.Drawing.Image)
        Me.RefreshChart.Label = "Refresh Milestones"
        Me.RefreshChart.Name = "RefreshChart"
        Me.RefreshChart.ScreenTip = "TIP:"
        Me.RefreshChart.ShowImage = True
        Me.RefreshChart.SuperTip = "Update a Milestones chart with the latest dates from Project"
        '
        'CreateButton
        '
        Me.CreateButton.Image = CType(resources.GetObject("CreateButton.Image"), System.Drawing.Image)
        Me.CreateButton.Label = "Create"
        Me.CreateButton.Name = "CreateButton"
        Me.CreateButton.ScreenTip = "Make a great chart"
        Me.CreateButton.ShowImage = True
        '
        'Button1
        '
        Me.Button1.Label = "Create Project schedule from chart"
        Me.Button1.Name = "Button1"
        Me.Button1.ShowImage = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Ribbon1
        '
        Me.Name = "Ribbon1"
        Me.OfficeMenu.Items.Add(Me.CreateButton)
        Me.RibbonType = "Microsoft.Project.Project"
        Me.Tabs.Add(Me.Tab1)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        Me.Milestones.ResumeLayout(False)
        Me.Milestones.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Tab1 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Milestones As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents Button1 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents RefreshChart As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents CreateButton As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents CreateMilestones As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Whattoshow As Microsoft.Office.Tools.Ribbon.RibbonComboBox
    Friend WithEvents Separator1 As Microsoft.Office.Tools.Ribbon.RibbonSeparator
    Friend WithEvents CHKPpt As Microsoft.Office.Tools.Ribbon.RibbonCheckBox
    Friend WithEvents LastSettings As Microsoft.Office.Tools.Ribbon.RibbonCheckBox
    Friend WithEvents Separator2 As Microsoft.Office.Tools.Ribbon.RibbonSeparator
    Friend WithEvents Label1 As Microsoft.Office.Tools.Ribbon.RibbonLabel
End Class

Partial Class ThisRibbonCollection

    <System.Diagnostics.DebuggerNonUserCode()>
    Friend ReadOnly Property Ribbon1() As Ribbon1
        Get
            Return Me.GetRibbon(Of Ribbon1)()
        End Get
    End Property
End Class
