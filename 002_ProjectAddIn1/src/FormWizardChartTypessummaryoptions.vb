' Options form for summary chart types that holds one checkbox. On load the checkbox is set from
' the stored "iScatterSymbolsonPresentationTimeline" setting through SetCheckBoxValue. Clicking
' Button2 reads the checkbox back into the shared variable before handing over to
' FormWizardChartTypesx.
Imports System
Imports System.Math
Imports System.Data.OleDb
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports Microsoft.Office.Interop
Imports ProjectAddIn1.MEMain
Imports BrasaFen

Public Class FormWizardChartTypessummaryoptions      ' something about percentage completed varbars
  Private Sub FormWizardChartTypessummaryoptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    TopMost = True
    iScatterSymbolsonPresentationTimeline = SetCheckBoxValue(CHKscattersymbolsvertically, "iScatterSymbolsonPresentationTimeline")

  End Sub
  Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
    iScatterSymbolsonPresentationTimeline = Getcheckboxvalue(CHKscattersymbolsvertically, "iScatterSymbolsonPresentationTimeline")
    Logthis("1", "Button3_Click x")

    Shownewform(FormWizardChartTypesx, Me)
  End Sub

  Private Sub FormWizardChartTypessummaryoptions_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
    MoveTheForm(Me)
  End Sub
End Class
