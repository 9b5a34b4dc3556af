Imports System
Imports System.Math
Imports System.Data.OleDb
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports Microsoft.Office.Interop
Imports ProjectAddIn1.MEMain
Imports BrasaFen.MPCWizMain
Imports BrasaFen.MPCWizFns
Imports BrasaFen.CommonFunctions1, BrasaFen.MPCWizData
Imports BrasaFen
Imports System.Windows.Forms

''' <summary>
''' Options for percentage-complete bars: picks whether status comes from a date or a number field
''' and stores the chosen field name under "spibarstring".
''' </summary>
Public Class FormWizardChartTypesoptions      ' something about percentage completed varbars

  ''' <summary>
  ''' Settings are already saved as they change, so OK only returns to the chart-type step.
  ''' </summary>
  Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    Logthis("1", "Button1_Click ChartTypesOptions")
    Shownewform(FormWizardChartTypesx, Me)
  End Sub


  Private Sub CBEV_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles CBEV.TextChanged
    fnname = "frm_chartTypesNew_ev_TextChanged"

  End Sub

  Private Sub CBEV_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs)
    fnname = "frm_chartTypesNew_ev_SelectedIndexChanged"
    valuesetalignment = Trim(CBEV.Text)
  End Sub
  Private Sub CBEVPBOptionalField_SelectedIndexChanged(sender As Object, e As EventArgs)
    spibarstring = LCase(Replace(CBEV.Text, " ", ""))
    Saveregistrysetting("spibarstring", spibarstring)
  End Sub

  Private Sub CBEV_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles CBEV.Leave
    fnname = "frm_chartTypesNew_ev_Leave"
    valuesetalignment = Trim(CBEV.Text)
  End Sub

  Sub setevdboptions()
    If ptemplatename = "evspipercentagebar" Then
      RBEVPBdatefieldforstatus.Visible = True
      CBEV.Visible = True
    Else
      RBEVPBdatefieldforstatus.Visible = False
      CBEV.Visible = False
    End If
  End Sub

  Private Sub FormWizardChartTypesEVoptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    ' Only X and Y are applied; the zero width and height are ignored.
    Me.SetBounds(SmarterC1INT(Milesxpos + 500), SmarterC1INT(Milesypos + 200), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)

    MoveTheForm(Me)
    TopMost = True
    Dim n As Integer
    ' Items here carry a space, as in "Number 3"; choosing one is saved as "number3".
    For n = 1 To 20
      CBEV.Items.Add("Number " & Trim(Str(n)))
    Next


  End Sub


  Private Sub RBEVPBdatefieldforstatus_CheckedChanged(sender As Object, e As EventArgs) Handles RBEVPBdatefieldforstatus.CheckedChanged


        Logthis("1", "frmChartTypes_MinorType_EVPBdatefieldforstatus_CheckedChanged")
    ' CheckedChanged also fires on the button being cleared, so only the newly checked one
    ' rebuilds the list.
    If RBEVPBdatefieldforstatus.Checked Then
      spibartype = "date"
      ' Clearing first keeps the list from growing each time the radio buttons are switched.
      CBEV.Items.Clear()
      Dim n As Integer
      For n = 1 To 10
        CBEV.Items.Add("date" & n)
      Next
      CBEV.Text = "date1"
      spibarstring = "date1"
      Saveregistrysetting("spibarstring", "date1")

    End If


  End Sub


  Private Sub rbnumber_CheckedChanged(sender As Object, e As EventArgs) Handles rbnumber.CheckedChanged

    Logthis("1", "EVPBNumberorSPIfieldforstatus_CheckedChanged")

    If rbnumber.Checked Then

      spibartype = "number"
      CBEV.Items.Clear()
      CBEV.Items.Add("spi")
      Dim n As Integer
      For n = 1 To 20
        CBEV.Items.Add("number" & n)
      Next
      spibarstring = "spi"
      CBEV.Text = "spi"
      Saveregistrysetting("spibarstring", "spi")


    End If

  End Sub

  Private Sub CBEV_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles CBEV.SelectedIndexChanged

    spibarstring = LCase(Replace(CBEV.Text, " ", ""))
    Saveregistrysetting("spibarstring", spibarstring)

  End Sub

  Private Sub FormWizardChartTypesoptions_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
    MoveTheForm(Me)
  End Sub
End Class
