' Ribbon event handlers for the add-in: loading hands this ribbon to CustomUI.LoadCustomUI, and
' each button forwards its sender and event arguments unchanged to one CustomUI routine, so the
' behaviour of each button lives there.
Imports ProjectAddIn1.CommonFunctions1
Imports Microsoft.Office.Tools.Ribbon

Public Class Ribbon1
  Public altwsconnected As Integer
  Private Sub Ribbon1_Load(ByVal sender As System.Object, ByVal e As RibbonUIEventArgs) Handles MyBase.Load
    CustomUI.LoadCustomUI(Me)
  End Sub

  ''' <summary>
  ''' This button runs CustomUI.CreateSymbol; CustomUI.CreateMilestones is bound to
  ''' ObjMiles_CreateMilestones instead.
  ''' </summary>
  Private Sub ObjMiles_Makemilestones_Click(sender As Object, e As RibbonControlEventArgs) Handles ObjMiles_Makemilestones.Click
    CustomUI.CreateSymbol(sender, e)
  End Sub

  Private Sub ObjMiles_CreateMilestones_Click(sender As Object, e As RibbonControlEventArgs) Handles ObjMiles_CreateMilestones.Click
    CustomUI.CreateMilestones(sender, e)
  End Sub

	Private Sub ObjMiles_ImportTasks_Click(sender As Object, e As RibbonControlEventArgs) Handles ObjMiles_ImportTasks.Click
		CustomUI.ImportTasks(sender, e)
	End Sub

	Private Sub ObjMiles_SaveMilestones_Click(sender As Object, e As RibbonControlEventArgs) Handles ObjMiles_SaveMilestones.Click
    CustomUI.SaveMilestones(sender, e)
  End Sub

  Private Sub ObjMiles_RemoveSymbol_Click(sender As Object, e As RibbonControlEventArgs) Handles ObjMiles_RemoveSymbol.Click
    CustomUI.RemoveSymbol(sender, e)
  End Sub

  Private Sub ObjMiles_Options_Click(sender As Object, e As RibbonControlEventArgs) Handles ObjMiles_Options.Click
    CustomUI.Options(sender, e)
  End Sub

  Private Sub ObjMiles_Updatefromproject_Click(sender As Object, e As RibbonControlEventArgs) Handles ObjMiles_Updatefromproject.Click
    CustomUI.UpdateFromProject(sender, e)
  End Sub

  Private Sub ObjMiles_connectproject_Click(sender As Object, e As RibbonControlEventArgs) Handles ObjMiles_connectproject.Click
    ' The connect button opens the milestones file chooser rather than linking to a project
    ' directly.
    CustomUI.ChooseMilestonesFile(sender, e)
  End Sub

  Private Sub ObjMiles_exportfromproject_Click(sender As Object, e As RibbonControlEventArgs) Handles ObjMiles_exportfromproject.Click
    CustomUI.ExportMilestones(sender, e)
  End Sub

  Private Sub ObjMiles_AutosizeRows_Click(sender As Object, e As RibbonControlEventArgs) Handles ObjMiles_AutosizeRows.Click
    CustomUI.AutosizeRows(sender, e)
  End Sub

  ''' <summary>
  ''' Shares CustomUI.UpdateMilestones with ObjMiles_CreateProjectSchedule_Click, so both buttons
  ''' run the same routine.
  ''' </summary>
  Private Sub ObjMiles_updatemp_Click(sender As Object, e As RibbonControlEventArgs) Handles ObjMiles_updatemp.Click
    CustomUI.UpdateMilestones(sender, e)
  End Sub

  ''' <summary>
  ''' Labelled "Update Milestones from Project Schedule": it runs the update, as ObjMiles_updatemp
  ''' does, not ObjMiles_CreateSchedule's routine, which goes the other way.
  ''' </summary>
  Private Sub ObjMiles_CreateProjectSchedule_Click(sender As Object, e As RibbonControlEventArgs) Handles ObjMiles_CreateProjectSchedule.Click
    CustomUI.UpdateMilestones(sender, e)
  End Sub

  ''' <summary>
  ''' The only handler here that reaches CustomUI.CreateProjectScheduleFromMilestones, which builds
  ''' a Project schedule from the milestones chart.
  ''' </summary>
  Private Sub ObjMiles_CreateSchedule_Click(sender As Object, e As RibbonControlEventArgs) Handles ObjMiles_CreateSchedule.Click
    CustomUI.CreateProjectScheduleFromMilestones(sender, e)
  End Sub

End Class
