Imports System.IO
Imports Xunit

Public Class NotesTests
    ''' <summary>
    ''' Loads the notes library by file name and creates the tab type by name, as Start does.
    ''' </summary>
    Private Shared Function ShowNotesTab() As DesktopContactsBaseForms.TabForm
        Return ShowTab("Desktop Notes.dll", "Desktop_Notes.frmTabNotes")
    End Function

    <Fact>
    Public Sub NotesAreWrittenAndReadBack()
        ' DataFolder is where Ui points the local app-data folder, so frmNotes writes notes.rtf
        ' here.
        Dim notesFile As String = Path.Combine(DataFolder, "notes.rtf")
        File.Delete(notesFile)
        Dim tab = ShowNotesTab()
        ' Setting Text raises TextChanged, which sets the save flag and enables the timer; the
        ' file exists only after a tick, so WaitFor pumps messages until then.
        FindControl(tab.objShadeForm, "rtbNotes").Text = "Buy milk"
        Assert.True(WaitFor(Function() File.Exists(notesFile)))
        ' Discard disposes without closing, so the file read next comes from the timer's write
        ' alone.
        Discard(tab)

        Dim again = ShowNotesTab()
        ' TrimEnd ignores any trailing line break the text gains when read back from the RTF file.
        Assert.Equal("Buy milk", FindControl(again.objShadeForm, "rtbNotes").Text.TrimEnd())
        Assert.Equal("Notes", again.Text)
        Discard(again)
    End Sub

    <Fact>
    Public Sub StartLightensTheOtherTabWhenAPanelHides()
        ' The tests' config file starts both tabs, as the program's does.
        Dim start As Object = Activator.CreateInstance(Reflection.Assembly.LoadFrom("StartupProject.exe").GetType("Startup_Project.Start"), True)
        start.Main()
        ' Reads Start's private instance fields, "_tabNotes" and "_tabContacts", as TabForms.
        Dim field = Function(name As String) CType(start.GetType().GetField("_" & name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(start), DesktopContactsBaseForms.TabForm)
        ' Waits until both tabs exist and both panels have rolled up to full transparency.
        Assert.True(WaitFor(Function() field("tabNotes") IsNot Nothing AndAlso field("tabNotes").objShadeForm.Opacity = 0 AndAlso field("tabContacts").objShadeForm.Opacity = 0))
        Dim contacts = field("tabContacts")
        Dim notes = field("tabNotes")
        Try
            Assert.Equal(contacts.Left - 180, notes.Left)
            For Each hidden As DesktopContactsBaseForms.TabForm In {notes, contacts}
                hidden.objShadeForm.Opacity = 1
                ' Retract runs through Invoke, on the thread that owns the tab.
                hidden.Invoke(New MethodInvoker(AddressOf hidden.objShadeForm.Retract))
                Assert.True(WaitFor(Function() hidden.objShadeForm.Opacity = 0 AndAlso hidden.BackColor = Color.DimGray))
                ' While one panel hides, its tab turns DimGray and the other tab must be DarkGray.
                Assert.Equal(Color.DarkGray, If(hidden Is notes, contacts, notes).BackColor)
            Next
        Finally
            For Each tab As DesktopContactsBaseForms.TabForm In {contacts, notes}
                ' ExitThread must run on each tab's own thread to end the message loop that Main
                ' started there.
                tab.Invoke(New MethodInvoker(AddressOf Application.ExitThread))
            Next
        End Try
    End Sub
End Class
