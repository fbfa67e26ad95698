Imports Microsoft.Office.Tools.Ribbon
Imports Xunit

Public Class StartTests
    ''' <summary>
    ''' The ribbon comes from WordHost, which creates the add-in the way the host does. The tab is
    ''' identified as an Office control with label TabAddIns, so the group is expected on Office's
    ''' Add-ins tab.
    ''' </summary>
    <Fact>
    Public Sub StartedAsTheHostDoesTheAddInHandsOverItsRibbon()
        Dim tab = Ribbon.Tabs.Single()
        Assert.Equal(RibbonControlIdType.Office, tab.ControlId.ControlIdType)
        Assert.Equal("TabAddIns", tab.Label)
        Dim group = tab.Groups.Single()
        Assert.Equal("小學堂", group.Label)
        Dim button = Assert.IsType(Of RibbonButton)(group.Items.Single())
        Assert.Equal("調整圖片", button.Label)
        Assert.Equal(Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge, button.ControlSize)
        Assert.IsType(Of System.Drawing.Bitmap)(button.Image)
    End Sub
End Class
