' Holds module-wide state for coded summaries. It has a few public fields visible to the rest of
' the project, per-section arrays sized from Maxsections, per-section-per-row arrays whose second
' index runs 0 to 500, and scalar working fields. All of it is allocated when the module is first
' initialized and is shared by every caller, so values written by one call stay visible to the
' next.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Module MPCCodedSummary

    ''' <summary>
    ''' These three fields are Public, unlike every other field here, so code outside this module
    ''' can read and set them directly.
    ''' </summary>
    Public numberofcodedcodes As Integer
    Public currentcodeindex As Integer
    Public currentcode As String

    Dim Fullcodetext As String
    Dim CodeText As String
    Dim CodeLen As Integer
    Dim NMilestonexx As Integer

    ''' <summary>
    ''' Maxsections must stay declared above the arrays that use it as a bound, because module field
    ''' initializers run in declaration order; placed later, it would still be 0 when those arrays
    ''' are created and each would get a single slot.
    ''' </summary>
    Private ReadOnly Maxsections As Integer = 500
    ''' <summary>
    ''' Nmiles, Milestonesrow and Toolbox_Row are ReadOnly with no initializer, so they can be
    ''' assigned only in this module's constructor and otherwise keep the Integer default of 0.
    ''' </summary>
    Private ReadOnly Nmiles As Integer
    Private ReadOnly Tasknamelist(0 To 500) As String
    Private ReadOnly ColumnTypes(0 To 21) As String
    Private ReadOnly Tasknamecodelist(0 To 500) As String
    ''' <summary>
    ''' Holds 31 colors (0 to 30), far fewer than the 501 entries of the task name lists beside it,
    ''' so an index that is in range there may not be in range here.
    ''' </summary>
    Private ReadOnly Tasknamecolor(0 To 30) As System.Drawing.Color

    ''' <summary>
    ''' Bounds of 0 To Maxsections give 501 slots per array; ReadOnly fixes only the array
    ''' reference, so elements can still be written.
    ''' </summary>
    Private ReadOnly CodedTypes(0 To Maxsections) As String
    Private ReadOnly Sectioncolors(0 To Maxsections) As System.Drawing.Color
    Private ReadOnly Sectiontitles(0 To Maxsections) As String
    Private ReadOnly SectionMilestonesRow(0 To Maxsections) As Integer
    Private ReadOnly SectionMilestonestoolboxRow(0 To Maxsections) As Integer
    Private ReadOnly Sectionsymbology(0 To Maxsections) As String
    ''' <summary>
    ''' Three-dimensional, with 501 × 501 × 22 = 5,522,022 string slots allocated up front when the
    ''' module initializes, making it by far the largest of these arrays.
    ''' </summary>
    Private ReadOnly ColumnData(0 To Maxsections, 0 To 500, 0 To 21) As String
    Private ReadOnly Rowstartdates(0 To Maxsections) As String
    Private ReadOnly Rowearliestfinishdates(0 To Maxsections) As String
    Private ReadOnly Rowfinishdates(0 To Maxsections) As String
    ''' <summary>
    ''' Two-dimensional arrays are indexed (section, row), each with 501 × 501 = 251,001 elements;
    ''' the second bound is the literal 500 rather than Maxsections, so changing Maxsections resizes
    ''' only the first dimension.
    ''' </summary>
    Private ReadOnly Finishdates(0 To Maxsections, 0 To 500) As String
    Private ReadOnly Startdates(0 To Maxsections, 0 To 500) As String
    Private ReadOnly Baselinefinishdates(0 To Maxsections, 0 To 500) As String
    Private ReadOnly Baselinestartdates(0 To Maxsections, 0 To 500) As String
    Private ReadOnly Percentcompletes(0 To Maxsections, 0 To 500) As Double
    Private ReadOnly Durations(0 To Maxsections, 0 To 500) As Integer
    Private ReadOnly Dayscomplete(0 To Maxsections, 0 To 500) As Double
    Private ReadOnly Rowbaselinestartdates(0 To Maxsections) As String
    Private ReadOnly Actualfinishdates(0 To Maxsections, 0 To 500) As String
    Private ReadOnly Uniqueids(0 To Maxsections, 0 To 500) As String
    Private ReadOnly Rowbaselinefinishdates(0 To Maxsections) As String
    Private ReadOnly FinishSymbolText1(0 To Maxsections, 0 To 500) As String
    Private ReadOnly FinishSymbolText2(0 To Maxsections, 0 To 500) As String
    Private ReadOnly FinishSymbolText3(0 To Maxsections, 0 To 500) As String
    Private ReadOnly StartSymbolText1(0 To Maxsections, 0 To 500) As String
    Private ReadOnly StartSymbolText2(0 To Maxsections, 0 To 500) As String
    Private ReadOnly StartSymbolText3(0 To Maxsections, 0 To 500) As String
    Private ReadOnly StartSymbolNote(0 To Maxsections, 0 To 500) As String
    Private ReadOnly FinishSymbolNote(0 To Maxsections, 0 To 500) As String
    Private ReadOnly SymbolText(0 To Maxsections, 0 To 500) As String
    Private ReadOnly SymbolNote2(0 To Maxsections, 0 To 500) As String
    Private ReadOnly Numberofmilestones(0 To Maxsections) As Integer
    Private ReadOnly Milestonesrow As Integer
    Private ReadOnly Toolbox_Row As Integer

    ''' <summary>
    ''' As module fields, these scalars keep their values between calls instead of resetting each
    ''' time.
    ''' </summary>
    Private UID As String
    Private TaskTitle As String
    Private Mdate As String

    Private Nmilestones As Integer
    Private Afinish As String
    Private Bfinish As String
    Private SymText As String
    Private SymbolColor As Integer
    Private Listmax As Integer
    Private Tag As String

    Private Width As Double
    Private Percentcomplete As Double
    Private SymbolNumber As Integer
    Private Projtask As Integer
    Private Symboltype As Integer
    Private y As Integer
    Private finishtext1 As String
    Private finishtext2 As String
    Private finishtext3 As String
    Private finishnote As String
    Private starttext1 As String
    Private starttext2 As String
    Private starttext3 As String
    Private startnote As String
    Private msgstringsub As String
    ''' <summary>
    ''' How many code entries GetTaskTitle and GetTaskColor search (GetTitles sets numberofcodedcodes).
    ''' </summary>
    Private numberoftasknames As Integer
End Module
