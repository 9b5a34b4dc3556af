' Writes a percent-complete value onto the current task's bars through a late-bound milestones
' object, with one routine for ordinary tasks and one for coded summaries. Both sort the task's
' symbols, count the bars whose toolbox usage is "normal", and remember the first one. They then
' write either a task-wide percent or a "percent1override" on that first bar. Both read the shared
' currenttask to pick the row, and they set FNname and errortext before doing any work.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Module MPCMilespcaux
    Public Sub MilesSetPercentComplete(percentcomplete As Double, ObjProject As Microsoft.Office.Interop.MSProject.Project, ObjMilestones As Object)

        'This macro sets the percent complete

        Dim oMiles As Object
        Dim dperc As Double
        Dim intNormal As Integer
        Dim iMilesnums As Integer
        Dim iBar As Integer
        Dim sUsagetype As String
        Dim i As Integer
        Dim intFirstBar As Integer
        oMiles = ObjMilestones
        FNname = "MilesSetPercentComplete"
        errortext = "percent complete"
        Dim finishdate As String
        ' The registry value defaults to "0", so unless it is set to 1 the whole task gets the
        ' percent rather than a single bar.
        setpercentcompleteforindividualbars = Getregistrysetting("setpercentcompleteforindividualbars", "0")
        intFirstBar = 0
        intNormal = 0
        ' Sorting comes first because intFirstBar is a position in the sorted order of the line's
        ' symbols.
        oMiles.sortsymbols(currenttask)
        If CInt(percentcomplete) >= 0 And CInt(percentcomplete) <= 100 Then
            Try
                ' If this call fails, iMilesnums stays 0 and the loop is skipped. With no normal
                ' bars counted, nothing is written.
                iMilesnums = SmartStringToInt(oMiles.getnumberofsymbolsinline(currenttask), 1)
            Catch ex As Exception
                Logerrormessage("E1", "MilesSetPercentComplete")
            End Try
            Try
                For i = 1 To iMilesnums
                    iBar = SmartStringToInt(oMiles.getsymbolproperty(currenttask, i, "symboltype"), 1)
                    ' A symbol type outside 1–64 abandons the whole call at resumehere, even if
                    ' normal bars were already counted.
                    If iBar < 1 Or iBar > 64 Then GoTo resumehere
                    sUsagetype = oMiles.gettoolboxsymbolproperty(iBar, "usage")
                    If LCase(sUsagetype) = "normal" Then
                        intNormal = intNormal + 1
                        If intFirstBar = 0 Then intFirstBar = i
                    End If
                Next i
            Catch ex As Exception
                Logerrormessage("E2", "MilesSetPercentComplete")
            End Try
            Try
                finishdate = oMiles.getcurrentdate
                'percent complete...
                dperc = Smartobjecttostringtodouble2(percentcomplete)
                If dperc < 0.0# Then dperc = 0.0#

                '===============================================
                'add percent complete rules 17.5
                'new line - if more than one bar, set the individual percent complete only
                If intNormal > 0 Then
                    ' Setting 1 marks only the first normal bar, and any other value sets the
                    ' whole task. Either way the task needs at least one normal bar.
                    If setpercentcompleteforindividualbars = 1 Then
                        ' Only the first normal bar gets the override, and any later normal bars
                        ' are left unchanged.
                        If intFirstBar > 0 Then oMiles.setsymbolproperty(currenttask, intFirstBar, "percent1override", dperc)
                    Else
                        ' With the setting off, every bar on the task is governed by the task-wide
                        ' percent.
                        oMiles.setpercentcomplete(currenttask, dperc)
                    End If
                End If
                '===============================================
            Catch ex As Exception
                Logerrormessage("E3", "MilesSetPercentComplete")
            End Try
        End If

resumehere:
        ' Releases the late-bound reference on every path, including the early jump.
        oMiles = Nothing

    End Sub

    Public Sub MilesSetPercentCompleteCodedSummary(percentcomplete As Double, ObjProject As Microsoft.Office.Interop.MSProject.Project, ObjMilestones As Object)

        'This macro sets the percent complete of a coded summary
        'Hacked from MilesSetPercentcomplete above 17.5

        Dim oMiles As Object
        Dim dperc As Double
        Dim intNormal As Integer
        Dim iBar As Integer
        Dim sUsagetype As String
        Dim i As Integer
        Dim intFirstBar As Integer
        Dim iMilesnums As Integer
        Dim finishdate As String
        oMiles = ObjMilestones
        FNname = "MilesSetPercentCompleteCodedSummary"

        errortext = "percent complete"

        ' XML files skip this routine entirely and write nothing.
        If bIsFileXML Then GoTo exitsub

        intFirstBar = 0
        intNormal = 0
        oMiles.sortsymbols(currenttask)
        If CInt(percentcomplete) >= 0 And CInt(percentcomplete) <= 100 Then
            Try
                iMilesnums = SmartStringToInt(oMiles.getnumberofsymbolsinline(currenttask), 1)
                For i = 1 To iMilesnums
                    iBar = SmartStringToInt(oMiles.getsymbolproperty(currenttask, i, "symboltype"), 1)
                    ' As in the first routine, an out-of-range symbol type ends the call with
                    ' nothing written.
                    If iBar < 1 Or iBar > 64 Then GoTo exitsub
                    sUsagetype = oMiles.gettoolboxsymbolproperty(iBar, "usage")
                    If LCase(sUsagetype) = "normal" Then
                        intNormal = intNormal + 1
                        If intFirstBar = 0 Then intFirstBar = i
                    End If
                Next i
            Catch ex As Exception
                Logerrormessage("E1", "MilesSetPercentCompleteCodedSummary")
            End Try
            ' Without a normal bar there is nothing to carry an override, so the routine exits.
            If intNormal < 1 Then GoTo exitsub
            Try
                finishdate = oMiles.getcurrentdate
                'percent complete...
                dperc = percentcomplete
                If dperc < 0.0# Then dperc = 0.0#

                '========================================================================================
                'add percentcomplete rules 17.5
                If intNormal > 1 Then
                    ' With two or more normal bars, the first one takes the given percent
                    ' directly.
                    If intFirstBar > 0 Then oMiles.setsymbolproperty(currenttask, intFirstBar, "percent1override", dperc)
                ElseIf intNormal > 0 Then
                    ' With exactly one normal bar, the override stays 0 until the input reaches
                    ' 100. For example, 60 writes 0 and 100 writes 100.
                    If dperc < 100.0# Then
                        If intFirstBar > 0 Then oMiles.setsymbolproperty(currenttask, intFirstBar, "percent1override", 0)
                    Else
                        If intFirstBar > 0 Then oMiles.setsymbolproperty(currenttask, intFirstBar, "percent1override", dperc)
                    End If
                End If
                '========================================================================================
            Catch ex As Exception
                Logerrormessage("E2", "MilesSetPercentCompleteCodedSummary")
            End Try
        End If

exitsub:
        ' Cleared on both the normal path and every exitsub jump.
        oMiles = Nothing

    End Sub

End Module
