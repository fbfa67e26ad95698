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
        Public ReadOnly Property Selection As New Selection
        Public ReadOnly Property System As New System
        Public Property ScreenUpdating As Boolean = True
    End Class

    Public Class System
        Public Property Cursor As WdCursorType = WdCursorType.wdCursorNormal
    End Class

    Public Class Document
        Public ReadOnly Property InlineShapes As New InlineShapes
    End Class

    Public Class Selection
        Public Property Type As WdSelectionType = WdSelectionType.wdSelectionIP
        Public ReadOnly Property InlineShapes As New InlineShapes
    End Class

    Public Class InlineShapes
        Implements Global.System.Collections.IEnumerable
        Private ReadOnly Items As New List(Of InlineShape)

        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Public Function AddPicture(ByVal FileName As String, Optional ByVal LinkToFile As Object = Nothing, Optional ByVal SaveWithDocument As Object = Nothing, Optional ByVal Range As Object = Nothing) As InlineShape
            Dim shape As New InlineShape
            Items.Add(shape)
            Return shape
        End Function
    End Class

    Public Class InlineShape
        Public Property AlternativeText As String = ""
        Public ReadOnly Property Range As New Range

        Public Sub Delete()
        End Sub
    End Class

    Public Class Range
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Paragraphs As New Paragraphs
    End Class

    Public Class Font
        Public Property Name As String
        Public Property Size As Single
    End Class

    Public Class Paragraphs
        Public Property BaseLineAlignment As WdBaselineAlignment = WdBaselineAlignment.wdBaselineAlignAuto
    End Class
End Namespace
