' Stand-in for PowerPoint, created by CreateObject("PowerPoint.application") in MPCPowerPoint.vb: the
' members that code calls. It keeps presentations, slides and pictures in memory and writes a plain
' text record of each presentation (slide count, each picture's file, size and placement) whenever it
' changes and when it is saved or closed, with a copy of every picture beside the record.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.PowerPoint

    ''' <summary>
    ''' Imitates the PowerPoint object model in memory: Application holds Presentations, each
    ''' Presentation holds Slides of picture Shapes, and each change writes a plain text record with
    ''' copies of the pictures instead of a presentation file.
    ''' </summary>
    Public Enum PpSlideLayout
        ppLayoutBlank = 12
    End Enum

    Public Enum PpWindowState
        ppWindowNormal = 1
        ppWindowMinimized = 2
        ppWindowMaximized = 3
    End Enum

    <ProgId("PowerPoint.Application"), ComVisible(True)>
    Public Class Application
        Private ReadOnly _presentations As Presentations
        Private ReadOnly _window As New DocumentWindow(Me)

        Public Sub New()
            _presentations = New Presentations(Me)
        End Sub

        Public Property Active As Boolean

        Public Sub Activate()
            Active = True
        End Sub

        Public ReadOnly Property Presentations As Presentations
            Get
                Return _presentations
            End Get
        End Property

        Public ReadOnly Property Windows As DocumentWindows
            Get
                Return New DocumentWindows(Me)
            End Get
        End Property

        ''' <summary>The last presentation added; like PowerPoint it throws when none is open.</summary>
        Public ReadOnly Property ActivePresentation As Presentation
            Get
                If _presentations.Count = 0 Then Throw New COMException("No presentation is open.")
                ' This gives the last presentation added, unlike PowerPoint, which gives the
                ' presentation in the active window.
                Return _presentations.Item(_presentations.Count)
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As DocumentWindow
            Get
                Return _window
            End Get
        End Property
    End Class

    Public Class DocumentWindows
        Public ReadOnly Property Application As Application
        Friend Sub New(app As Application)
            Application = app
        End Sub
    End Class

    Public Class DocumentWindow
        Private ReadOnly _app As Application
        Friend Sub New(app As Application)
            _app = app
        End Sub
        Public Property WindowState As PpWindowState = PpWindowState.ppWindowNormal
        Public ReadOnly Property View As View
            Get
                Return New View(_app)
            End Get
        End Property
    End Class

    Public Class View
        Private ReadOnly _app As Application
        Friend Sub New(app As Application)
            _app = app
        End Sub
        ''' <summary>The selected slide: the last slide of the active presentation.</summary>
        Public ReadOnly Property Slide As Object
            Get
                Dim slides = _app.ActivePresentation.Slides
                If slides.Count = 0 Then Throw New COMException("No slide is selected.")
                ' This is always the last slide of the active presentation, unlike PowerPoint,
                ' which gives the slide shown in the window.
                Return slides.Item(slides.Count)
            End Get
        End Property
    End Class

    Public Class Presentations
        Private ReadOnly _app As Application
        Private ReadOnly _list As New List(Of Presentation)
        Private Shared _made As Integer
        Friend Sub New(app As Application)
            _app = app
        End Sub
        ''' <summary>
        ''' WithWindow is ignored here, unlike PowerPoint, which opens no window for msoFalse.
        ''' </summary>
        Public Function Add(Optional WithWindow As MsoTriState = MsoTriState.msoTrue) As Presentation
            _made += 1
            Dim p As New Presentation(Path.Combine(MilestonesChart.ResultFolder(), "presentation" & _made & ".txt"))
            _list.Add(p)
            p.WriteRecord()
            Return p
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property
        Public Function Item(index As Object) As Presentation
            ' Only numeric indexes work in this stub, while PowerPoint also accepts a presentation
            ' name.
            Return _list(CInt(index) - 1)
        End Function
        Friend Sub Remove(p As Presentation)
            _list.Remove(p)
        End Sub
    End Class

    Public Class Presentation
        Friend ReadOnly SlideList As New List(Of Slide)
        ''' <summary>Where the text record is written: beside the saved file once saved, before that a
        ''' file in the stand-ins' result folder.</summary>
        Public Property RecordPath As String
        Public Property FullName As String = ""
        Public ReadOnly Property PageSetup As New PageSetup()

        Friend Sub New(recordFile As String)
            RecordPath = recordFile
        End Sub

        Public ReadOnly Property Slides As Slides
            Get
                Return New Slides(Me)
            End Get
        End Property

        ''' <summary>
        ''' FileFormat and EmbedTrueTypeFonts are ignored, and only the text record is written,
        ''' unlike PowerPoint, which writes the presentation file itself.
        ''' </summary>
        Public Sub SaveAs(FileName As String, Optional FileFormat As Object = Nothing, Optional EmbedTrueTypeFonts As Object = Nothing)
            FullName = MilestonesChart.LocalPath(FileName)
            RecordPath = FullName & ".txt"
            WriteRecord()
        End Sub
        Public Sub Save()
            WriteRecord()
        End Sub
        ''' <summary>
        ''' The presentation stays in Application.Presentations here, unlike PowerPoint, which
        ''' removes it on Close.
        ''' </summary>
        Public Sub Close()
            WriteRecord()
        End Sub

        ''' <summary>Writes the record: slide count, then per slide each picture's source file, copy,
        ''' left, top, width, height (points).</summary>
        Friend Sub WriteRecord()
            Dim dir = Path.GetDirectoryName(Path.GetFullPath(RecordPath))
            Directory.CreateDirectory(dir)
            Dim baseName = Path.GetFileNameWithoutExtension(RecordPath)
            Dim sb As New Text.StringBuilder()
            sb.AppendLine("presentation=" & FullName)
            sb.AppendLine("slidewidth=" & PageSetup.SlideWidth & " slideheight=" & PageSetup.SlideHeight)
            sb.AppendLine("slides=" & SlideList.Count)
            For s = 1 To SlideList.Count
                sb.AppendLine("slide " & s & " layout=" & SlideList(s - 1).Layout & " shapes=" & SlideList(s - 1).ShapeList.Count)
                For k = 1 To SlideList(s - 1).ShapeList.Count
                    Dim sh = SlideList(s - 1).ShapeList(k - 1)
                    If sh.Copy = "" AndAlso File.Exists(sh.SourceFile) Then
                        sh.Copy = Path.Combine(dir, baseName & "-slide" & s & "-picture" & k & Path.GetExtension(sh.SourceFile))
                        File.Copy(sh.SourceFile, sh.Copy, True)
                    End If
                    sb.AppendLine("slide " & s & " picture " & k & " file=" & sh.SourceFile & " copy=" & sh.Copy &
                                  " left=" & sh.Left & " top=" & sh.Top & " width=" & sh.Width & " height=" & sh.Height)
                Next
            Next
            File.WriteAllText(RecordPath, sb.ToString())
        End Sub
    End Class

    Public Class PageSetup
        ''' <summary>Points; 13.333 x 7.5 inches (16:9), PowerPoint's default.</summary>
        Public Property SlideWidth As Single = 960
        Public Property SlideHeight As Single = 540
    End Class

    Public Class Slides
        Private ReadOnly _pres As Presentation
        Friend Sub New(pres As Presentation)
            _pres = pres
        End Sub
        Public Function Count() As Integer
            Return _pres.SlideList.Count
        End Function
        ''' <summary>Inserts a slide at the index (1-based; past the end appends).</summary>
        Public Function Add(Index As Integer, Layout As PpSlideLayout) As Slide
            Dim sl As New Slide(_pres, Layout)
            Dim at = Math.Max(0, Math.Min(Index - 1, _pres.SlideList.Count))
            _pres.SlideList.Insert(at, sl)
            _pres.WriteRecord()
            Return sl
        End Function
        Public Function Item(Index As Object) As Slide
            Return _pres.SlideList(CInt(Index) - 1)
        End Function
    End Class

    Public Class Slide
        Friend ReadOnly Pres As Presentation
        Friend ReadOnly ShapeList As New List(Of Shape)
        Public ReadOnly Property Layout As PpSlideLayout
        Friend Sub New(pres As Presentation, layout As PpSlideLayout)
            Me.Pres = pres
            Me.Layout = layout
        End Sub
        Public ReadOnly Property SlideIndex As Integer
            Get
                Return Pres.SlideList.IndexOf(Me) + 1
            End Get
        End Property
        Public ReadOnly Property Shapes As Shapes
            Get
                Return New Shapes(Me)
            End Get
        End Property
    End Class

    Public Class Shapes
        Private ReadOnly _slide As Slide
        Friend Sub New(slide As Slide)
            _slide = slide
        End Sub
        ''' <summary>Adds a picture; width/height -1 take the picture's own size (pixels at its
        ''' resolution, in points).</summary>
        Public Function AddPicture(FileName As String, LinkToFile As MsoTriState, SaveWithDocument As MsoTriState,
                                   Left As Single, Top As Single, Optional Width As Single = -1, Optional Height As Single = -1) As Shape
            ' LinkToFile and SaveWithDocument are ignored, and the picture is recorded only by its
            ' path, unlike PowerPoint, which links or embeds it as they say.
            Dim local = MilestonesChart.LocalPath(FileName)
            Dim w = Width, h = Height
            If w < 0 OrElse h < 0 Then
                Using img = Drawing.Image.FromFile(local)
                    If w < 0 Then w = CSng(img.Width * 72 / If(img.HorizontalResolution > 0, img.HorizontalResolution, 96))
                    If h < 0 Then h = CSng(img.Height * 72 / If(img.VerticalResolution > 0, img.VerticalResolution, 96))
                End Using
            End If
            Dim sh As New Shape(_slide.Pres) With {.SourceFile = local}
            sh.SetPlace(Left, Top, w, h)
            _slide.ShapeList.Add(sh)
            _slide.Pres.WriteRecord()
            Return sh
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return _slide.ShapeList.Count
            End Get
        End Property
        Public Function Item(Index As Object) As Shape
            Return _slide.ShapeList(CInt(Index) - 1)
        End Function
    End Class

    Public Class Shape
        Private ReadOnly _pres As Presentation
        Private _left, _top, _width, _height As Single
        Friend SourceFile As String = ""
        Friend Copy As String = ""
        Friend Sub New(pres As Presentation)
            _pres = pres
        End Sub
        Friend Sub SetPlace(l As Single, t As Single, w As Single, h As Single)
            _left = l : _top = t : _width = w : _height = h
        End Sub
        Public Property LockAspectRatio As MsoTriState = MsoTriState.msoTrue
        Public Property Left As Single
            Get
                Return _left
            End Get
            Set(value As Single)
                _left = value : _pres.WriteRecord()
            End Set
        End Property
        Public Property Top As Single
            Get
                Return _top
            End Get
            Set(value As Single)
                _top = value : _pres.WriteRecord()
            End Set
        End Property
        ''' <summary>With the aspect ratio locked, setting one side scales the other.</summary>
        Public Property Width As Single
            Get
                Return _width
            End Get
            Set(value As Single)
                If LockAspectRatio <> MsoTriState.msoFalse AndAlso _width > 0 Then _height = _height * value / _width
                _width = value : _pres.WriteRecord()
            End Set
        End Property
        Public Property Height As Single
            Get
                Return _height
            End Get
            Set(value As Single)
                If LockAspectRatio <> MsoTriState.msoFalse AndAlso _height > 0 Then _width = _width * value / _height
                _height = value : _pres.WriteRecord()
            End Set
        End Property
    End Class
End Namespace
