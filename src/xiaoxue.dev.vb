' Replaces marked inline pictures in the active Word document with images fetched from a web
' service. A picture is marked when its alternative text starts with & and ends with ;. The button
' handler builds a request from that text, the font size and a font family code, then swaps the
' picture for the fetched image.
Imports Microsoft.Office.Interop.Word
Imports System.Drawing
Partial Public Class xiaoxue
    ''' <summary>
    ''' Base address ends in ?, so GetImageUrl appends the query parameters straight after it.
    ''' </summary>
    Dim url As String = "http://imagetext.example/imagetextfine/WordProcess.ashx?"
    Private Sub Xiaoxue_Load(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonUIEventArgs) Handles Me.Load
    End Sub
    Public Function GetFontCode(ByVal AlterText As String) As String
        ' Drops the first and last characters, the & and ; markers, so &abc; gives abc.
        Return AlterText.Substring(1, AlterText.Length - 2)
    End Function


    Public Function GetFontName(ByVal FontName As String) As String
        ' 楷 is tested first, so a font name containing both characters maps to kai.
        If FontName.Contains("楷") Then
            Return "kai"
        ElseIf FontName.Contains("明") Then
            Return "ming"
        Else
            Return "others"
        End If
    End Function
    Public Function GetImageUrl(ByVal FontCode As String, ByVal FontSize As Integer, ByVal FontName As String) As String
        Dim builder As New System.Text.StringBuilder()
        Dim text, size, font As String
        ' Escaping keeps characters such as & or spaces in the code from breaking the query; code
        ' abc, size 12 and a 楷 font give the base address plus text=abc&size=12&font=kai.
        text = "text=" + Uri.EscapeDataString(FontCode)
        size = "&size=" + FontSize.ToString
        font = "&font=" + GetFontName(FontName)
        builder.Append(url).Append(text).Append(size).Append(font)
        Return builder.ToString
    End Function
    Private Sub AdjustPicBtn_Click(ByVal sender As Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles AdjustPicBtn.Click
        Dim inlineShp As InlineShape
        Dim url1 As String = Nothing
        'wdCursorIBeam wdCursorNormal   wdCursorWait
        Globals.ThisAddIn.Application.System.Cursor = WdCursorType.wdCursorWait
        ' Screen updating is turned back on, with the normal cursor, after both loops, even when one fails.
        Globals.ThisAddIn.Application.ScreenUpdating = False
        Try
            'wdNoSelection wdSelectionIP
            If Globals.ThisAddIn.Application.Selection.Type = WdSelectionType.wdSelectionIP Then
                ' With only an insertion point and nothing selected, the whole document is
                ' processed. ToList takes a snapshot, because the loop adds and deletes shapes in
                ' the collection it walks.
                For Each inlineShp In Globals.ThisAddIn.Application.ActiveDocument.InlineShapes.Cast(Of InlineShape)().ToList()
                    If inlineShp.AlternativeText.StartsWith("&") And inlineShp.AlternativeText.EndsWith(";") Then
                        url1 = GetImageUrl(GetFontCode(inlineShp.AlternativeText), CInt(inlineShp.Range.Font.Size), inlineShp.Range.Font.Name)
                        ' The new picture is saved in the document rather than linked, and it
                        ' takes the old alternative text so a later click finds it again.
                        Globals.ThisAddIn.Application.ActiveDocument.InlineShapes.AddPicture(url1, False, True, inlineShp.Range).AlternativeText = inlineShp.AlternativeText
                        inlineShp.Range.Paragraphs.BaseLineAlignment = WdBaselineAlignment.wdBaselineAlignCenter 'wdBaselineAlignTop wdBaselineAlignCenter wdBaselineAlignBaseline
                        inlineShp.Delete()
                    End If
                Next
            Else
                ' With a selection, only the selection's inline shapes are replaced, by the same
                ' steps.
                For Each inlineShp In Globals.ThisAddIn.Application.Selection.InlineShapes.Cast(Of InlineShape)().ToList()
                    If inlineShp.AlternativeText.StartsWith("&") And inlineShp.AlternativeText.EndsWith(";") Then
                        url1 = GetImageUrl(GetFontCode(inlineShp.AlternativeText), CInt(inlineShp.Range.Font.Size), inlineShp.Range.Font.Name)
                        Globals.ThisAddIn.Application.ActiveDocument.InlineShapes.AddPicture(url1, False, True, inlineShp.Range).AlternativeText = inlineShp.AlternativeText
                        inlineShp.Range.Paragraphs.BaseLineAlignment = WdBaselineAlignment.wdBaselineAlignCenter 'wdBaselineAlignTop wdBaselineAlignCenter wdBaselineAlignBaseline
                        inlineShp.Delete()
                    End If
                Next
            End If
        Finally
            Globals.ThisAddIn.Application.ScreenUpdating = True
            Globals.ThisAddIn.Application.System.Cursor = WdCursorType.wdCursorNormal
        End Try
        'wdCursorNormal 
    End Sub
End Class
