' Prints the refresh report text file through a PrintDocument, paging it line by line; the OK
' button hides the form and runs the shared cleanup.
Imports System.Drawing.Printing
Imports System.IO

Public Class FormRefreshReport
    Public TextToBePrinted As String
    Private printFont As Font
    Private streamToPrint As StreamReader

    Private Sub BTNPrintReport_Click(ByVal sender As Object, ByVal e As EventArgs)
        FileClose(MPCRefreshMain.filenumber)
        TryPrinting()
    End Sub

    ''' <summary>
    ''' The report file is closed first so the StreamReader can open it; Print runs the page handler
    ''' for every page before the Finally closes the stream.
    ''' </summary>
    Public Sub TryPrinting()
        Try
            FileClose(MPCRefreshMain.filenumber)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Try
            Dim pd As PrintDocument = New PrintDocument
            Dim dlg As PrintDialog = New PrintDialog With {.Document = pd}
            dlg.Document = pd
            AddHandler pd.PrintPage, AddressOf pd_PrintPage
            streamToPrint = New StreamReader(MPCRefreshMain.refreshfilename)
            Try
                printFont = New Font("Arial", 10)
                pd.Print()
            Finally
                streamToPrint.Close()
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim lineHeight As Single = printFont.GetHeight(ev.Graphics)
        Dim y As Single = ev.MarginBounds.Top
        Dim line As String
        ' The y = Top test forces at least one line per page even when a line is taller than the
        ' margin area; with Top 100, Bottom 1000 and a 16 unit line, lines start at 100, 116 and
        ' so on up to 980, giving 56 per page.
        Do While y + lineHeight <= ev.MarginBounds.Bottom OrElse y = ev.MarginBounds.Top
            line = streamToPrint.ReadLine()
            If line Is Nothing Then Exit Do
            ev.Graphics.DrawString(line, printFont, Brushes.Black, ev.MarginBounds.Left, y)
            y += lineHeight
        Loop
        ev.HasMorePages = (streamToPrint.Peek() >= 0)
    End Sub

    Private Sub BTNOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTNOK.Click
        Me.Hide()
        CleanupAndEnd(MPCWizFns.tempprojobject, MPCWizFns.tempmilesobject)
    End Sub

    Private Sub FormRefreshReport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    End Sub
End Class
