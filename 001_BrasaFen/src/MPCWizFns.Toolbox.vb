' Sets up the chart toolbox on a late-bound milestones object, using per-scheme symbology tables
' indexed by WhichSymbologyToolbox. Setuptoolbox logs its entry and returns early for custom
' templates. It then clamps the scheme index and fills one group at a time: summary, normal,
' floating, baseline, baseline summary, milestone and resource-cell symbols and connectors, ending
' with baseline colour overrides for a few schemes. Most writes go through the Settoolbox helper
' routines, each passed the object as its last argument. The summary step writes back into the
' shared NormalConnectorFillColor table, so the groups must run in this order. Any exception is
' logged as E1 and ends the setup early.
Option Explicit On
Imports System.Threading.Thread
Partial Module MPCWizFns



    ''' <summary>
    ''' ObjMilestones is typed Object and only Option Explicit is set, so every member call on it is
    ''' late-bound. A misspelled member or wrong argument only fails at run time, where the Catch
    ''' below handles it.
    ''' </summary>
    Public Sub Setuptoolbox(ByVal ObjMilestones As Object)
        FNname = "setuptoolbox"
        ' Entry is logged before the custom-template check, so calls that change nothing are still
        ' logged.
        Logthis("1", "setuptoolbox", ObjMilestones)

        Try
            ' With the customtemplate main, the toolbox keeps whatever settings it already has and
            ' no property is touched.
            If WhichMain = "customtemplate" Then Exit Sub
            ' Vertical connector 1 is set directly on the object rather than through a helper,
            ' with a fixed black colour and rounded corners.
            ObjMilestones.SetToolboxVerticalConnectorProperty(1, "Type", 1)
            ObjMilestones.SetToolboxVerticalConnectorProperty(1, "color", RGB(0, 0, 0))
            ObjMilestones.SetToolboxVerticalConnectorProperty(1, "Roundedcorners", "on")
            ' The arguments 11, 6 and 12 match the symbols 11 and 12 and connector 6 that the
            ' baseline-summary section configures further down. They are only registered when
            ' isBaselineOn is exactly 1.
            If isBaselineOn = 1 Then
                ObjMilestones.setbaselinesummarysymbols(11, 6, 12)
            End If
            ' Clamps the scheme index so every table lookup below stays within
            ' 1..maxsymbologychoices. For example, 0 or maxsymbologychoices+1 both become 1.
            If WhichSymbologyToolbox < 1 Or WhichSymbologyToolbox > maxsymbologychoices Then WhichSymbologyToolbox = 1
            ' The summary group is symbols 1 and 2 with connector 1, matching the summary section
            ' below.
            ObjMilestones.setsummarysymbols(1, 1, 2)
            ' Only the value 1 turns fill-to-status on. Any other value, including 0, turns it off
            ' for both connectors and symbols.
            If isDateSensitive = 1 Then
                ObjMilestones.setconnectorfilltostatus("on")
                ObjMilestones.setsymbolfilltostatus("on")
            Else
                ObjMilestones.setconnectorfilltostatus("off")
                ObjMilestones.setsymbolfilltostatus("off")
            End If

            '-----------summary
            Dim Lcolor As Integer
            Lcolor = RGB(255, 255, 255)
            ' Summary start and finish symbols (1 and 2) take their shapes from the scheme and
            ' share one vertical level.
            Settoolboxsymbolproperty(1, "type", SummaryStartShape(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolproperty(2, "type", Summaryfinishshape(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolproperty(1, "verticallevel", summaryLevel(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolproperty(2, "verticallevel", summaryLevel(WhichSymbologyToolbox), ObjMilestones)
            ' For colour tables, -1 means leave the toolbox colour as it is; any other value is
            ' applied. For example, RGB(0,0,0) is 0, which passes the > -1 test, so black is
            ' applied.
            If SummaryConnectorlinecolor(WhichSymbologyToolbox) > -1 Then SettoolboxHorizontalConnectorColor(1, "outlinecolor", SummaryConnectorlinecolor(WhichSymbologyToolbox), ObjMilestones)
            If SummaryConnectorFillColor(WhichSymbologyToolbox) > -1 Then
                SettoolboxHorizontalConnectorColor(1, "fillcolor", SummaryConnectorFillColor(WhichSymbologyToolbox), ObjMilestones)
                ' Copies the summary connector fill into the normal table for this scheme. The
                ' normal and floating connector colour steps later in this routine then use it.
                ' The change stays in the shared array for later calls too.
                NormalConnectorFillColor(WhichSymbologyToolbox) = SummaryConnectorFillColor(WhichSymbologyToolbox)
            End If
            If SummarySymbolLineColor(WhichSymbologyToolbox) > -1 Then
                Settoolboxsymbolcolor(1, "outlinecolor", SummarySymbolLineColor(WhichSymbologyToolbox), ObjMilestones)
                Settoolboxsymbolcolor(2, "outlinecolor", SummarySymbolLineColor(WhichSymbologyToolbox), ObjMilestones)
            End If
            If SummarySymbolFillColor(WhichSymbologyToolbox) > -1 Then
                Settoolboxsymbolcolor(1, "fillcolor", SummarySymbolFillColor(WhichSymbologyToolbox), ObjMilestones)
                Settoolboxsymbolcolor(2, "fillcolor", SummarySymbolFillColor(WhichSymbologyToolbox), ObjMilestones)
            End If
            SettoolboxHorizontalConnectorProperty(1, "type", SummaryConnectorShape(WhichSymbologyToolbox), ObjMilestones)
            ' For patterns, 0 or below means leave unchanged, unlike colours, which use -1 as the
            ' skip value.
            If SummaryConnectorFillPattern(WhichSymbologyToolbox) > 0 Then SettoolboxHorizontalConnectorProperty(1, "FillPattern", SummaryConnectorFillPattern(WhichSymbologyToolbox), ObjMilestones)
            If SummaryConnectorLinePattern(WhichSymbologyToolbox) > 0 Then SettoolboxHorizontalConnectorProperty(1, "linePattern", SummaryConnectorLinePattern(WhichSymbologyToolbox), ObjMilestones)
            '----------------normal
            Settoolboxsymbolproperty(3, "type", NormalStartShape(WhichSymbologyToolbox), ObjMilestones)
            ' Normal symbols 3 and 4 are coloured from the scheme tables unconditionally; a -1
            ' entry is passed through as is.
            Settoolboxsymbolcolor(3, "fillcolor", NormalSymbolFillColor(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolcolor(3, "outlinecolor", NormalSymbolLineColor(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolcolor(4, "fillcolor", NormalSymbolFillColor(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolcolor(4, "outlinecolor", NormalSymbolLineColor(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolproperty(4, "type", NormalFinishShape(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolproperty(3, "verticallevel", NormalLevel(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolproperty(4, "verticallevel", NormalLevel(WhichSymbologyToolbox), ObjMilestones)
            SettoolboxHorizontalConnectorProperty(2, "type", NormalConnectorShape(WhichSymbologyToolbox), ObjMilestones)
            If NormalConnectorFillPattern(WhichSymbologyToolbox) > 0 Then SettoolboxHorizontalConnectorProperty(2, "FillPattern", NormalConnectorFillPattern(WhichSymbologyToolbox), ObjMilestones)
            If NormalConnectorLinePattern(WhichSymbologyToolbox) > 0 Then SettoolboxHorizontalConnectorProperty(2, "linePattern", NormalConnectorLinePattern(WhichSymbologyToolbox), ObjMilestones)
            If NormalConnectorFillColor(WhichSymbologyToolbox) > -1 Then SettoolboxHorizontalConnectorColor(2, "fillcolor", NormalConnectorFillColor(WhichSymbologyToolbox), ObjMilestones)
            If NormalConnectorLineColor(WhichSymbologyToolbox) > -1 Then SettoolboxHorizontalConnectorColor(2, "outlinecolor", NormalConnectorLineColor(WhichSymbologyToolbox), ObjMilestones)
            '----------------floating
            Settoolboxsymbolproperty(15, "type", NormalStartShape(WhichSymbologyToolbox), ObjMilestones)
            If NormalConnectorFillColor(WhichSymbologyToolbox) > -1 Then SettoolboxHorizontalConnectorColor(2, "fillcolor", NormalConnectorFillColor(WhichSymbologyToolbox), ObjMilestones)
            If NormalConnectorLineColor(WhichSymbologyToolbox) > -1 Then SettoolboxHorizontalConnectorColor(2, "outlinecolor", NormalConnectorLineColor(WhichSymbologyToolbox), ObjMilestones)
            ' Floating symbols are forced to red fill and outline whatever scheme is chosen.
            Settoolboxsymbolcolor(15, "fillcolor", RGB(255, 0, 0), ObjMilestones)
            Settoolboxsymbolcolor(15, "outlinecolor", RGB(255, 0, 0), ObjMilestones)
            Settoolboxsymbolcolor(16, "fillcolor", RGB(255, 0, 0), ObjMilestones)
            Settoolboxsymbolcolor(16, "outlinecolor", RGB(255, 0, 0), ObjMilestones)
            Settoolboxsymbolproperty(16, "type", NormalFinishShape(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolproperty(15, "verticallevel", NormalLevel(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolproperty(16, "verticallevel", NormalLevel(WhichSymbologyToolbox), ObjMilestones)
            '-------------floating connector
            SettoolboxHorizontalConnectorProperty(8, "type", NormalConnectorShape(WhichSymbologyToolbox), ObjMilestones)
            If NormalConnectorFillPattern(WhichSymbologyToolbox) > 0 Then SettoolboxHorizontalConnectorProperty(8, "FillPattern", NormalConnectorFillPattern(WhichSymbologyToolbox), ObjMilestones)
            If NormalConnectorLinePattern(WhichSymbologyToolbox) > 0 Then SettoolboxHorizontalConnectorProperty(8, "linePattern", NormalConnectorLinePattern(WhichSymbologyToolbox), ObjMilestones)
            ' The scheme's normal connector colours only decide whether connector 8 is coloured;
            ' when they are not -1, the colour applied is always red.
            If NormalConnectorFillColor(WhichSymbologyToolbox) > -1 Then SettoolboxHorizontalConnectorColor(8, "fillcolor", RGB(255, 0, 0), ObjMilestones)
            If NormalConnectorLineColor(WhichSymbologyToolbox) > -1 Then SettoolboxHorizontalConnectorColor(8, "outlinecolor", RGB(255, 0, 0), ObjMilestones)

            '------------baseline
            If BaselineConnectorLinePattern(WhichSymbologyToolbox) > 0 Then SettoolboxHorizontalConnectorProperty(3, "linePattern", BaselineConnectorLinePattern(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolcolor(5, "fillcolor", BaselineSymbolFillColor(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolcolor(6, "fillcolor", BaselineSymbolFillColor(WhichSymbologyToolbox), ObjMilestones)
            ' The outline of baseline symbols uses the fill-colour table, so outline and fill come
            ' out the same colour.
            Settoolboxsymbolcolor(5, "outlinecolor", BaselineSymbolFillColor(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolcolor(6, "outlinecolor", BaselineSymbolFillColor(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolproperty(5, "type", BaselineStartShape(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolproperty(6, "type", BaselineFinishShape(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolproperty(5, "verticallevel", BaselineLevel(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolproperty(6, "verticallevel", BaselineLevel(WhichSymbologyToolbox), ObjMilestones)
            SettoolboxHorizontalConnectorProperty(3, "type", BaselineConnectorShape(WhichSymbologyToolbox), ObjMilestones)
            If BaselineConnectorFillPattern(WhichSymbologyToolbox) > 0 Then SettoolboxHorizontalConnectorProperty(3, "FillPattern", BaselineConnectorFillPattern(WhichSymbologyToolbox), ObjMilestones)
            If BaselineConnectorFillColor(WhichSymbologyToolbox) > -1 Then SettoolboxHorizontalConnectorColor(3, "fillcolor", BaselineConnectorFillColor(WhichSymbologyToolbox), ObjMilestones)
            If BaselineConnectorLineColor(WhichSymbologyToolbox) > -1 Then SettoolboxHorizontalConnectorColor(3, "outlinecolor", BaselineConnectorLineColor(WhichSymbologyToolbox), ObjMilestones)
            '------------baseline summary
            Settoolboxsymbolproperty(11, "type", BaselineSummaryStartShape(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolproperty(12, "type", Baselinesummaryfinishshape(WhichSymbologyToolbox), ObjMilestones)
            If baselinesummarysymbollineColor(WhichSymbologyToolbox) > -1 Then
                Settoolboxsymbolcolor(11, "outlinecolor", baselinesummarysymbollineColor(WhichSymbologyToolbox), ObjMilestones)
                Settoolboxsymbolcolor(12, "outlinecolor", baselinesummarysymbollineColor(WhichSymbologyToolbox), ObjMilestones)
            End If
            ' These pattern and shape checks use > -1, so a value of 0 is applied here. In the
            ' summary, normal and floating groups a 0 pattern is skipped.
            If BaselinesummaryConnectorFillPattern(WhichSymbologyToolbox) > -1 Then SettoolboxHorizontalConnectorProperty(6, "FillPattern", BaselinesummaryConnectorFillPattern(WhichSymbologyToolbox), ObjMilestones)
            If baselinesummaryconnectorlineColor(WhichSymbologyToolbox) > -1 Then SettoolboxHorizontalConnectorColor(6, "OutlineColor", baselinesummaryconnectorlineColor(WhichSymbologyToolbox), ObjMilestones)
            If baselinesummaryconnectorfillColor(WhichSymbologyToolbox) > -1 Then SettoolboxHorizontalConnectorColor(6, "fillcolor", baselinesummaryconnectorfillColor(WhichSymbologyToolbox), ObjMilestones)
            If BaselinesummaryConnectorLinePattern(WhichSymbologyToolbox) > -1 Then SettoolboxHorizontalConnectorProperty(6, "linePattern", BaselinesummaryConnectorLinePattern(WhichSymbologyToolbox), ObjMilestones)
            If BaselinesummaryConnectorShape(WhichSymbologyToolbox) > -1 Then SettoolboxHorizontalConnectorProperty(6, "type", BaselinesummaryConnectorShape(WhichSymbologyToolbox), ObjMilestones)

            ' Milestone symbols 7 and 8 only receive a shape; no colour or level is set for them
            ' here.
            Settoolboxsymbolproperty(7, "type", NormalmilestoneShape(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolproperty(8, "type", BaselinemilestoneShape(WhichSymbologyToolbox), ObjMilestones)
            '---------resource cells
            Settoolboxsymbolproperty(13, "type", NormalStartShape(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolproperty(14, "type", NormalFinishShape(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolproperty(13, "verticallevel", NormalLevel(WhichSymbologyToolbox), ObjMilestones)
            Settoolboxsymbolproperty(14, "verticallevel", NormalLevel(WhichSymbologyToolbox), ObjMilestones)
            SettoolboxHorizontalConnectorProperty(7, "type", NormalConnectorShape(WhichSymbologyToolbox), ObjMilestones)
            '---------------------------------------
            If WhichSymbologyToolbox = 3 Then
                Settoolboxsymbolcolor(5, "fillcolor", RGB(255, 255, 255), ObjMilestones)
                Settoolboxsymbolcolor(6, "fillcolor", RGB(255, 255, 255), ObjMilestones)
                Settoolboxsymbolcolor(5, "outlinecolor", RGB(0, 0, 0), ObjMilestones)
                Settoolboxsymbolcolor(6, "outlinecolor", RGB(0, 0, 0), ObjMilestones)
            End If
            If WhichSymbologyToolbox = 15 Then
                Settoolboxsymbolcolor(5, "fillcolor", RGB(255, 255, 255), ObjMilestones)
                Settoolboxsymbolcolor(6, "fillcolor", RGB(255, 255, 255), ObjMilestones)
                Settoolboxsymbolcolor(5, "outlinecolor", RGB(0, 0, 0), ObjMilestones)
                Settoolboxsymbolcolor(6, "outlinecolor", RGB(0, 0, 0), ObjMilestones)
            End If
            If WhichSymbologyToolbox = 27 Then
                Settoolboxsymbolcolor(5, "fillcolor", RGB(255, 255, 255), ObjMilestones)
                Settoolboxsymbolcolor(6, "fillcolor", RGB(255, 255, 255), ObjMilestones)
                Settoolboxsymbolcolor(5, "outlinecolor", RGB(0, 0, 0), ObjMilestones)
                Settoolboxsymbolcolor(6, "outlinecolor", RGB(0, 0, 0), ObjMilestones)
            End If
            If WhichSymbologyToolbox = 39 Then
                Settoolboxsymbolcolor(5, "fillcolor", RGB(255, 255, 255), ObjMilestones)
                Settoolboxsymbolcolor(6, "fillcolor", RGB(255, 255, 255), ObjMilestones)
                Settoolboxsymbolcolor(5, "outlinecolor", RGB(0, 0, 0), ObjMilestones)
                Settoolboxsymbolcolor(6, "outlinecolor", RGB(0, 0, 0), ObjMilestones)
            End If
            If WhichSymbologyToolbox = 51 Then
                Settoolboxsymbolcolor(5, "fillcolor", RGB(255, 255, 255), ObjMilestones)
                Settoolboxsymbolcolor(6, "fillcolor", RGB(255, 255, 255), ObjMilestones)
                Settoolboxsymbolcolor(5, "outlinecolor", RGB(0, 0, 0), ObjMilestones)
                Settoolboxsymbolcolor(6, "outlinecolor", RGB(0, 0, 0), ObjMilestones)
            End If
        Catch ex As Exception
            ' Only a code and the routine name are logged; the exception text is not passed. Steps
            ' after the failing call do not run, so the toolbox is left partly configured.
            Logerrormessage("E1", "setuptoolbox")
        End Try
    End Sub
End Module
