' Plain stand-in for the VSTO runtime's ribbon (Microsoft.Office.Tools.Ribbon, Microsoft.Office.Tools.Word,
' Microsoft.Office.Core): only what src/ calls. Nothing is drawn; PerformLoad and PerformClick are the
' host's way to show the ribbon and to press a button.
Imports System.ComponentModel

Namespace Microsoft.Office.Core
    ''' <summary>
    ''' SuspendLayout, ResumeLayout and PerformLayout on RibbonContainer have empty bodies in this
    ''' stub. In VSTO they suspend the container's layout logic and then apply the pending layout of
    ''' its controls.
    ''' </summary>
    Public Enum RibbonControlSize
        RibbonControlSizeLarge = 1
    End Enum
End Namespace

Namespace Microsoft.Office.Tools.Word
    Public Class ApplicationFactory
        Private ReadOnly RibbonFactory As New Ribbon.RibbonFactory

        Public Function GetRibbonFactory() As Ribbon.RibbonFactory
            Return RibbonFactory
        End Function
    End Class
End Namespace

Namespace Microsoft.Office.Tools.Ribbon
    Public Enum RibbonControlIdType
        Office = 1
    End Enum

    Public Class RibbonControlEventArgs
    End Class

    Public Class RibbonUIEventArgs
    End Class

    Public Class RibbonFactory
        Public Function CreateRibbonTab() As RibbonTab
            Return New RibbonTab
        End Function

        Public Function CreateRibbonGroup() As RibbonGroup
            Return New RibbonGroup
        End Function

        Public Function CreateRibbonButton() As RibbonButton
            Return New RibbonButton
        End Function
    End Class

    Public Class RibbonControl
        Inherits Component
        Public Property Label As String
        Public Property Name As String
    End Class

    Public Class RibbonContainer
        Inherits RibbonControl

        Public Sub SuspendLayout()
        End Sub

        Public Sub ResumeLayout(ByVal performLayout As Boolean)
        End Sub

        Public Sub PerformLayout()
        End Sub
    End Class

    Public Class RibbonControlId
        Public Property ControlIdType As RibbonControlIdType
    End Class

    Public Class RibbonTab
        Inherits RibbonContainer
        Public ReadOnly Property ControlId As New RibbonControlId
        Public ReadOnly Property Groups As New List(Of RibbonGroup)
    End Class

    Public Class RibbonGroup
        Inherits RibbonContainer
        Public ReadOnly Property Items As New List(Of RibbonControl)
    End Class

    Public Class RibbonButton
        Inherits RibbonControl
        Public Property ControlSize As Microsoft.Office.Core.RibbonControlSize
        Public Property Image As System.Drawing.Image
        Public Property ShowImage As Boolean
        Public Event Click(ByVal sender As Object, ByVal e As RibbonControlEventArgs)

        Public Sub PerformClick()
            RaiseEvent Click(Me, New RibbonControlEventArgs)
        End Sub
    End Class

    Public Class RibbonBase
        Inherits Component
        Public ReadOnly Property Factory As RibbonFactory
        Public ReadOnly Property Tabs As New List(Of RibbonTab)
        Public Property Name As String
        Public Property RibbonType As String
        Public Event Load(ByVal sender As Object, ByVal e As RibbonUIEventArgs)

        Public Sub New(ByVal factory As RibbonFactory)
            Me.Factory = factory
        End Sub

        Public Sub PerformLoad()
            RaiseEvent Load(Me, New RibbonUIEventArgs)
        End Sub
    End Class

    Public Class RibbonCollectionBase
        Private ReadOnly Ribbons As New Dictionary(Of Type, RibbonBase)

        Public Sub New(ByVal factory As RibbonFactory)
        End Sub

        Protected Function GetRibbon(Of T As {RibbonBase, New})() As T
            If Not Ribbons.ContainsKey(GetType(T)) Then Ribbons(GetType(T)) = New T
            Return CType(Ribbons(GetType(T)), T)
        End Function
    End Class
End Namespace
