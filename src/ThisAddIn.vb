Public Class ThisAddIn

    Public ReadOnly Property Application As Microsoft.Office.Interop.Word.Application

    ''' <summary>
    ''' Called by the host, which hands in its factory and the Word application.
    ''' </summary>
    Public Sub New(ByVal factory As Microsoft.Office.Tools.Word.ApplicationFactory, ByVal application As Microsoft.Office.Interop.Word.Application)
        Me.Application = application
        Globals.Factory = factory
        Globals.ThisAddIn = Me
    End Sub

    ''' <summary>
    ''' The host asks for the add-in's ribbons here.
    ''' </summary>
    Public Function CreateRibbonObjects() As Microsoft.Office.Tools.Ribbon.RibbonBase()
        Return {Globals.Ribbons.Ribbon1}
    End Function

End Class
