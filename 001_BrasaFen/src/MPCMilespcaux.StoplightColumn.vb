' Sets up a stoplight indicator column and its two companion value columns on a late-bound
' milestones chart object, then adds matching legend entries. The stoplight type set elsewhere
' decides how the companion columns are filled: from two number fields, two date fields, one
' number field or task status. It also decides how the stoplight column is computed from them. The
' four field names come from registry settings and are kept in module-level fields for other
' routines. Each stage sits in its own Try block, so a failure is logged as E1 to E4 and the
' following stages still run.
Imports MSProject = Microsoft.Office.Interop.MSProject

Partial Module MPCMilespcaux

    ''' <summary>
    ''' Uses three adjacent columns starting at StoplightColumnnumber: the stoplight column, then
    ''' the baseline or optional values column, then the actual values column; ObjMilestones is
    ''' typed Object, so every dotted call is resolved at run time.
    ''' </summary>
    Sub SetUpStoplightColumn2(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
      ' note:  this module has calculationcolumns prefixed with "calculation" to distinguish it from the global mpc routines 
        Dim istoplightcolumnnumber As Integer, ibaselineoptionalcolumnnumber As Integer
        Dim iactualstoplightcolumnnumber As Integer, ilegendentries As Integer
        Dim vsettings As String, vsettingdetail As String, vdefaultsetting As String

        With ObjMilestones
            Try
                FNname = "setupstoplightcolumn2"

                ' A negative column number means no stoplight column is wanted; the jump skips all
                ' setup, including the legend, and only sets errortext.
                If StoplightColumnnumber < 0 Then GoTo finishup ' nothing to do
                istoplightcolumnnumber = StoplightColumnnumber
                ' Example: with StoplightColumnnumber 5, the companion columns are 6 and 7 and
                ' nextrightcolumn becomes 8, so later column setup starts to the right of this
                ' block.
                ibaselineoptionalcolumnnumber = istoplightcolumnnumber + 1
                iactualstoplightcolumnnumber = ibaselineoptionalcolumnnumber + 1
                ' nextrightcolumn is module-level and is set before any call to the chart object,
                ' so it is advanced even if the following steps fail.
                nextrightcolumn = iactualstoplightcolumnnumber + 1

                ' FixedUpText is applied to the module-level Stoplighttype in place, so later
                ' readers see the normalized value.
                Stoplighttype = FixedUpText(Stoplighttype)
                ' get any registry settings for the next 4 settings and initialize them
                vsettingdetail = "stoplightnumberfieldA"
                ' Each of the four settings falls back to "none" and is normalized with
                ' FixedUpText before it is stored in the module-level field that the values-column
                ' routines below receive.
                vdefaultsetting = "none"
                vsettings = GetRegistrysetting(vsettingdetail, vdefaultsetting) ' will create one if none was available
                stoplightnumberfieldA = FixedUpText(vsettings)
                vsettingdetail = "stoplightnumberfieldb"
                vdefaultsetting = "none"
                vsettings = GetRegistrysetting(vsettingdetail, vdefaultsetting) ' will create one if none was available
                stoplightnumberfieldB = FixedUpText(vsettings)
                vsettingdetail = "stoplightdatefieldA"
                vdefaultsetting = "none"
                vsettings = GetRegistrysetting(vsettingdetail, vdefaultsetting) ' will create one if none was available
                stoplightdatefieldA = FixedUpText(vsettings)
                vsettingdetail = "stoplightdatefieldb"
                vdefaultsetting = "none"
                vsettings = GetRegistrysetting(vsettingdetail, vdefaultsetting) ' will create one if none was available
                stoplightdatefieldB = FixedUpText(vsettings)

                ' The singlenumber legend branch sets this column's width again later.
                .setcolumnproperty(StoplightColumnnumber, "DisplayJulianAsDate", 0)
                ' widen it for now to prevent a crash
                .setcolumnwidth(istoplightcolumnnumber, 1)
            Catch ex As Exception
                ' The variable that held the setting name is reused as the error code passed to
                ' Logerrormessage; E1 covers reading settings and preparing the stoplight column.
                vsettingdetail = "E1"
                Logerrormessage(vsettingdetail, "setupstoplightcolumn2")
            End Try
            'now set up the two extra columns
            Try

                ' LCase makes this match case-insensitive; a type that matches no case leaves both
                ' companion columns unfilled, and the later stages still run.
                Select Case LCase(Stoplighttype)
                    Case "singlenumber"
                        ' singlenumber fills only the first companion column, which the stoplight
                        ' column then compares against.
                        Setupvaluescolumnfornumbers(ibaselineoptionalcolumnnumber, stoplightnumberfieldA, _
                                              ObjProject, ObjMilestones)
                    Case "comparetwonumbercolumns"
                        Setupvaluescolumnfornumbers(ibaselineoptionalcolumnnumber, stoplightnumberfieldA, _
                                              ObjProject, ObjMilestones)
                        ' The two-column cases fill both companions, which become Factor1 and
                        ' Factor2 of the calculation set up below.
                        Setupvaluescolumnfornumbers(iactualstoplightcolumnnumber, stoplightnumberfieldB, _
                                             ObjProject, ObjMilestones)
                    Case "comparetwodatecolumns"
                        Setupvaluescolumnfordate(ibaselineoptionalcolumnnumber, stoplightdatefieldA, _
                                              ObjProject, ObjMilestones)
                        Setupvaluescolumnfordate(iactualstoplightcolumnnumber, stoplightdatefieldB, _
                                             ObjProject, ObjMilestones)
                    ' basedonstatus fills only the first companion column, from task status
                    ' instead of a named field.
                    Case "basedonstatus"
                        Setupvaluescolumnforstatus(ibaselineoptionalcolumnnumber, _
                                             ObjProject, ObjMilestones)
                End Select
            Catch ex As Exception
                ' E2 covers the values-column setup.
                vsettingdetail = "E2"
                Logerrormessage(vsettingdetail, "setupstoplightcolumn2")
            End Try

            ' The status case sets up the values column directly and builds no calculation; every
            ' other type sets up the stoplight column itself.
            Try
                ' set up the four stoplight columns
                If Stoplighttype = "basedonstatus" Then
                    ' handle that one differntly
                    ' can set up quite well at once
                    ibaselineoptionalcolumnnumber = StoplightColumnnumber
                    ' In the status case the column roles shift left by one: with
                    ' StoplightColumnnumber 5, column 5 becomes the values column and compares
                    ' against column 6, which Setupvaluescolumnforstatus filled above.
                    iactualstoplightcolumnnumber = istoplightcolumnnumber + 1
                    ' Symbol slots 29 and 30 are shared toolbox symbols that the legend entries
                    ' below also use, so retyping a slot here changes how the legend draws it too.
                    .settoolboxsymbolproperty(29, "type", 3) 'use a triangle for comparing two numbers case
                    .settoolboxsymbolproperty(30, "type", 70) 'use a diamond for comparing 2 date case
                    .setcolumnproperty(iactualstoplightcolumnnumber, "SmartColumn", "none")
                    .setcolumnproperty(ibaselineoptionalcolumnnumber, "SmartColumn", "values")
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "ColumnToCompare", iactualstoplightcolumnnumber)
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Type", 3)
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Indicatortype", 2)
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Displaynumberalso", 0) ' dont display numbers
                    ' Each condition ties one status text to a symbol and color: schedule to green
                    ' 29, complete to dark blue 30, future to blue 29, late to red 29.
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Condition1Symbol", 29) ' green triangle
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Condition2Symbol", 30) ' blue diamond
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Condition3Symbol", 29) ' triangle
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Condition4Symbol", 29) ' red triangle
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Condition1SymbolColor", RGB(0, 255, 0)) ' green 
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Condition2SymbolColor", RGB(0, 0, 128)) ' blue 
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Condition3SymbolColor", RGB(0, 0, 255))
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Condition4SymbolColor", RGB(255, 0, 0)) ' red
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Condition1Status", 1)
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Condition2Status", 1)
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Condition3Status", 1)
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Condition4Status", 1)
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Condition1CompareText", "schedule")
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Condition2CompareText", "complete")
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Condition3CompareText", "future")
                    .setcalculationcolumnproperties(ibaselineoptionalcolumnnumber, "Condition4CompareText", "late")
                Else
                    'set up a single calculation column for numbers
                    If Stoplighttype <> "singlenumber" Then
                        ' Any type other than singlenumber, including one that matched no case
                        ' above, makes the stoplight column a calculation over the two companion
                        ' columns, combined by operator code 2.
                        .setcolumnproperty(istoplightcolumnnumber, "SmartColumn", "Calculation")
                        .setcalculationcolumnproperties(istoplightcolumnnumber, "Type", "0")
                        .setcalculationcolumnproperties(istoplightcolumnnumber, "Factor1", ibaselineoptionalcolumnnumber)
                        .setcalculationcolumnproperties(istoplightcolumnnumber, "Factor2", iactualstoplightcolumnnumber)
                        .setcalculationcolumnproperties(istoplightcolumnnumber, "Operator", 2)
                    Else ' there is only the one natural column
                        ' singlenumber uses a Values column compared against the single companion
                        ' column with compare type 3, the same type the status case uses.
                        .setcolumnproperty(istoplightcolumnnumber, "SmartColumn", "Values")
                        .setcalculationcolumnproperties(istoplightcolumnnumber, "ColumnToCompare", ibaselineoptionalcolumnnumber)
                        .setcalculationcolumnproperties(istoplightcolumnnumber, "Type", "3")
                    End If
                    ' Settings from here on apply to both the calculation and the singlenumber
                    ' layouts.
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "AddPercentSign", 0)
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "ShowResultAsPercent", 0)
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "DoNotCalculateOnSummaryLine", 0)
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "IndicatorType", 2)
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "DisplaynumberAlso", 0)
                    ' Only slot 29 is retyped here, since all three number conditions share that
                    ' symbol and differ only by color.
                    .settoolboxsymbolproperty(29, "type", 4) 'use a triangle for comparing two numbers case
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "Condition1Symbol", 29) 'tells what ST should do for each condition
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "Condition1SymbolColor", RGB(0, 255, 0)) ' green
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "Condition2Symbol", 29)
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "Condition2SymbolColor", RGB(255, 255, 0)) ' yellow
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "Condition3Symbol", 29)
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "Condition3SymbolColor", RGB(255, 0, 0)) ' red
                    ' The ranges sort the compared value into bands: 0.5 falls in condition 1 and
                    ' shows green, 0 lies between -0.01 and 0.01 and shows yellow, and -3 falls in
                    ' condition 3 and shows red; the 99999999999999 bounds act as open ends.
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "Condition1LowValue", 0.02)
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "Condition1HighValue", 99999999999999)
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "Condition1Status", 1)
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "Condition2LowValue", -0.01)
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "Condition2HighValue", 0.01)
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "Condition2Status", 1)
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "Condition3LowValue", -99999999999999)
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "Condition3HighValue", -0.02)
                    .setcalculationcolumnproperties(istoplightcolumnnumber, "Condition3Status", 1)
                    .setcolumnproperty(istoplightcolumnnumber, "DisplayColumnAsCurrency", 0)
                    ' fix up column header on column 4
                    .setcolumnproperty(istoplightcolumnnumber, "ColumnHeadingLine1", ganttstoplighttitle)
                    .setcolumnproperty(istoplightcolumnnumber, "ColumnHeadingLine2", "")
                    .setcolumnproperty(istoplightcolumnnumber, "JustShowKeyedValueInSummaryLines", 1)
                End If
            Catch ex As Exception
                ' E3 covers the configuration of the stoplight or status values column.
                vsettingdetail = "E3"
                Logerrormessage(vsettingdetail, "setupstoplightcolumn2")
            End Try
            ' last set the stoplight legend
            If BUsingCustomConstructTemplate Then
                ' use current legend stuff from the template
            Else 'generate some default legend stuff
                ' Runs only without a custom construct template; with a template, its legend is
                ' kept as is and the iShowLegend check below is skipped too.
                Try
                    ' New entries are appended after the existing ones: with 2 entries already
                    ' present, the number and date cases write entries 3, 4 and 5, and the status
                    ' case also writes entry 6.
                    ilegendentries = .getlegendproperty(0, "TotalNumberOfEntries")
                    .setlegendproperty("entriesperrow", 4)
                    Select Case LCase(Stoplighttype)
                        Case "comparetwodatecolumns", "comparetwonumbercolumns"
                            ' The text joins ganttstoplight1 and ganttstoplight2 with a comparison
                            ' sign, and the colors mirror the column conditions: green for
                            ' condition 1, yellow for 2, red for 3.
                            .setlegendtext(ilegendentries + 1, ganttstoplight1 + ">", ganttstoplight2)
                            .setlegendsymbology(ilegendentries + 1, 29, 0, 0) ' triangle
                            .setlegendtext(ilegendentries + 2, ganttstoplight1 + "=", ganttstoplight2)
                            .setlegendsymbology(ilegendentries + 2, 29, 0, 0) ' triangle
                            .setlegendtext(ilegendentries + 3, ganttstoplight1 + "<", ganttstoplight2)
                            .setlegendsymbology(ilegendentries + 3, 29, 0, 0) ' triangle

                            .setlegendproperty("symbol1coloroverride", RGB(0, 255, 0), ilegendentries + 1) 'green
                            .setlegendproperty("symbol1coloroverride", RGB(255, 255, 0), ilegendentries + 2) 'yellow
                            .setlegendproperty("symbol1coloroverride", RGB(255, 0, 0), ilegendentries + 3) 'red
                        Case "singlenumber"
                            ' This branch also sets the stoplight column width and its Values mode
                            ' again, repeating the column setup above.
                            .setcolumnwidth(istoplightcolumnnumber, 1)
                            .setcolumnproperty(istoplightcolumnnumber, "SmartColumn", "Values")
                            .setlegendtext(ilegendentries + 1, ganttstoplight1 + "> 0", "")
                            .setlegendsymbology(ilegendentries + 1, 29, 0, 0) ' triangle
                            .setlegendtext(ilegendentries + 2, ganttstoplight1 + "= 0", "")
                            .setlegendsymbology(ilegendentries + 2, 29, 0, 0) ' triangle
                            .setlegendtext(ilegendentries + 3, ganttstoplight1 + "< 0", "")
                            .setlegendsymbology(ilegendentries + 3, 29, 0, 0) ' triangle
                            ' fix up the symbol colors
                            .setlegendproperty("symbol1coloroverride", RGB(0, 255, 0), ilegendentries + 1) 'green
                            .setlegendproperty("symbol1coloroverride", RGB(255, 255, 0), ilegendentries + 2) 'yellow
                            .setlegendproperty("symbol1coloroverride", RGB(255, 0, 0), ilegendentries + 3) 'red
                            ' generate the legend for status based
                        Case "basedonstatus"
                            ' Entry order matches the condition order on the values column, so
                            ' entry 1 describes condition 1 with the same symbol and color.
                            .setlegendtext(ilegendentries + 1, "On Schedule", "")
                            .setlegendsymbology(ilegendentries + 1, 29, 0, 0) ' triangle
                            .setlegendtext(ilegendentries + 2, "Complete", "")
                            .setlegendsymbology(ilegendentries + 2, 30, 0, 0) ' diamond
                            .setlegendtext(ilegendentries + 3, "Future", "")
                            .setlegendsymbology(ilegendentries + 3, 29, 0, 0) ' triangle
                            .setlegendtext(ilegendentries + 4, "Late", "")
                            .setlegendsymbology(ilegendentries + 4, 29, 0, 0) ' triangle
                            .setlegendproperty("symbol1coloroverride", RGB(0, 255, 0), ilegendentries + 1) 'green
                            .setlegendproperty("symbol1coloroverride", RGB(0, 0, 128), ilegendentries + 2) 'blue
                            .setlegendproperty("symbol1coloroverride", RGB(0, 0, 255), ilegendentries + 3)
                            .setlegendproperty("symbol1coloroverride", RGB(255, 0, 0), ilegendentries + 4) 'red

                    End Select
                Catch ex As Exception
                    ' E4 covers building the legend entries; the legend height check below still
                    ' runs after a failure here.
                    vsettingdetail = "E4"
                    Logerrormessage(vsettingdetail, "setupstoplightcolumn2")
                End Try
                ' An iShowLegend of 0 hides the legend by giving it zero height, after the entries
                ' have already been added.
                If iShowLegend = 0 Then
                    .SetLegendHeight(0)
                End If
            End If ' end of generating default legend  if not customized
finishup:
            ' Reached both after full setup and through the early jump, so errortext is "finish"
            ' in either case.
            errortext = "finish"
        End With

    End Sub

   
End Module
