Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Tools.Ribbon
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Does Word's part once for all tests: Globals takes one add-in and one factory per process.
''' </summary>
Module WordHost
    Public ReadOnly Word As New Application
    Public ReadOnly AddIn As New XiaoxueWordAddIn.ThisAddIn(New Microsoft.Office.Tools.Word.ApplicationFactory, Word)
    Public ReadOnly Ribbon As RibbonBase = AddIn.CreateRibbonObjects()(0)
    Public ReadOnly Button As RibbonButton = CType(Ribbon.Tabs(0).Groups(0).Items(0), RibbonButton)
End Module
