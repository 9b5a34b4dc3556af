' Writes task notes onto milestone symbols of a schedule drawn through the late-bound
' ObjMilestones object, applies page-size and formatting options, and adds a stoplight column. The
' two note routines share the module flag bnotesok: after either one fails it is set False, and
' every later note call returns at once. PutOutAllTasksStandardOptions resets numberofindicators,
' sets the page size from pagesizex and pagesizey unless WhichMain is "customtemplate", then hands
' off to PutOutTasks. Standardopts2 fills those same page-size fields from the object, but only in
' the custom-template case, and much of the branching depends on the shared WhichMain and
' ptemplatename values.
Imports Microsoft.Office.Core
Imports System.Math
Imports Microsoft.Office.Interop.MSProject
Imports MSProject = Microsoft.Office.Interop.MSProject
Imports System.Runtime.InteropServices


Partial Module MPCMilespcaux

    ''' <summary>
    ''' Searches the row's symbols for one whose tag contains the given type, writes the note onto
    ''' the first match and styles it by template; the row itself is never changed.
    ''' </summary>
    Sub PutOutNotesOnSchedule(ByRef row As Integer, ByVal symboltype As String, ByVal tsknotestring As String, ByVal xoffset As Integer, ByVal yoffset As Integer, ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        'This Sub add a note to the schedule on a specified row.. The row # and symbol type  is known,
        'Assumes that we have a value from getnumberofsymbolsinline, so end with note added, but remain at same line

        Dim j, imilestonesymbols, tm, foundit As Integer
        Dim symtag2, line2 As String

        Try

            ' The setting is read again on each call (default 0) and later becomes
            ' SymbolNoteDisplay.
            iShowNotesOnSchedule = Getregistrysettinginteger("ishownotesonschedule", 0)


            With ObjMilestones
                FNname = "PutOutNotesOnSchedule"


                If Not bnotesok Then Exit Sub

                symboltype = FixedUpText(symboltype)



                ' The commas make a match need the type bounded by commas inside the tag, so ",a,"
                ' matches a tag containing ",a," but not one containing ",ab,".
                symboltype = "," & symboltype & ","

                'does this line have the right symbol already?
                .refreshtask(row)
                foundit = 0
                ' If the count is zero or less the loop never runs, foundit stays 0 and the sub
                ' returns below.
                imilestonesymbols = SmartStringToInt(.getnumberofsymbolsinline(row), 1)

                For j = 1 To imilestonesymbols
                    symtag2 = .getsymbolproperty(row, j, "symboltag")
                    line2 = LCase(symtag2)

                    tm = InStr(line2, symboltype)
                    If tm > 0 Then
                        ' Only the first matching symbol is used; later matches on the same row
                        ' are ignored.
                        foundit = j
                        Exit For
                    End If
                Next

                ' With no matching symbol the note is silently dropped.
                If foundit = 0 Then Exit Sub

                If Len(tsknotestring) > 0 Then

                    tsknotestring = Fixupsymbolnote(tsknotestring)
                    .setsymbolproperty(row, foundit, "SymbolNotes", tsknotestring)

                    ' Custom templates keep only the note text and get none of the styling below.
                    If WhichMain = "customtemplate" Then Exit Sub
                    If ptemplatename <> "basicgantt4" Then
                        .setsymbolproperty(row, foundit, "SymbolNoteFontSize", 8)
                        .setsymbolproperty(row, foundit, "SymbolNoteDisplay", iShowNotesOnSchedule)
                        .setsymbolproperty(row, foundit, "SymbolNoteFrameDisplay", 1)
                        .setsymbolproperty(row, foundit, "SymbolNoteFrameColor", RGB(0, 0, 0))
                        .setsymbolproperty(row, foundit, "SymbolNoteShadowColor", RGB(255, 255, 255))
                        .setsymbolproperty(row, foundit, "SymbolNoteBackgroundColor", RGB(255, 255, 255))
                        .setsymbolproperty(row, foundit, "SymbolNoteFrameDisplay", 0)
                        .setsymbolproperty(row, foundit, "SymbolNoteyoffset", yoffset)
                        .setsymbolproperty(row, foundit, "SymbolNotexoffset", xoffset)
                        .setsymbolproperty(row, foundit, "SymbolNoteSpecialEffects", 9)


                    End If

                    'If note has been placed Then set these special effects:
                    If ptemplatename = "basicgantt4" Then

                        ' For basicgantt4 the offsets are fixed at 7 and 7, so the xoffset and
                        ' yoffset arguments are not used.
                        .setsymbolproperty(row, foundit, "SymbolNoteyoffset", 7)
                        .setsymbolproperty(row, foundit, "SymbolNotexoffset", 7)


                    End If

                End If


            End With

        Catch ex As Exception
            Dim SErrString As String
            SErrString = "E6 -task row: " & row
            Logerrormessage(SErrString, "PutOutNotesOnSchedule")
            ' Clearing the flag turns off all later note output, not just this row's.
            bnotesok = False
        End Try


    End Sub
    ''' <summary>
    ''' Unlike PutOutNotesOnSchedule, the caller gives the symbol index directly, so no tag search
    ''' is done and no styling is applied.
    ''' </summary>
    Sub PutOutNotes(ByRef tsk As MSProject.Task, ByRef row As Integer, ByRef symbol As Integer, ByVal ObjMilestones As Object)
        Dim tsknotestring As String
        Try

            With ObjMilestones

                FNname = "PutOutNotes"

                ' The task's Notes are read before the bnotesok check, so reading them can still
                ' raise and log an error.
                tsknotestring = tsk.Notes

                If Not bnotesok Then Exit Sub
                ' Notes of zero or one character are skipped.
                If Len(tsknotestring) <= 1 Then Exit Sub

                tsknotestring = Fixupsymbolnote(tsknotestring)

                .setsymbolproperty(row, symbol, "SymbolNotes", tsknotestring)

            End With
        Catch ex As Exception
            bnotesok = False

            Logerrormessage("E1 - task row: " & row, "PutOutNotes")
        End Try


    End Sub
    Sub Standardopts2(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)

        Dim ht, wide As Double
        With ObjMilestones
            If WhichMain <> "customtemplate" Then
                ' FormatTheSchedule runs outside the Try, so its errors go to the caller instead
                ' of being logged here.
                If wizardpath = "wizard" Then FormatTheSchedule(ObjProject, ObjMilestones)

            End If

            Try

                If WhichMain = "customtemplate" Then


                    ' In the custom case the page size comes from the object and is stored in the
                    ' shared pagesizex and pagesizey fields.
                    wide = Smartstringtodouble(.getpagewidth)
                    ht = Smartstringtodouble(.getpageheight)

                    pagesizex = wide
                    pagesizey = ht

                End If


            Catch ex As Exception
                Logerrormessage("E1", "StandardOpts2")
            End Try

        End With

    End Sub
    Function FileExistsCheck(ByVal SFileName As String) As Boolean
        Try
            Dim iTemp As Integer
            ' GetAttr raises for a missing or unreachable path, and any exception gives False.
            iTemp = GetAttr(SFileName)
            Return True
        Catch
            Return False
        End Try
    End Function
    Sub PutOutAllTasksStandardOptions(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        FNname = "PutOutAllTasksStandardOptions"
        numberofindicators = 0
        With ObjMilestones

            'for custom use ask for page size
            If WhichMain <> "customtemplate" Then
                ' This uses pagesizex and pagesizey as they were already set, because
                ' Standardopts2 only fills them in the custom case, which is skipped here.
                .setpagesize(pagesizex, pagesizey)
            End If

            .ResetEscapeKey()

        End With


        ' PutOutTasks is not inside a Try here, so its errors reach this sub's caller.
        PutOutTasks(ObjProject, ObjMilestones)


    End Sub 'putoutalltasks

    Sub AddAStoplightColumn(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        ' add a column with Milestones stoplights in it, a traffic light field.

        'NOTE we use stoplightcolumnnumber as the shared column variable
        'for the following routines: nametextcolumn, adddatesourcecolumn, addastoplightcolumn, and addanumbersourcecolumn

        'if custom template nametextcolumn is already set by whatever macro called this one..

        Try

            FNname = "AddAStoplightColumn"


            If WhichMain <> "customtemplate" Then
                ' For custom templates the column number must already have been set by the caller.
                stoplightcolumnnumber = nextrightcolumn
            End If


            Logthis2("in addastoplightcolumn  stoplighttype is: " & Stoplighttype, ObjMilestones)

            ' Exit Try skips the column setup but still reaches the errortext assignment below.
            If stoplightcolumnnumber < 1 Then
                Exit Try
            End If

            ' All four recognised types go to the same routine, and any other value adds no
            ' column.
            Select Case LCase(Stoplighttype)
                Case "singlenumber"
                    SetUpStoplightColumn2(ObjProject, ObjMilestones)
                Case "comparetwodatecolumns"
                    SetUpStoplightColumn2(ObjProject, ObjMilestones)
                Case "comparetwonumbercolumns"
                    SetUpStoplightColumn2(ObjProject, ObjMilestones)
                Case "basedonstatus"
                    SetUpStoplightColumn2(ObjProject, ObjMilestones)
            End Select
        Catch ex As Exception
            Logerrormessage("E1", "AddAStoplightColumn")
        End Try
        ' This is set on every path, including after a logged error.
        errortext = "finish"
        Exit Sub

    End Sub


End Module
