Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub ContactsTabCreatedAsStartDoesShowsItsRolledUpPanel()
        Dim tab = ShowContactsTab()
        Dim shade = tab.objShadeForm
        ' A shown tab sits at the top of the screen with its panel fully transparent, the panel's
        ' right edge on the first screen's right edge.
        Assert.Equal(0.0, shade.Opacity)
        Assert.Equal("Contacts", tab.Text)
        Assert.Equal("frmContacts", shade.GetType().Name)
        Assert.Equal(0, tab.Top)
        Assert.Equal(Screen.AllScreens(0).Bounds.Right, shade.Right)
        Discard(tab)
    End Sub

    <Fact>
    Public Sub ConfigurationPanelOpensWithItsThreeImages()
        ' The configuration panel is built directly here; showing it must load all three button
        ' images.
        Dim panel As New Desktop_Contacts.frmConfiguration
        panel.Show()
        For Each name In {"btnGeneral", "btnDisplay", "btnNetwork"}
            Assert.NotNull(FindControl(panel, name).BackgroundImage)
        Next
        panel.Dispose()
    End Sub
End Class
