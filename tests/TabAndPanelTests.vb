Imports System.IO
Imports Xunit

Public Class TabAndPanelTests
    ''' <summary>
    ''' Calls a protected On method of Control by reflection, raising the event as user input would.
    ''' </summary>
    Private Shared Sub RaiseOn(ByVal control As Control, ByVal handler As String)
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(control, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub PanelRollsDownAndUpThroughItsTab()
        ' Three rows give a full height of 140, which steps of 4 from 2 reach as 138.
        WriteContacts({"Ann", "Adams", "1", "a@x"}, {"Bob", "Brown", "2", "b@x"}, {"Cy", "Cole", "3", "c@x"})
        Dim tab = ShowContactsTab()
        Dim shade = tab.objShadeForm
        Dim label = FindControl(tab, "Label1")
        Try
            Assert.Equal(0, tab.Top)
            ' A click on the tab's label rolls the panel down; the tab then sits just under the
            ' panel.
            RaiseOn(label, "OnClick")
            Assert.True(WaitFor(Function() shade.Height >= 138))
            Assert.Equal(1.0, shade.Opacity)
            Assert.Equal(shade.Bottom, tab.Top)

            RaiseOn(label, "OnMouseEnter")
            ' Entering then leaving the label rolls the panel back up to 2 pixels, transparent,
            ' with the tab at the top again.
            RaiseOn(label, "OnMouseLeave")
            Assert.True(WaitFor(Function() shade.Height = 2 AndAlso shade.Opacity = 0))
            Assert.Equal(0, tab.Top)
        Finally
            Discard(tab)
        End Try
    End Sub

    <Fact>
    Public Sub ClosingThePanelWritesTheContacts()
        File.Delete(ContactsFile)
        Dim tab = ShowContactsTab()
        Contacts(tab).Rows.Add("Ann", "Adams", "1", "a@x")
        ' The file is read straight after Close with no waiting, so the close itself must write
        ' the rows.
        tab.objShadeForm.Close()
        Assert.Contains("<LastName>Adams</LastName>", File.ReadAllText(ContactsFile))
        Discard(tab)
    End Sub
End Class
