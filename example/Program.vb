Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Tools.Ribbon

''' <summary>
''' Does Word's part in starting the add-in, with the stand-in Word: builds the active document from
''' the arguments (ALT|FONT|SIZE, one picture each; a leading * puts it inside the selection), starts
''' the add-in, shows its ribbon, presses 調整圖片 and prints the document.
''' </summary>
Module Program
    Sub Main(ByVal args As String())
        Console.OutputEncoding = New Text.UTF8Encoding(False)
        Dim word As New Application
        Dim first = -1, last = -1
        For Each arg In args
            Dim parts = arg.TrimStart("*"c).Split("|"c)
            Dim shape = word.ActiveDocument.InlineShapes.AddPicture("")
            shape.AlternativeText = parts(0)
            shape.Range.Font.Name = parts(1)
            shape.Range.Font.Size = Single.Parse(parts(2), Globalization.CultureInfo.InvariantCulture)
            If arg.StartsWith("*") Then
                If first < 0 Then first = shape.Range.Start
                last = shape.Range.End
            End If
        Next
        If first >= 0 Then word.Selection.SetRange(first, last)

        Dim addIn As New XiaoxueWordAddIn.ThisAddIn(New Microsoft.Office.Tools.Word.ApplicationFactory, word)
        Dim ribbon = addIn.CreateRibbonObjects()(0)
        ribbon.PerformLoad()
        Dim tab = ribbon.Tabs(0)
        Dim group = tab.Groups(0)
        Dim button = CType(group.Items(0), RibbonButton)
        Console.WriteLine("Ribbon: {0} > {1} > {2} ({3}x{4} image)", tab.Label, group.Label, button.Label, button.Image.Width, button.Image.Height)

        Console.WriteLine("Pressing {0} with {1}; the document after it:", button.Label, word.Selection.Type)
        button.PerformClick()
        For Each shape As InlineShape In word.ActiveDocument.InlineShapes
            Console.WriteLine("  {0} {1} {2} {3}pt {4}", shape.AlternativeText, shape.FileName, shape.Range.Font.Name, shape.Range.Font.Size, shape.Range.Paragraphs.BaseLineAlignment)
        Next
        Console.WriteLine("Cursor: {0}, ScreenUpdating: {1}", word.System.Cursor, word.ScreenUpdating)
    End Sub
End Module
