' Fills slot-indexed global arrays that describe how chart bars are drawn: one routine writes fill
' and line colors, the other writes numeric shape codes, pattern codes and a few colors, each for
' the slot named by its first argument. Every array write uses that same slot index, so one call
' changes only that slot and leaves all others as they were. The color routine first resets twelve
' color arrays to white fills and black lines and then overlays the chosen color set, while the
' shape routine resets nothing and only overwrites what its chosen case names. Because shape set 5
' also writes five colors, running the color routine afterwards replaces four of them, so call
' order decides which colors survive. Both routines log failures and return normally instead of
' raising.
Imports Microsoft.VisualBasic.FileIO
Imports System.Runtime.InteropServices.Marshal
Imports VB = Microsoft.VisualBasic
Imports System.Text.RegularExpressions.Regex
Imports System.Math

''' <summary>
''' Module members are callable unqualified across the project, and each array indexed below must
''' already be dimensioned to include every slot number a caller passes, or the first write throws
''' and the routine only logs.
''' </summary>
Module MPCWizFns

    ''' <summary>
    ''' Sets the twelve base color entries of one slot to defaults, white fills and black lines,
    ''' then overlays the palette picked by whichcolorset; entries the chosen case skips keep those
    ''' defaults. Both arguments are ByRef but only read, so callers' variables are never changed. A
    ''' whichcolorset outside 1 to 6 matches no case and leaves the pure defaults, e.g. 0 gives
    ''' white summary and normal symbols with black outlines and a black normal connector fill.
    ''' </summary>
    Public Sub Setsymbologycolors(ByRef WhichSymbologyToolboxset As Integer, ByRef whichcolorset As Integer)
        ' FNname is a shared variable overwritten on entry with the name of the routine now
        ' running; the error log call below also receives the name directly.
        FNname = "setsymbologycolors"
        ' Any exception in the body, such as an index outside an array's bounds, jumps to the
        ' Catch; assignments made before it stay in place, so if the arrays differ in size a slot
        ' can be left half-updated.
        Try

            ' RGB packs red + green*256 + blue*65536 into one Integer, so white is 16777215 and
            ' black is 0. This default pass runs on every call, so a slot switched away from a
            ' richer palette loses its old colors. BaselineSymbolFillColor,
            ' BaselineSymbolLineColor and baselinesummarysymbolfillcolor are not part of this
            ' reset and keep whatever an earlier call or the shape routine wrote unless the chosen
            ' case sets them.
            SummarySymbolFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
            SummarySymbolLineColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
            SummaryConnectorFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
            SummaryConnectorlinecolor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
            baselinesummaryconnectorfillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
            baselinesummaryconnectorlineColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
            NormalSymbolFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
            NormalSymbolLineColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
            NormalConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
            NormalConnectorLineColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
            BaselineConnectorFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
            BaselineConnectorLineColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)

            ' Each case assigns only the entries it wants different; every entry not named inside
            ' the case keeps the default written just above.
            Select Case whichcolorset
                ' The baseline summary connector fill and line and the normal connector fill are
                ' written with their default values, so the effective change is grey, 192 +
                ' 192*256 + 192*65536 = 12632256, on summary symbol, summary connector and normal
                ' symbol fills, plus a black baseline connector fill.
                Case 1  'grey
                    SummarySymbolFillColor(WhichSymbologyToolboxset) = RGB(192, 192, 192)
                    SummaryConnectorFillColor(WhichSymbologyToolboxset) = RGB(192, 192, 192)
                    baselinesummaryconnectorfillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
                    baselinesummaryconnectorlineColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
                    BaselineConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
                    NormalSymbolFillColor(WhichSymbologyToolboxset) = RGB(192, 192, 192)
                    NormalConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
                ' Summary symbol and connector share one color for both fill and line, 21 +
                ' 129*256 + 165*65536 = 10846485, while every baseline summary connector and
                ' baseline connector entry takes a second shared color for fill and line; the
                ' normal symbol and connector line colors stay at the black default.
                Case 2
                    SummarySymbolFillColor(WhichSymbologyToolboxset) = RGB(21, 129, 165)
                    SummarySymbolLineColor(WhichSymbologyToolboxset) = RGB(21, 129, 165)
                    SummaryConnectorFillColor(WhichSymbologyToolboxset) = RGB(21, 129, 165)
                    SummaryConnectorlinecolor(WhichSymbologyToolboxset) = RGB(21, 129, 165)

                    baselinesummaryconnectorfillColor(WhichSymbologyToolboxset) = RGB(241, 226, 131)
                    baselinesummaryconnectorlineColor(WhichSymbologyToolboxset) = RGB(241, 226, 131)
                    NormalSymbolFillColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)
                    NormalConnectorFillColor(WhichSymbologyToolboxset) = RGB(21, 129, 165)
                    BaselineConnectorFillColor(WhichSymbologyToolboxset) = RGB(241, 226, 131)
                    BaselineConnectorLineColor(WhichSymbologyToolboxset) = RGB(241, 226, 131)

                ' Only fills change here, plus the normal connector line; summary, baseline and
                ' normal symbol outlines and the summary and baseline connector lines stay black.
                ' It also writes BaselineSymbolFillColor, which the default pass does not touch.
                Case 3

                    SummaryConnectorFillColor(WhichSymbologyToolboxset) = RGB(153, 204, 255)
                    SummarySymbolFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 128)
                    NormalConnectorLineColor(WhichSymbologyToolboxset) = RGB(153, 204, 255)
                    NormalConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 128)

                    baselinesummaryconnectorfillColor(WhichSymbologyToolboxset) = RGB(51, 102, 153)
                    BaselineSymbolFillColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)


                    BaselineConnectorFillColor(WhichSymbologyToolboxset) = RGB(51, 102, 153)
                    NormalSymbolFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 128)


                ' Leaves every line color black and turns the summary connector fill from the
                ' white default to black. It is the only case that writes
                ' baselinesummarysymbolfillcolor, so other color sets leave that entry at whatever
                ' value it already had.
                Case 4

                    SummaryConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
                    SummarySymbolFillColor(WhichSymbologyToolboxset) = RGB(158, 54, 2)
                    NormalConnectorFillColor(WhichSymbologyToolboxset) = RGB(158, 54, 2)
                    baselinesummaryconnectorfillColor(WhichSymbologyToolboxset) = RGB(51, 102, 153)

                    BaselineSymbolFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
                    baselinesummarysymbolfillcolor(WhichSymbologyToolboxset) = RGB(253, 198, 164)
                    BaselineConnectorFillColor(WhichSymbologyToolboxset) = RGB(158, 54, 2)
                    NormalSymbolFillColor(WhichSymbologyToolboxset) = RGB(204, 102, 51)


                ' Writes all twelve defaulted entries plus BaselineSymbolFillColor and
                ' BaselineSymbolLineColor, so no default survives; summary entries and normal
                ' outlines and connectors share one color, and every baseline entry plus the
                ' normal symbol fill share another.
                Case 5
                    SummaryConnectorlinecolor(WhichSymbologyToolboxset) = RGB(0, 0, 128)
                    SummaryConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 128)
                    baselinesummaryconnectorlineColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)
                    baselinesummaryconnectorfillColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)

                    SummarySymbolFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 128)
                    SummarySymbolLineColor(WhichSymbologyToolboxset) = RGB(0, 0, 128)
                    BaselineSymbolFillColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)
                    BaselineSymbolLineColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)
                    BaselineConnectorFillColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)
                    BaselineConnectorLineColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)

                    NormalSymbolFillColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)
                    NormalSymbolLineColor(WhichSymbologyToolboxset) = RGB(0, 0, 128)
                    NormalConnectorLineColor(WhichSymbologyToolboxset) = RGB(0, 0, 128)
                    NormalConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 128)

                ' Gives summary, normal and baseline symbol outlines and both baseline connector
                ' outlines one shared color; the summary connector line and both normal connector
                ' colors are not written and stay black.
                Case 6 'brown
                    SummarySymbolFillColor(WhichSymbologyToolboxset) = RGB(112, 68, 20)
                    SummarySymbolLineColor(WhichSymbologyToolboxset) = RGB(112, 68, 20)
                    SummaryConnectorFillColor(WhichSymbologyToolboxset) = RGB(171, 119, 12)

                    baselinesummaryconnectorfillColor(WhichSymbologyToolboxset) = RGB(250, 237, 192)
                    baselinesummaryconnectorlineColor(WhichSymbologyToolboxset) = RGB(112, 68, 20)
                    BaselineConnectorFillColor(WhichSymbologyToolboxset) = RGB(250, 237, 192)
                    BaselineConnectorLineColor(WhichSymbologyToolboxset) = RGB(112, 68, 20)
                    NormalSymbolFillColor(WhichSymbologyToolboxset) = RGB(171, 119, 12)
                    NormalSymbolLineColor(WhichSymbologyToolboxset) = RGB(112, 68, 20)
                    BaselineSymbolFillColor(WhichSymbologyToolboxset) = RGB(112, 68, 20)
                    BaselineSymbolLineColor(WhichSymbologyToolboxset) = RGB(112, 68, 20)

            End Select
            ' Runs after the Select, so for slot 3 the baseline symbol fill is white whichever
            ' color set was chosen, overriding what cases 3 to 6 wrote; for color sets 1 and 2 it
            ' is the only write that entry gets in this routine.
            If WhichSymbologyToolboxset = 3 Then
                BaselineSymbolFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
            End If

        Catch ex As Exception
            ' The exception object is discarded and only a fixed code plus the routine name are
            ' logged; the Sub then returns normally, so callers cannot tell success from failure.
            Logerrormessage("E1", "setsymbologycolors")
        End Try
    End Sub
    ''' <summary>
    ''' Writes numeric shape codes, and in some cases pattern codes and colors, for one slot
    ''' according to the chosen symbology set. Nothing is reset first: every case from 1 to 15
    ''' writes all fourteen shape entries (start, finish and connector for summary and baseline
    ''' summary, plus milestone as well for normal and baseline), but pattern entries are written
    ''' only by the cases that name them, so an earlier set's patterns carry over. A value outside 1
    ''' to 15 changes nothing.
    ''' </summary>
    Public Sub Setupsymbologysets(ByRef WhichSymbologyToolboxset As Integer, ByRef whichmainsymbologyset As Integer)
        FNname = "setupsymbologysets"
        Try
            ' Codes are stored as given with no range check, so a new case must use codes that
            ' whatever reads these arrays accepts.
            Select Case whichmainsymbologyset
                ' Summary start and finish use different codes, 40 and 41, whereas normal start,
                ' finish and milestone all share 48 and baseline start, finish and milestone all
                ' share 47.
                Case 1
                    SummaryStartShape(WhichSymbologyToolboxset) = 40
                    Summaryfinishshape(WhichSymbologyToolboxset) = 41
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 20

                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 118
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 118
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 11

                    NormalStartShape(WhichSymbologyToolboxset) = 48
                    NormalFinishShape(WhichSymbologyToolboxset) = 48
                    NormalConnectorShape(WhichSymbologyToolboxset) = 20
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 48
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 47
                    BaselineStartShape(WhichSymbologyToolboxset) = 47
                    BaselineFinishShape(WhichSymbologyToolboxset) = 47
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 10

                ' Summary and normal bars get identical start, finish and connector codes (2, 1,
                ' 5), so the two kinds differ only by color; baseline start and finish reuse the
                ' baseline summary code 118.
                Case 2  'simple
                    SummaryStartShape(WhichSymbologyToolboxset) = 2
                    Summaryfinishshape(WhichSymbologyToolboxset) = 1
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 5

                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 118
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 118
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 10

                    NormalmilestoneShape(WhichSymbologyToolboxset) = 49
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 50
                    NormalStartShape(WhichSymbologyToolboxset) = 2
                    NormalFinishShape(WhichSymbologyToolboxset) = 1
                    NormalConnectorShape(WhichSymbologyToolboxset) = 5
                    BaselineStartShape(WhichSymbologyToolboxset) = 118
                    BaselineFinishShape(WhichSymbologyToolboxset) = 118
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 11

                ' First case here that writes BaselineConnectorLinePattern; sets 1 and 2 do not
                ' write it, so switching this slot from set 3 to set 1 keeps pattern 2.
                Case 3  'blackbottm
                    '46 black branch,47 blue square
                    SummaryStartShape(WhichSymbologyToolboxset) = 1
                    Summaryfinishshape(WhichSymbologyToolboxset) = 1
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 20

                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 10
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 118
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 118

                    NormalmilestoneShape(WhichSymbologyToolboxset) = 49
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 50

                    NormalStartShape(WhichSymbologyToolboxset) = 1
                    NormalFinishShape(WhichSymbologyToolboxset) = 1
                    NormalConnectorShape(WhichSymbologyToolboxset) = 19
                    BaselineStartShape(WhichSymbologyToolboxset) = 29 'inverted triangle blue
                    BaselineFinishShape(WhichSymbologyToolboxset) = 29
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 27 'blue arrowhead
                    BaselineConnectorLinePattern(WhichSymbologyToolboxset) = 2

                ' Writes the baseline summary and baseline connector line patterns with the same
                ' value 5, and the baseline bar codes (28, 28, 33) match the baseline summary
                ' codes exactly.
                Case 4  'red diamond pearl
                    SummaryStartShape(WhichSymbologyToolboxset) = 17
                    Summaryfinishshape(WhichSymbologyToolboxset) = 17
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 7
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 28
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 28
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 33
                    BaselinesummaryConnectorLinePattern(WhichSymbologyToolboxset) = 5
                    BaselineConnectorLinePattern(WhichSymbologyToolboxset) = 5
                    'keyline
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 29
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 51
                    NormalStartShape(WhichSymbologyToolboxset) = 47
                    NormalFinishShape(WhichSymbologyToolboxset) = 48
                    NormalConnectorShape(WhichSymbologyToolboxset) = 8

                    BaselineStartShape(WhichSymbologyToolboxset) = 28
                    BaselineFinishShape(WhichSymbologyToolboxset) = 28
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 33


                ' The only case that also writes colors: summary and normal connector fills black,
                ' baseline summary and baseline connector fills white, and baseline symbol fill
                ' white. Setsymbologycolors resets the first four, so if it runs after this
                ' routine they are replaced; BaselineSymbolFillColor survives unless color set 3
                ' to 6 or slot 3 is used.
                Case 5  'hybrid
                    SummaryStartShape(WhichSymbologyToolboxset) = 126
                    Summaryfinishshape(WhichSymbologyToolboxset) = 126
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 7
                    SummaryConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 125
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 125
                    baselinesummaryconnectorfillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 48
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 126
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 125
                    NormalConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
                    NormalStartShape(WhichSymbologyToolboxset) = 126 'cyan chevron
                    NormalFinishShape(WhichSymbologyToolboxset) = 126 'cyan chevron
                    NormalConnectorShape(WhichSymbologyToolboxset) = 7 'black line
                    BaselineStartShape(WhichSymbologyToolboxset) = 125 'gray chevron
                    BaselineFinishShape(WhichSymbologyToolboxset) = 125 'gray chevron
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 48 'white with gray outline
                    BaselineConnectorFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
                    BaselineSymbolFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
                ' The only case writing SummaryConnectorFillPattern; summary and normal bars share
                ' code 105 and both baseline kinds share 106.
                Case 6  'chevron
                    SummaryStartShape(WhichSymbologyToolboxset) = 105
                    Summaryfinishshape(WhichSymbologyToolboxset) = 105
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 106
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 106

                    NormalmilestoneShape(WhichSymbologyToolboxset) = 3
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 5
                    NormalStartShape(WhichSymbologyToolboxset) = 105
                    NormalFinishShape(WhichSymbologyToolboxset) = 105
                    BaselineStartShape(WhichSymbologyToolboxset) = 106
                    BaselineFinishShape(WhichSymbologyToolboxset) = 106

                    SummaryConnectorShape(WhichSymbologyToolboxset) = 20
                    SummaryConnectorFillPattern(WhichSymbologyToolboxset) = 5
                    NormalConnectorShape(WhichSymbologyToolboxset) = 20
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 10
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 10

                ' Writes BaselinesummaryConnectorLinePattern but not BaselineConnectorLinePattern,
                ' so the baseline bar pattern is inherited from the previous selection for this
                ' slot.
                Case 7  'arrowhead
                    SummaryStartShape(WhichSymbologyToolboxset) = 46
                    Summaryfinishshape(WhichSymbologyToolboxset) = 46
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 28
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 28

                    NormalmilestoneShape(WhichSymbologyToolboxset) = 48
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 47

                    NormalStartShape(WhichSymbologyToolboxset) = 48
                    NormalFinishShape(WhichSymbologyToolboxset) = 48
                    BaselineStartShape(WhichSymbologyToolboxset) = 47
                    BaselineFinishShape(WhichSymbologyToolboxset) = 47

                    SummaryConnectorShape(WhichSymbologyToolboxset) = 20
                    NormalConnectorShape(WhichSymbologyToolboxset) = 8
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 7
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 9
                    BaselinesummaryConnectorLinePattern(WhichSymbologyToolboxset) = 10
                ' Summary and normal bars share start, finish and connector codes (26, 26, 14), as
                ' do baseline and baseline summary (28, 28, 9), leaving the milestones as the only
                ' distinct symbols.
                Case 8  'rounded rectangle
                    SummaryStartShape(WhichSymbologyToolboxset) = 26
                    Summaryfinishshape(WhichSymbologyToolboxset) = 26
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 28
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 28

                    NormalmilestoneShape(WhichSymbologyToolboxset) = 12
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 13
                    NormalStartShape(WhichSymbologyToolboxset) = 26
                    NormalFinishShape(WhichSymbologyToolboxset) = 26
                    BaselineStartShape(WhichSymbologyToolboxset) = 28
                    BaselineFinishShape(WhichSymbologyToolboxset) = 28

                    SummaryConnectorShape(WhichSymbologyToolboxset) = 14
                    NormalConnectorShape(WhichSymbologyToolboxset) = 14
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 9
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 9
                    BaselineConnectorLinePattern(WhichSymbologyToolboxset) = 4
                ' Pairs the summary start and finish codes of set 1 (40, 41) with the baseline
                ' start and finish of set 8; BaselineConnectorLinePattern becomes 27 while the
                ' baseline summary pattern is left as it was.
                Case 9
                    SummaryStartShape(WhichSymbologyToolboxset) = 40
                    Summaryfinishshape(WhichSymbologyToolboxset) = 41
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 28
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 28

                    NormalmilestoneShape(WhichSymbologyToolboxset) = 45
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 46
                    NormalStartShape(WhichSymbologyToolboxset) = 26
                    NormalFinishShape(WhichSymbologyToolboxset) = 26
                    BaselineStartShape(WhichSymbologyToolboxset) = 28
                    BaselineFinishShape(WhichSymbologyToolboxset) = 28

                    SummaryConnectorShape(WhichSymbologyToolboxset) = 20
                    NormalConnectorShape(WhichSymbologyToolboxset) = 13
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 33
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 33
                    BaselineConnectorLinePattern(WhichSymbologyToolboxset) = 27

                ' The only case writing BaselinesummaryConnectorFillPattern; summary and normal
                ' connectors both use 20, and baseline and baseline summary connectors both use
                ' 10.
                Case 10 'diamond
                    SummaryStartShape(WhichSymbologyToolboxset) = 40
                    Summaryfinishshape(WhichSymbologyToolboxset) = 41


                    SummaryConnectorShape(WhichSymbologyToolboxset) = 20
                    NormalStartShape(WhichSymbologyToolboxset) = 28
                    NormalFinishShape(WhichSymbologyToolboxset) = 28
                    NormalConnectorShape(WhichSymbologyToolboxset) = 20
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 28
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 28

                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 10
                    BaselinesummaryConnectorFillPattern(WhichSymbologyToolboxset) = 4
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 38
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 39

                    BaselineStartShape(WhichSymbologyToolboxset) = 28
                    BaselineFinishShape(WhichSymbologyToolboxset) = 28
                    BaselineConnectorLinePattern(WhichSymbologyToolboxset) = 27
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 10

                ' Summary start and finish differ (44, 43) while normal ones match (31); both
                ' baseline connector line patterns are 6, and the milestones reuse the codes of
                ' set 4 (29, 51).
                Case 11 'triangleraycon
                    SummaryStartShape(WhichSymbologyToolboxset) = 44
                    Summaryfinishshape(WhichSymbologyToolboxset) = 43
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 5

                    NormalStartShape(WhichSymbologyToolboxset) = 31
                    NormalFinishShape(WhichSymbologyToolboxset) = 31
                    NormalConnectorShape(WhichSymbologyToolboxset) = 5

                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 118
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 118
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 9
                    BaselinesummaryConnectorLinePattern(WhichSymbologyToolboxset) = 6

                    NormalmilestoneShape(WhichSymbologyToolboxset) = 29
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 51
                    BaselineStartShape(WhichSymbologyToolboxset) = 118
                    BaselineFinishShape(WhichSymbologyToolboxset) = 118
                    BaselineConnectorLinePattern(WhichSymbologyToolboxset) = 6
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 9
                ' The only case that writes NormalConnectorLinePattern; baseline and baseline
                ' summary connectors share shape 9 but get different line patterns, 4 and 27.
                Case 12 'simple6
                    SummaryStartShape(WhichSymbologyToolboxset) = 2
                    Summaryfinishshape(WhichSymbologyToolboxset) = 1
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 20

                    NormalStartShape(WhichSymbologyToolboxset) = 107
                    NormalFinishShape(WhichSymbologyToolboxset) = 107
                    NormalConnectorShape(WhichSymbologyToolboxset) = 1
                    NormalConnectorLinePattern(WhichSymbologyToolboxset) = 4
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 118
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 118
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 9
                    BaselinesummaryConnectorLinePattern(WhichSymbologyToolboxset) = 27

                    NormalmilestoneShape(WhichSymbologyToolboxset) = 2
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 1
                    BaselineStartShape(WhichSymbologyToolboxset) = 108
                    BaselineFinishShape(WhichSymbologyToolboxset) = 108
                    BaselineConnectorLinePattern(WhichSymbologyToolboxset) = 4
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 9

                ' Swaps the bar roles of set 1: normal start and finish use 47 and baseline uses
                ' 48, while the milestones keep set 1's values of 48 for normal and 47 for
                ' baseline.
                Case 13 'elliptical
                    SummaryStartShape(WhichSymbologyToolboxset) = 27
                    Summaryfinishshape(WhichSymbologyToolboxset) = 27
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 8
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 28
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 28

                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 37
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 48
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 47
                    NormalStartShape(WhichSymbologyToolboxset) = 47
                    NormalFinishShape(WhichSymbologyToolboxset) = 47
                    NormalConnectorShape(WhichSymbologyToolboxset) = 10
                    BaselineStartShape(WhichSymbologyToolboxset) = 48
                    BaselineFinishShape(WhichSymbologyToolboxset) = 48
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 20

                ' Summary, baseline summary, normal and baseline start and finish all use code 28,
                ' so bars are told apart only by connector code and color; no pattern entries are
                ' written.
                Case 14 'happy face/smile

                    SummaryStartShape(WhichSymbologyToolboxset) = 28
                    Summaryfinishshape(WhichSymbologyToolboxset) = 28
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 7
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 35

                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 28
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 28

                    NormalmilestoneShape(WhichSymbologyToolboxset) = 5
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 42

                    NormalStartShape(WhichSymbologyToolboxset) = 28
                    NormalFinishShape(WhichSymbologyToolboxset) = 28
                    NormalConnectorShape(WhichSymbologyToolboxset) = 34

                    BaselineStartShape(WhichSymbologyToolboxset) = 28
                    BaselineFinishShape(WhichSymbologyToolboxset) = 28
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 19

                ' Assigns exactly the same values as set 14, so the two selections give identical
                ' output; editing one case does not change the other.
                Case 15 'tombstone
                    SummaryStartShape(WhichSymbologyToolboxset) = 28
                    Summaryfinishshape(WhichSymbologyToolboxset) = 28
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 7
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 35

                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 28
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 28

                    NormalmilestoneShape(WhichSymbologyToolboxset) = 5
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 42

                    NormalStartShape(WhichSymbologyToolboxset) = 28
                    NormalFinishShape(WhichSymbologyToolboxset) = 28
                    NormalConnectorShape(WhichSymbologyToolboxset) = 34

                    BaselineStartShape(WhichSymbologyToolboxset) = 28
                    BaselineFinishShape(WhichSymbologyToolboxset) = 28
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 19


            End Select
        Catch ex As Exception
            ' Failures are logged under code E1 with this routine's name and swallowed; since
            ' nothing was reset first, a failure partway leaves the slot with a mix of old and new
            ' entries.
            Logerrormessage("E1", "setupsymbologysets")
        End Try
    End Sub
End Module
