Imports Microsoft.Office.Interop.Word
Imports Xunit

Public Class ClickTests
    Private Const Server As String = "http://imagetext.example/imagetextfine/WordProcess.ashx?"

    ''' <summary>
    ''' Every test shares the one Word and document from WordHost, so each test starts here by
    ''' emptying the document. Pictures() copies the shapes into a list first, which keeps the
    ''' removals from disturbing the loop. SetRange(0, 0) then leaves an insertion point, so the
    ''' click works on the whole document.
    ''' </summary>
    Public Sub New()
        For Each shape In Pictures()
            shape.Delete()
        Next
        Word.Selection.SetRange(0, 0)
    End Sub

    ''' <summary>
    ''' AddPicture gets no Range, so each picture is appended at the document's end in its own new
    ''' paragraph. The caller's font and size then replace the Calibri 11 pt default.
    ''' </summary>
    Private Shared Function Picture(ByVal alt As String, ByVal font As String, ByVal size As Single) As InlineShape
        Dim shape = Word.ActiveDocument.InlineShapes.AddPicture("")
        shape.AlternativeText = alt
        shape.Range.Font.Name = font
        shape.Range.Font.Size = size
        Return shape
    End Function

    Private Shared Function Pictures() As List(Of InlineShape)
        Return Word.ActiveDocument.InlineShapes.Cast(Of InlineShape)().ToList()
    End Function

    ''' <summary>
    ''' Nothing is selected, so every picture is a candidate. The expected URLs show 12 pt giving
    ''' size=12 and 10.5 pt giving size=10. They also show 標楷體 mapping to kai and 新細明體 to ming.
    ''' </summary>
    <Fact>
    Public Sub AtAnInsertionPointTheButtonReplacesEveryEntityPicture()
        Dim abc = Picture("&abc;", "標楷體", 12)
        Dim xyz = Picture("&xyz;", "新細明體", 10.5)
        Dim photo = Picture("photo", "Arial", 11)
        Button.PerformClick()
        Dim shapes = Pictures()
        Assert.Equal(3, shapes.Count)
        Assert.Equal(Server & "text=abc&size=12&font=kai", shapes(0).FileName)
        Assert.Equal(Server & "text=xyz&size=10&font=ming", shapes(1).FileName)
        Assert.Same(photo, shapes(2))
        Assert.Equal({"&abc;", "&xyz;"}, {shapes(0).AlternativeText, shapes(1).AlternativeText})
        ' The replacement must land in the original picture's paragraph. The Paragraphs object is
        ' therefore the same instance, not a copy.
        Assert.Same(abc.Range.Paragraphs, shapes(0).Range.Paragraphs)
        Assert.Equal(WdBaselineAlignment.wdBaselineAlignCenter, shapes(1).Range.Paragraphs.BaseLineAlignment)
        ' Only replaced pictures have their paragraph's baseline set to center. The plain photo's
        ' paragraph keeps the default Auto alignment.
        Assert.Equal(WdBaselineAlignment.wdBaselineAlignAuto, photo.Range.Paragraphs.BaseLineAlignment)
        Assert.True(Word.ScreenUpdating)
        Assert.Equal(WdCursorType.wdCursorNormal, Word.System.Cursor)
    End Sub

    ''' <summary>
    ''' The selection covers positions 1 to 2, which holds only xyz. The button must leave abc
    ''' untouched and replace xyz in place at index 1.
    ''' </summary>
    <Fact>
    Public Sub WithASelectionOnlyItsPicturesAreReplaced()
        Dim abc = Picture("&abc;", "標楷體", 12)
        Dim xyz = Picture("&xyz;", "新細明體", 10.5)
        Word.Selection.SetRange(xyz.Range.Start, xyz.Range.End)
        Button.PerformClick()
        Dim shapes = Pictures()
        Assert.Same(abc, shapes(0))
        Assert.Equal(Server & "text=xyz&size=10&font=ming", shapes(1).FileName)
        Assert.Equal(2, shapes.Count)
    End Sub

    ''' <summary>
    ''' The alt text needs both a leading ampersand and a trailing semicolon. Each of these two has
    ''' only one of them, so both pictures survive unchanged and in order.
    ''' </summary>
    <Fact>
    Public Sub OnlyAltTextThatStartsWithAmpersandAndEndsWithSemicolonIsReplaced()
        Dim shapes = {Picture("&abc", "標楷體", 12), Picture("abc;", "標楷體", 12)}
        Button.PerformClick()
        Assert.Equal(shapes, Pictures())
    End Sub

    ''' <summary>
    ''' The name 明楷 contains both the ming and the kai character, and the expected result is kai. A
    ''' name with neither character gives others.
    ''' </summary>
    <Fact>
    Public Sub FontNamesWithKaiWinOverMingAndOthersAreOthers()
        Dim addIn = CType(Ribbon, XiaoxueWordAddIn.xiaoxue)
        Assert.Equal("kai", addIn.GetFontName("明楷"))
        Assert.Equal("others", addIn.GetFontName("Arial"))
    End Sub

    <Fact>
    Public Sub GetImageUrlEscapesTheTextSoAHashReachesTheServer()
        Dim addIn = CType(Ribbon, XiaoxueWordAddIn.xiaoxue)
        Assert.Equal(Server & "text=%2320320&size=12&font=kai", addIn.GetImageUrl("#20320", 12, "標楷體"))
    End Sub

    ''' <summary>
    ''' "&amp;;" has exactly two characters and yields an empty code. "&amp;" has one and throws.
    ''' </summary>
    <Fact>
    Public Sub GetFontCodeThrowsOnTextShorterThanTwoCharacters()
        Dim addIn = CType(Ribbon, XiaoxueWordAddIn.xiaoxue)
        Assert.Equal("", addIn.GetFontCode("&;"))
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() addIn.GetFontCode("&"))
    End Sub
End Class
