' Plain stand-in for the parts of Word's object model (Microsoft.Office.Interop.Word) that src/ calls.
' Inside this namespace the class System hides the System namespace, hence Global.System.

Namespace Microsoft.Office.Interop.Word
    Public Enum WdCursorType
        wdCursorWait = 0
        wdCursorNormal = 2
    End Enum

    Public Enum WdSelectionType
        wdSelectionIP = 1
        wdSelectionNormal = 2
    End Enum

    Public Enum WdBaselineAlignment
        wdBaselineAlignCenter = 1
        wdBaselineAlignAuto = 4
    End Enum

    Public Class Application
        Public ReadOnly Property ActiveDocument As New Document
        Public ReadOnly Property Selection As New Selection(ActiveDocument)
        Public ReadOnly Property System As New System
        Public Property ScreenUpdating As Boolean = True
    End Class

    Public Class System
        Public Property Cursor As WdCursorType = WdCursorType.wdCursorNormal
    End Class

    ''' <summary>
    ''' The document's inline pictures, in order; each is one position, as Range.Start counts.
    ''' </summary>
    Public Class Document
        Friend ReadOnly Shapes As New List(Of InlineShape)

        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return New InlineShapes(Me, Shapes)
            End Get
        End Property
    End Class

    Public Class Selection
        Private ReadOnly Document As Document
        Private Selected As New List(Of InlineShape)

        Friend Sub New(ByVal document As Document)
            Me.Document = document
        End Sub

        ''' <summary>
        ''' Selects the pictures from Start up to End; Start = End is an insertion point.
        ''' </summary>
        Public Sub SetRange(ByVal Start As Integer, ByVal [End] As Integer)
            Selected = Document.Shapes.GetRange(Start, [End] - Start)
        End Sub

        Public ReadOnly Property Type As WdSelectionType
            Get
                Return If(InlineShapes.Items.Count = 0, WdSelectionType.wdSelectionIP, WdSelectionType.wdSelectionNormal)
            End Get
        End Property

        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return New InlineShapes(Document, Selected.FindAll(AddressOf Document.Shapes.Contains))
            End Get
        End Property
    End Class

    Public Class InlineShapes
        Implements Global.System.Collections.IEnumerable
        Private ReadOnly Document As Document
        Friend ReadOnly Items As List(Of InlineShape)

        Friend Sub New(ByVal document As Document, ByVal items As List(Of InlineShape))
            Me.Document = document
            Me.Items = items
        End Sub

        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function

        ''' <summary>
        ''' Puts the picture just before the one that Range holds, in its paragraph and font; with no
        ''' Range, into a new paragraph at the document's end. Nothing is fetched: the address is kept.
        ''' </summary>
        Public Function AddPicture(ByVal FileName As String, Optional ByVal LinkToFile As Object = Nothing, Optional ByVal SaveWithDocument As Object = Nothing, Optional ByVal Range As Range = Nothing) As InlineShape
            Dim picture As New InlineShape(Document, FileName, If(Range Is Nothing, New Paragraphs, Range.Paragraphs))
            If Range Is Nothing Then
                Document.Shapes.Add(picture)
            Else
                picture.Range.Font.Name = Range.Font.Name
                picture.Range.Font.Size = Range.Font.Size
                Document.Shapes.Insert(Range.Start, picture)
            End If
            Return picture
        End Function
    End Class

    Public Class InlineShape
        Friend ReadOnly Document As Document
        Public Property AlternativeText As String = ""
        Public ReadOnly Property Range As Range
        ''' <summary>
        ''' The stand-in's own: the address that AddPicture was given, for the host to read.
        ''' </summary>
        Public ReadOnly Property FileName As String

        Friend Sub New(ByVal document As Document, ByVal fileName As String, ByVal paragraphs As Paragraphs)
            Me.Document = document
            Me.FileName = fileName
            Range = New Range(Me, paragraphs)
        End Sub

        Public Sub Delete()
            Document.Shapes.Remove(Me)
        End Sub
    End Class

    Public Class Range
        Private ReadOnly Shape As InlineShape
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Paragraphs As Paragraphs

        Friend Sub New(ByVal shape As InlineShape, ByVal paragraphs As Paragraphs)
            Me.Shape = shape
            Me.Paragraphs = paragraphs
        End Sub

        Public ReadOnly Property Start As Integer
            Get
                Return Shape.Document.Shapes.IndexOf(Shape)
            End Get
        End Property

        Public ReadOnly Property [End] As Integer
            Get
                Return Start + 1
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A new paragraph is in Word's Normal style: Calibri, 11 pt.
    ''' </summary>
    Public Class Font
        Public Property Name As String = "Calibri"
        Public Property Size As Single = 11
    End Class

    Public Class Paragraphs
        Public Property BaseLineAlignment As WdBaselineAlignment = WdBaselineAlignment.wdBaselineAlignAuto
    End Class
End Namespace
