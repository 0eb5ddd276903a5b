Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub ContactsTabCreatedAsStartDoesShowsItsRolledUpPanel()
        Dim tab = CreateTab("Desktop Contacts.dll", "Desktop_Contacts.frmTabContacts")
        tab.Show()
        Dim shade = tab.objShadeForm
        Assert.True(WaitFor(Function() shade.Visible AndAlso shade.Opacity = 0 AndAlso shade.Height = 2))
        Assert.Equal("Contacts", tab.Text)
        Assert.Equal("frmContacts", shade.GetType().Name)
        Assert.Equal(0, tab.Top)
        Assert.Equal(Screen.AllScreens(0).Bounds.Right, shade.Right)
    End Sub

    <Fact>
    Public Sub ConfigurationPanelOpensWithItsThreeImages()
        Dim panel As New Desktop_Contacts.frmConfiguration
        panel.Show()
        For Each name In {"btnGeneral", "btnDisplay", "btnNetwork"}
            Assert.NotNull(FindControl(panel, name).BackgroundImage)
        Next
    End Sub
End Class
