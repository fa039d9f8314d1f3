' Stand-in for PowerPoint and its interop assemblies, which exist on Windows alone: only the members
' that Form2 calls. It keeps the deck in memory and writes one line to standard output for each
' change, naming the slide and what it now holds.

Namespace Microsoft.Office.Core
    Public Enum MsoTriState
        msoTrue = -1
        msoFalse = 0
    End Enum
End Namespace

Namespace Microsoft.Office.Interop.PowerPoint
    <System.Runtime.InteropServices.ProgId("PowerPoint.Application")>
    Public Class Application
        Public Property Visible As MsoTriState
        Public ReadOnly Property Presentations As New Presentations
    End Class

    Public Class Presentations
        ''' <summary>
        ''' WithWindow is ignored in this stub, while PowerPoint uses it to choose whether the new
        ''' presentation opens in a window.
        ''' </summary>
        Public Function Add(Optional WithWindow As MsoTriState = MsoTriState.msoTrue) As Presentation
            Console.WriteLine("presentation: added, 960 x 540")
            Return New Presentation
        End Function
    End Class

    Public Class Presentation
        Public ReadOnly Property SlideMaster As New Master
        Public ReadOnly Property Slides As New Slides
        Public ReadOnly Property PageSetup As New PageSetup
    End Class

    Public Class PageSetup
        ''' <summary>
        ''' The size is fixed at 960 by 540 and read-only in this stub, whereas PowerPoint lets
        ''' SlideWidth and SlideHeight be set.
        ''' </summary>
        Public ReadOnly Property SlideWidth As Single = 960
        Public ReadOnly Property SlideHeight As Single = 540
    End Class

    Public Class Master
        Public ReadOnly Property CustomLayouts As New CustomLayouts
        Public ReadOnly Property Background As New ShapeRange
    End Class

    Public Class CustomLayouts
        Private ReadOnly layouts As New List(Of CustomLayout)

        Public Function Add(Index As Integer) As CustomLayout
            Dim layout As New CustomLayout
            layouts.Insert(Index - 1, layout)
            Console.WriteLine("master: layout added at " & Index)
            Return layout
        End Function

        Default Public ReadOnly Property Item(Index As Integer) As CustomLayout
            Get
                Return layouts(Index - 1)
            End Get
        End Property
    End Class

    Public Class CustomLayout
        Private layoutName As String = ""

        Public Property Name As String
            Get
                Return layoutName
            End Get
            Set(value As String)
                layoutName = value
                Console.WriteLine("master: layout named " & value)
            End Set
        End Property
    End Class

    Public Class ShapeRange
        Public ReadOnly Property Fill As New FillFormat
    End Class

    Public Class FillFormat
        Public ReadOnly Property ForeColor As New ColorFormat
    End Class

    Public Class ColorFormat
        Private color As Integer

        Public Property RGB As Integer
            Get
                Return color
            End Get
            Set(value As Integer)
                color = value
                Console.WriteLine("master: background colour " & value.ToString("X6"))
            End Set
        End Property
    End Class

    Public Class Slides
        Private ReadOnly deck As New List(Of Slide)

        ''' <summary>
        ''' The layout here only lends its name to the output line, and every new slide gets one
        ''' title placeholder, whereas PowerPoint gives the slide the placeholders of the chosen
        ''' layout.
        ''' </summary>
        Public Function AddSlide(Index As Integer, pCustomLayout As CustomLayout) As Slide
            Dim added As New Slide(deck, Nothing)
            deck.Insert(Index - 1, added)
            Console.WriteLine(added.Describe() & ": added with layout " & pCustomLayout.Name)
            Return added
        End Function
    End Class

    ''' <summary>A slide, or the notes page of the slide given as notesOf.</summary>
    Public Class Slide
        Private ReadOnly deck As List(Of Slide)
        Private ReadOnly notesOf As Slide
        Public ReadOnly Property Shapes As Shapes
        Public ReadOnly Property NotesPage As Slide

        Friend Sub New(deck As List(Of Slide), notesOf As Slide)
            Me.deck = deck
            Me.notesOf = notesOf
            Shapes = New Shapes(Me)
            If notesOf Is Nothing Then
                Shapes.list.Add(New Shape(Me, "title placeholder", True))
                NotesPage = New Slide(deck, Me)
            Else
                Shapes.list.Add(New Shape(Me, "slide image", False))
                Shapes.list.Add(New Shape(Me, "notes body", True))
            End If
        End Sub

        Friend Function Describe() As String
            If notesOf IsNot Nothing Then Return notesOf.Describe() & " notes"
            Return "slide " & (deck.IndexOf(Me) + 1)
        End Function
    End Class

    Public Class Shapes
        Private ReadOnly slide As Slide
        Friend ReadOnly list As New List(Of Shape)

        Friend Sub New(slide As Slide)
            Me.slide = slide
        End Sub

        Default Public ReadOnly Property Item(Index As Integer) As Shape
            Get
                Return list(Index - 1)
            End Get
        End Property

        ''' <summary>
        ''' This stub never opens FileName and keeps Width and Height as given, so -1 stays -1,
        ''' whereas PowerPoint reads the picture, fails on a file it cannot load, and takes -1 as
        ''' the picture's own size.
        ''' </summary>
        Public Function AddPicture(FileName As String, LinkToFile As MsoTriState, SaveWithDocument As MsoTriState, Left As Single, Top As Single, Width As Single, Height As Single) As Shape
            Dim picture As New Shape(slide, "picture " & FileName, False, Left, Top, Width, Height)
            list.Add(picture)
            picture.Report()
            Return picture
        End Function
    End Class

    Public Class Shape
        Private ReadOnly slide As Slide
        Private ReadOnly name As String
        Private shapeLeft, shapeTop, shapeWidth, shapeHeight As Single
        Public Property LockAspectRatio As MsoTriState
        Public ReadOnly Property TextFrame As TextFrame

        Friend Sub New(slide As Slide, name As String, hasText As Boolean, Optional left As Single = 0, Optional top As Single = 0, Optional width As Single = 0, Optional height As Single = 0)
            Me.slide = slide
            Me.name = name
            If hasText Then TextFrame = New TextFrame(Me)
            shapeLeft = left
            shapeTop = top
            shapeWidth = width
            shapeHeight = height
        End Sub

        Public Property Width As Single
            Get
                Return shapeWidth
            End Get
            Set(value As Single)
                If LockAspectRatio = MsoTriState.msoTrue Then shapeHeight = shapeHeight * value / shapeWidth
                shapeWidth = value
                Report()
            End Set
        End Property

        Public Property Height As Single
            Get
                Return shapeHeight
            End Get
            Set(value As Single)
                If LockAspectRatio = MsoTriState.msoTrue Then shapeWidth = shapeWidth * value / shapeHeight
                shapeHeight = value
                Report()
            End Set
        End Property

        Public Property Top As Single
            Get
                Return shapeTop
            End Get
            Set(value As Single)
                shapeTop = value
                Report()
            End Set
        End Property

        Public Property Left As Single
            Get
                Return shapeLeft
            End Get
            Set(value As Single)
                shapeLeft = value
                Report()
            End Set
        End Property

        Public Sub Delete()
            slide.Shapes.list.Remove(Me)
            Console.WriteLine(slide.Describe() & ": " & name & " deleted")
        End Sub

        ''' <summary>Writes the shape's line: a picture's file, size and place, or a text's text.</summary>
        Friend Sub Report()
            If TextFrame Is Nothing Then
                Console.WriteLine($"{slide.Describe()}: {name}, {shapeWidth} x {shapeHeight} at left {shapeLeft}, top {shapeTop}")
            Else
                Console.WriteLine($"{slide.Describe()}: {name} ""{TextFrame.TextRange.Text.Replace(vbCr, "\r").Replace(vbLf, "\n")}""")
            End If
        End Sub
    End Class

    Public Class TextFrame
        Public ReadOnly Property TextRange As TextRange

        Friend Sub New(shape As Shape)
            TextRange = New TextRange(shape)
        End Sub
    End Class

    Public Class TextRange
        Private ReadOnly shape As Shape
        Private value As String = ""

        Friend Sub New(shape As Shape)
            Me.shape = shape
        End Sub

        Public Property Text As String
            Get
                Return value
            End Get
            Set(newText As String)
                value = newText
                shape.Report()
            End Set
        End Property
    End Class
End Namespace
