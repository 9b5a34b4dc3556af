' Sizes the columns of a milestone chart object driven through late-bound calls and widens its
' page when the columns need more room. SetUpColumns picks a path from the shared WhichMain value:
' "wizard" hands off to SetUpColumnsWizard, which measures the widths already set on columns 1 to
' 20; "customtemplate" does nothing; any other value gives fixed widths to the entries named in
' the shared ColumnLeft and ColumnRight arrays. Both paths add into the shared totalcolumnwidths
' and, when it exceeds pagesizex minus 6, set the page width to that total plus 6. FNname and
' errortext are set as progress markers, and failures go to Logerrormessage with a short code.
Imports Microsoft.Office.Interop

Partial Module MPCMilespcaux


    Public Sub SetUpColumns(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        Dim ind As Integer
        Dim columnnumber As Integer
        Dim columnwidth As Double
        Dim ObjRow As Object

        ' ObjRow is late bound, so setcolumnproperty, setcolumnwidth and setpagesize are resolved
        ' only at run time and any failure surfaces as an exception in the Try blocks below.
        ObjRow = ObjMilestones

        FNname = "SetUpColumn"
        errortext = "start"


        'if this is a wizard set up
        If WhichMain = "wizard" Then

            ' The wizard routine does its own measuring and page sizing, so the jump to finish
            ' keeps the fixed-width layout from running on top of it.
            SetUpColumnsWizard(ObjProject, ObjMilestones)

            GoTo finish
        Else
            If WhichMain = "customtemplate" Then GoTo finish
        End If

        'if this is the last part of the constuct done above wiith the macro then use following code
        Try
            ' With a custom construct template the font reset is skipped; otherwise columns 1 to
            ' 20 all get fontsize and fontstyle set to -1.
            If BUsingCustomConstructTemplate = True Then GoTo skip1
            For ind = 1 To 20

                ObjRow.setcolumnproperty(ind, "fontsize", -1)

                ObjRow.setcolumnproperty(ind, "fontstyle", -1)

            Next ind
skip1:


            ' Lowercasing lets entries such as "Name" or "NONE" match the lowercase comparisons
            ' below.
            ColumnLeft(1) = LCase(ColumnLeft(1))
            ColumnLeft(2) = LCase(ColumnLeft(2))
            ColumnLeft(3) = LCase(ColumnLeft(3))
            ColumnLeft(4) = LCase(ColumnLeft(4))
            ColumnLeft(5) = LCase(ColumnLeft(5))


            'left set as in user template
            nextleftcolumn = 1
            ' The string test ColumnLeft(1) > " " skips empty and single-space entries. For
            ' example "name", "start", "none", "", "" gives column 1 a width of 2.5 and column 2 a
            ' width of 0.7, adding 3.2 to the total.
            If ColumnLeft(1) > " " And ColumnLeft(1) <> "none" Then
                'insert column
                columnwidth = 0.7
                If ColumnLeft(1) = "name" Then
                    columnwidth = 2.5
                End If
                columnnumber = nextleftcolumn

                ' The literal 1 matches nextleftcolumn here, because nextleftcolumn has just been
                ' set to 1.
                ObjRow.setcolumnwidth(1, columnwidth)

                ' totalcolumnwidths is not reset in this routine, so these widths are added to
                ' whatever the shared field already holds.
                totalcolumnwidths = totalcolumnwidths + columnwidth
                nextleftcolumn = nextleftcolumn + 1
            End If
        Catch ex As Exception
            Logerrormessage("E1", "SetUpColumn")
        End Try

        ' Each slot has its own Try, so a failure is logged as E2 to E5 and the remaining slots
        ' are still placed. Because the counter is bumped only after the width call succeeds, a
        ' failed slot leaves its column number for the next one.
        Try
            If ColumnLeft(2) > " " And ColumnLeft(2) <> "none" Then
                'insert column
                columnwidth = 0.7
                If ColumnLeft(2) = "name" Then
                    columnwidth = 2.5
                End If
                columnnumber = nextleftcolumn

                ObjRow.setcolumnwidth(columnnumber, columnwidth)

                totalcolumnwidths = totalcolumnwidths + columnwidth
                nextleftcolumn = nextleftcolumn + 1
            End If
        Catch ex As Exception
            Logerrormessage("E2", "SetUpColumn")
        End Try

        Try
            If ColumnLeft(3) > " " And ColumnLeft(3) <> "none" Then
                'insert column
                columnwidth = 0.7
                If ColumnLeft(3) = "name" Then
                    columnwidth = 2.5
                End If
                columnnumber = nextleftcolumn

                ObjRow.setcolumnwidth(columnnumber, columnwidth)

                totalcolumnwidths = totalcolumnwidths + columnwidth
                nextleftcolumn = nextleftcolumn + 1
            End If
        Catch ex As Exception
            Logerrormessage("E3", "SetUpColumn")
        End Try

        Try
            If ColumnLeft(4) > " " And ColumnLeft(4) <> "none" Then
                'insert column
                columnwidth = 0.7
                If ColumnLeft(4) = "name" Then
                    columnwidth = 2.5
                End If
                columnnumber = nextleftcolumn

                ObjRow.setcolumnwidth(columnnumber, columnwidth)

                totalcolumnwidths = totalcolumnwidths + columnwidth
                nextleftcolumn = nextleftcolumn + 1
            End If
        Catch ex As Exception
            Logerrormessage("E4", "SetUpColumn")
        End Try


        Try
            If ColumnLeft(5) > " " And ColumnLeft(5) <> "none" Then
                'insert column
                columnwidth = 0.7
                If ColumnLeft(5) = "name" Then
                    columnwidth = 2.5
                End If
                columnnumber = nextleftcolumn


                ObjRow.setcolumnwidth(columnnumber, columnwidth)

                totalcolumnwidths = totalcolumnwidths + columnwidth
                nextleftcolumn = nextleftcolumn + 1
            End If
        Catch ex As Exception
            Logerrormessage("E5", "SetUpColumn")
        End Try


        'next working on the right columns
        Try
            ' All ten right entries pass through FixedUpText, but only the first five are placed
            ' below.
            ColumnRight(1) = FixedUpText(ColumnRight(1))
            ColumnRight(2) = FixedUpText(ColumnRight(2))
            ColumnRight(3) = FixedUpText(ColumnRight(3))
            ColumnRight(4) = FixedUpText(ColumnRight(4))
            ColumnRight(5) = FixedUpText(ColumnRight(5))
            ColumnRight(6) = FixedUpText(ColumnRight(6))
            ColumnRight(7) = FixedUpText(ColumnRight(7))
            ColumnRight(8) = FixedUpText(ColumnRight(8))
            ColumnRight(9) = FixedUpText(ColumnRight(9))
            ColumnRight(10) = FixedUpText(ColumnRight(10))

            ' Right columns are numbered from 11, while the left side uses at most columns 1 to 5,
            ' so the two sides never share a column number.
            nextrightcolumn = 11
            If ColumnRight(1) > " " And ColumnRight(1) <> "none" Then
                'insert column
                columnwidth = 0.7
                If ColumnRight(1) = "name" Then
                    columnwidth = 2.5
                End If
                columnnumber = nextrightcolumn

                ObjRow.setcolumnwidth(columnnumber, columnwidth)

                totalcolumnwidths = totalcolumnwidths + columnwidth
                nextrightcolumn = nextrightcolumn + 1
            End If
        Catch ex As Exception
            Logerrormessage("E6", "SetUpColumn")
        End Try

        Try
            If ColumnRight(2) > " " And ColumnRight(2) <> "none" Then
                'insert column
                columnwidth = 0.7
                If ColumnRight(2) = "name" Then
                    columnwidth = 2.5
                End If
                columnnumber = nextrightcolumn

                ObjRow.setcolumnwidth(columnnumber, columnwidth)

                totalcolumnwidths = totalcolumnwidths + columnwidth
                nextrightcolumn = nextrightcolumn + 1
            End If
        Catch ex As Exception
            Logerrormessage("E7", "SetUpColumn")
        End Try

        Try
            If ColumnRight(3) > " " And ColumnRight(3) <> "none" Then
                'insert column
                columnwidth = 0.7
                If ColumnRight(3) = "name" Then
                    columnwidth = 2.5
                End If
                columnnumber = nextrightcolumn

                ObjRow.setcolumnwidth(columnnumber, columnwidth)

                totalcolumnwidths = totalcolumnwidths + columnwidth
                nextrightcolumn = nextrightcolumn + 1
            End If
        Catch ex As Exception
            Logerrormessage("E8", "SetUpColumn")
        End Try

        Try
            If ColumnRight(4) > " " And ColumnRight(4) <> "none" Then
                'insert column
                columnwidth = 0.7
                If ColumnRight(4) = "name" Then
                    columnwidth = 2.5
                End If
                columnnumber = nextrightcolumn

                ObjRow.setcolumnwidth(columnnumber, columnwidth)

                totalcolumnwidths = totalcolumnwidths + columnwidth
                nextrightcolumn = nextrightcolumn + 1
            End If
        Catch ex As Exception
            Logerrormessage("E9", "SetUpColumn")
        End Try


        Try
            If ColumnRight(5) > " " And ColumnRight(5) <> "none" Then
                'insert column
                columnwidth = 0.7
                If ColumnRight(5) = "name" Then
                    columnwidth = 2.5
                End If
                columnnumber = nextrightcolumn

                ObjRow.setcolumnwidth(columnnumber, columnwidth)

                totalcolumnwidths = totalcolumnwidths + columnwidth
                nextrightcolumn = nextrightcolumn + 1
            End If


            ' errortext records the page size as it was before any change, so a failure in this
            ' step is logged with those values.
            errortext = "Set Page Size x: " & pagesizex & " y: " & pagesizey
            ' The page keeps a margin of 6 beyond the columns. With pagesizex 8 and a total of
            ' 3.2, 3.2 is greater than 2, so pagesizex becomes 9.2; with a total of 1.5 the page
            ' is left as it is.
            If totalcolumnwidths > pagesizex - 6 Then
                pagesizex = totalcolumnwidths + 6


                ' This resize sits inside the fifth right slot's Try, so an exception earlier in
                ' that block skips the page resize too.
                ObjRow.setpagesize(pagesizex, pagesizey)

            End If

        Catch ex As Exception
            Logerrormessage("E10", "SetUpColumn")
        End Try


finish:
        errortext = "finish"
        ' Releasing the local reference to the chart object; the caller's ObjMilestones still
        ' refers to it.
        ObjRow = Nothing
    End Sub

    ''' <summary>
    ''' Used for the wizard path: it measures existing column widths instead of assigning them, and
    ''' does nothing at all when a custom construct template is in use.
    ''' </summary>
    Public Sub SetUpColumnsWizard(ByVal ObjProject As MSProject.Project, ByVal ObjMilestones As Object)
        If BUsingCustomConstructTemplate = True Then GoTo finish1
        Try


            Dim columnnumber As Integer
            Dim columnwidth As Double

            Dim ObjRow As Object
            ObjRow = ObjMilestones
            FNname = "SetUpColumnsWizard"
            errortext = "start"


            'for the wizard
            If nextrightcolumn < 10 Then
                ' A nextrightcolumn below 10 is raised to 11, the same starting number the fixed
                ' layout uses for right columns.
                nextrightcolumn = 11
            End If

            ' The total is reset here, unlike in SetUpColumns, so the page check uses only the
            ' widths measured in this loop.
            totalcolumnwidths = 0
            For columnnumber = 1 To 20

                ' The width is read back as a string through CStr and converted with
                ' Smartstringtodouble before it is added to the total.
                columnwidth = Smartstringtodouble(CStr(ObjRow.getcolumnproperty(columnnumber, "width")))


                totalcolumnwidths = totalcolumnwidths + columnwidth

                If BUsingCustomConstructTemplate = True Then GoTo skip_setcolumnproperty1

                ObjRow.setcolumnproperty(columnnumber, "fontsize", -1)

skip_setcolumnproperty1:

                If BUsingCustomConstructTemplate = True Then GoTo skip_setcolumnproperty2

                ObjRow.setcolumnproperty(columnnumber, "fontstyle", -1)

skip_setcolumnproperty2:

            Next columnnumber

            ' This is the same margin rule as the fixed layout: the page is widened only when the
            ' columns plus 6 would not fit in pagesizex.
            If totalcolumnwidths > pagesizex - 6 Then
                pagesizex = totalcolumnwidths + 6

                ObjRow.setpagesize(pagesizex, pagesizey)

            End If

            errortext = "finish"
            ObjRow = Nothing
        Catch ex As Exception
            ' A single Try wraps the whole loop, so a failure at one column stops it; later
            ' columns are then neither measured nor reset, and the page is not resized.
            Logerrormessage("E1", "SetUpColumnsWizard")
        End Try


finish1:
    End Sub

End Module
