' Shows the refresh report text from a setting read through Getregistrysetting, with "Refresh
' Complete" passed as the default. On load, the form copies the text to the clipboard, writes it
' to a file in the documents folder and tells the user where it went on three labels. Both the OK
' button and closing the window call cleanupandend.
Imports System
Imports System.Drawing
Imports System.IO
Imports System.IO.File
Imports System.Drawing.Printing
Imports system.windows.Forms

Public Class FormRefreshReport
    Public TextToBePrinted As String
    Private printFont As Font
    Private streamToPrint As StreamReader

    Private Sub BTNOK_Click(sender As Object, e As EventArgs) Handles BTNOK.Click
        Me.Hide() : cleanupandend()
    End Sub

    Private Sub FrmRefreshReport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        cleanupandend()
    End Sub

    Private Sub FrmRefreshReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MoveTheForm(Me)
        MoveTheForm(Me)

        Try
            Dim Docfolder As String = OBJMilestonesTemp.GetMyDocumentsFolder
            Dim reportfile As Object = Docfolder & "\milesrefreshfile.txt"
            Dim SettingName = "refreshreportstring", DefaultValue As String = "Refresh Complete"
            Dim refreshreportstring As Object = Getregistrysetting(SettingName, DefaultValue)
            My.Computer.Clipboard.SetText(refreshreportstring)
            ' Passing False overwrites any earlier report instead of appending to it.
            My.Computer.FileSystem.WriteAllText(reportfile, refreshreportstring, False) ' save as file
            Dim rep1 As String = "Report is saved to: ", REP2 As String = reportfile, REP3 As String = "Additionally, the report is on the clipboard."

            ' The labels are only filled once the clipboard copy and file write have succeeded.
            ReportLine1.Text = reP1 : ReportLine2.Text = REP2 : REPORTLINE3.Text = REP3


        Catch ex As Exception
            ' Any failure in reading, copying or writing leaves the labels unset and shows only
            ' this generic message.
            MsgBox("trouble loading refresh report")
        End Try

    End Sub


End Class
