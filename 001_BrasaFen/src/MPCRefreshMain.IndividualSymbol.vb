Partial Module MPCRefreshMain

    Public Function getusagetypeofsymbol(ByRef mlstask As Integer, ByRef nsym As Integer, ByVal ObjMilestones As Object) As String
        getusagetypeofsymbol = "normal"
        Try

            Dim n As Integer
            n = ObjMilestones.getsymbolproperty(mlstask, nsym, "symboltype")

            ' Only symbol types 1 to 64 are looked up in the toolbox. Any other type, or any
            ' exception, returns "normal".
            If n > 0 And n < 65 Then
                getusagetypeofsymbol = LCase(ObjMilestones.GetToolboxSymbolProperty(n, "usage"))

            End If
        Catch ex As Exception

        End Try


    End Function
    Public Sub colorthissymbolred(ByVal ObjMilestones As Object, ByVal mlstask As Integer, ByVal nsym As Integer)
        ' The symbol, both connectors and vertical connector overrides 1 to 5 are all set red.
        ObjMilestones.setsymbolproperty(mlstask, nsym, "Symbolcolor", RGB(255, 0, 0))
        ObjMilestones.setsymbolproperty(mlstask, nsym, "Connector1Color", RGB(255, 0, 0))
        ObjMilestones.setsymbolproperty(mlstask, nsym, "Connector2Color", RGB(255, 0, 0))
        ObjMilestones.setsymbolproperty(mlstask, nsym, "VerticalConnectorLineColorOverride", RGB(255, 0, 0), 1)
        ObjMilestones.setsymbolproperty(mlstask, nsym, "VerticalConnectorLineColorOverride", RGB(255, 0, 0), 2)
        ObjMilestones.setsymbolproperty(mlstask, nsym, "VerticalConnectorLineColorOverride", RGB(255, 0, 0), 3)
        ObjMilestones.setsymbolproperty(mlstask, nsym, "VerticalConnectorLineColorOverride", RGB(255, 0, 0), 4)
        ObjMilestones.setsymbolproperty(mlstask, nsym, "VerticalConnectorLineColorOverride", RGB(255, 0, 0), 5)

    End Sub
    Public Sub RefreshindividualsymbolSmartly(ByVal Mlstask As Integer, ByVal Nsym As Integer, ByVal BIsStartSymbol As Boolean, ByVal Currentuniqueid As String, ByVal ObjProject As Microsoft.Office.Interop.MSProject.Project, ByVal ObjMilestones As Object)
        Dim pctcmplt As Double
        Dim pctcmpltsymbol As Double
        Dim pctcmpltdiff As Double
        Dim e As String
        Try
            ' The shared field name is normalised in place to lower case with spaces removed, on
            ' every call.
            MPCWizMain.PercentCompleteField = LCase(Replace(MPCWizMain.PercentCompleteField, " ", ""))
            'first get the percentcompletevalue directly using the formula or field name given in the wizard
            pctcmplt = MPCWizFns.Getpercentcompletevalue(MPCWizMain.PercentCompleteField, tsk, ObjProject, ObjMilestones)
            If ObjMilestones.ismilestone(Mlstask, Nsym) = 1 Then


                'If e.g. percentcompleteoveride is used, a two-line summary symbol will show the same percentcomplete
                'on both lines unless a specific percent 1 override is used. Therefore if refreshing is required
                'a separate percent1 override is used.

                If BIsStartSymbol = False Then
                    ' End symbols fill only at 100 percent; start symbols use 0.
                    ObjMilestones.setsymbolproperty(Mlstask, Nsym, "100PercentNeededToFillMilestones", 1)
                Else
                    ObjMilestones.setsymbolproperty(Mlstask, Nsym, "100PercentNeededToFillMilestones", 0)

                End If
            End If

            pctcmpltsymbol = ObjMilestones.getsymbolproperty(Mlstask, Nsym, "Percent1Override")
            pctcmpltdiff = Math.Abs(pctcmpltsymbol - pctcmplt)
            ' Differences of 0.5 or less are ignored, so a symbol at 40 with the task at 40.3 is
            ' neither rewritten nor logged.
            If pctcmpltdiff > 0.5 Then
                If BIsStartSymbol = True Or pctcmplt > 99 Then
                    If pctcmpltsymbol >= 0 Then
                        'could be less than 0 if we missed the progressstatus on a previous attempt at refreshing.
                        'In this case ignore it, otherwise it will creep up again when we refresh
                        If Mlstask < 9999 Then
                            bThisTaskChanged(Mlstask) = True
                        End If
                        refreshoutputstring = "Task row: " & Mlstask & " Symbol: " & Nsym & " UID: " & Currentuniqueid & " Old: " & pctcmpltsymbol & "%,  New: " & pctcmplt & "%"
                        WriteOutRefreshRecord(refreshoutputstring, ObjMilestones)
                        WriteOutRefreshRecord(" ", ObjMilestones)
                        Logthis2(refreshoutputstring, ObjMilestones)
                        Logthis2(" ", ObjMilestones)
                    End If
                End If
                ObjMilestones.setsymbolproperty(Mlstask, Nsym, "Percent1Override", pctcmplt)
            End If

        Catch ex As Exception
            e = "error refreshing task: " & Mlstask & "symbol: " & Nsym
            Logerrormessage(e, "refreshindividualsymbolSmartly")
        End Try
    End Sub


End Module
