Imports System.IO
Imports Xunit

Public Class ContactsListTests
    ''' <summary>
    ''' Drives the filter as a user would: picks the column by its shown text in cmbFilter, then
    ''' types into txtFilterText.
    ''' </summary>
    Private Shared Sub SetFilter(ByVal tab As DesktopContactsBaseForms.TabForm, ByVal column As String, ByVal text As String)
        CType(FindControl(tab.objShadeForm, "cmbFilter"), ComboBox).SelectedItem = column
        FindControl(tab.objShadeForm, "txtFilterText").Text = text
    End Sub

    ''' <summary>
    ''' Gives the LastName of each row the table's DefaultView passes, in view order, which is what
    ''' the filter tests compare.
    ''' </summary>
    Private Shared Function Shown(ByVal tab As DesktopContactsBaseForms.TabForm) As String()
        Return Contacts(tab).DefaultView.Cast(Of DataRowView)().Select(Function(row) CStr(row("LastName"))).ToArray()
    End Function

    <Fact>
    Public Sub SavedContactsComeBackSortedByLastName()
        ' With no file the tab starts empty, so the file written below holds only the two rows
        ' added here.
        File.Delete(ContactsFile)
        Dim tab = ShowContactsTab()
        Contacts(tab).Rows.Add("Zed", "Young", "1", "z@x")
        Contacts(tab).Rows.Add("Ann", "Adams", "2", "a@x")
        ' No close is made, so this waits up to five seconds for the program to write the added
        ' rows on its own.
        Assert.True(WaitFor(Function() File.Exists(ContactsFile) AndAlso File.ReadAllText(ContactsFile).Contains("Adams")))
        Discard(tab)

        Dim again = ShowContactsTab()
        ' The rows were added Young first, so Adams leading shows the list comes back sorted by
        ' last name.
        Assert.Equal("Adams", Grid(again).Rows(0).Cells("LastName").Value)
        Assert.Equal("Young", Grid(again).Rows(1).Cells("LastName").Value)
        ' For two rows: 44 + 2 * 22 + 30 = 118.
        Assert.Equal(44 + 2 * 22 + 30, again.objShadeForm.NewHeight)
        Discard(again)
    End Sub

    <Fact>
    Public Sub EmptyListWrittenByTheProgramLoadsAsEmpty()
        WriteContacts({"Ann", "Adams", "1", "a@x"})
        Dim tab = ShowContactsTab()
        ' Deleting the only row and then closing the panel makes the program write an empty list.
        Contacts(tab).Rows(0).Delete()
        tab.objShadeForm.Close()
        Discard(tab)

        Dim again = ShowContactsTab()
        ' The grid must still be bound after loading that empty file, with a table of no rows.
        Assert.NotNull(Grid(again).DataSource)
        Assert.Equal(0, Contacts(again).Rows.Count)
        Discard(again)
    End Sub

    <Fact>
    Public Sub FilterKeepsTheRowsThatStartWithTheText()
        WriteContacts({"Ann", "Adams", "1", "a@x"}, {"Ola", "O'Brien", "2", "o@x"}, {"Zed", "Young", "3", "z@x"})
        Dim tab = ShowContactsTab()
        SetFilter(tab, "Last Name", "O'B")
        Assert.Equal({"O'Brien"}, Shown(tab))

        ' A filter of only a space shows all three rows, as no filter would.
        SetFilter(tab, "Last Name", " ")
        Assert.Equal(3, Shown(tab).Length)
        ' For three rows: 3 * 22 + 72 = 138.
        Assert.Equal(3 * 22 + 72, tab.objShadeForm.NewHeight)

        SetFilter(tab, "Last Name", "Y")
        ' Switching the column to None drops the filter even though the text Y stays.
        SetFilter(tab, "None", "Y")
        Assert.Equal(3, Shown(tab).Length)
        Discard(tab)
    End Sub

    <Fact>
    Public Sub FilterTakesWildcardsBracketsAndQuotesLiterally()
        ' Each literal below starts exactly one name only when taken as plain text. "50%" also
        ' fits "500 Club" as a wildcard, "[a" and "a]" fit "ab" as brackets, and "*" fits "yx".
        WriteContacts({"", "50% off", "", ""}, {"", "500 Club", "", ""}, {"", "[a]b", "", ""}, {"", "a]c", "", ""}, {"", "ab", "", ""},
                      {"", "*x", "", ""}, {"", "yx", "", ""}, {"", "'q", "", ""})
        Dim tab = ShowContactsTab()
        For Each literal In {"50%", "[a", "a]", "*", "'"}
            SetFilter(tab, "Last Name", literal)
            Assert.All(Shown(tab), Sub(name) Assert.StartsWith(literal, name))
            ' Assert.Single requires exactly one match, so a literal read as a pattern fails here.
            Assert.Single(Shown(tab))
        Next
        Discard(tab)
    End Sub

    <Fact>
    Public Sub EmailCellTakesANewAddress()
        WriteContacts({"Ann", "Adams", "1", "a@x"})
        Dim tab = ShowContactsTab()
        Dim contactsGrid = Grid(tab)
        contactsGrid.CurrentCell = contactsGrid.Rows(0).Cells("EmailAddress")
        Assert.IsAssignableFrom(Of DataGridViewLinkCell)(contactsGrid.CurrentCell)
        ' BeginEdit returns True because EditType gives a text box editor, which a plain link cell
        ' does not.
        Assert.True(contactsGrid.BeginEdit(True))
        contactsGrid.EditingControl.Text = "ann@example.org"
        Assert.True(contactsGrid.EndEdit())
        ' The editor may remain on the grid after the edit, but it must not stay visible.
        Assert.False(contactsGrid.EditingControl IsNot Nothing AndAlso contactsGrid.EditingControl.Visible)
        ' The typed address must reach the bound DataTable row, not just the cell.
        Assert.Equal("ann@example.org", Contacts(tab).Rows(0)("EmailAddress"))
        Discard(tab)
    End Sub
End Class
