Imports System.IO
Imports System.Threading
Imports Xunit

''' <summary>
''' Runs the forms on the test's own thread, pumping their messages as Application.Run would,
''' with the local app-data folder pointed at a folder of the tests' own.
''' </summary>
Module Ui
    Public ReadOnly DataFolder As String = MakeDataFolder()

    Private Function MakeDataFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "desktop-contacts-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", folder)
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Return folder
    End Function

    ''' <summary>Pumps messages until the condition holds, for five seconds at most.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline As DateTime = DateTime.Now.AddSeconds(5)
        Do Until condition()
            If DateTime.Now > deadline Then Return False
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
        Return True
    End Function

    ''' <summary>The tab that Start creates: the library loaded by file name, the type by name.</summary>
    Public Function CreateTab(ByVal fileName As String, ByVal typeName As String) As DesktopContactsBaseForms.TabForm
        Return CType(Reflection.Assembly.LoadFrom(fileName).CreateInstance(typeName, True), DesktopContactsBaseForms.TabForm)
    End Function

    Public Function FindControl(ByVal form As Form, ByVal name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

    ''' <summary>A tab shown as Start shows it, once its panel has loaded and rolled up.</summary>
    Public Function ShowTab(ByVal fileName As String, ByVal typeName As String) As DesktopContactsBaseForms.TabForm
        Dim tab = CreateTab(fileName, typeName)
        tab.Show()
        Assert.True(WaitFor(Function() tab.objShadeForm.Visible AndAlso tab.objShadeForm.Height = 2))
        Return tab
    End Function

    Public Function ShowContactsTab() As DesktopContactsBaseForms.TabForm
        Return ShowTab("Desktop Contacts.dll", "Desktop_Contacts.frmTabContacts")
    End Function

    Public Function Grid(ByVal tab As DesktopContactsBaseForms.TabForm) As DataGridView
        Return CType(FindControl(tab.objShadeForm, "dgContacts"), DataGridView)
    End Function

    Public Function Contacts(ByVal tab As DesktopContactsBaseForms.TabForm) As DataTable
        Return CType(Grid(tab).DataSource, DataView).Table
    End Function

    Public ReadOnly Property ContactsFile() As String
        Get
            Return Path.Combine(DataFolder, "contacts.xml")
        End Get
    End Property

    ''' <summary>Writes the contacts file as the program does, with these rows.</summary>
    Public Sub WriteContacts(ByVal ParamArray rows As String()())
        Dim table As New DataTable("CONTACTS")
        For Each name In {"FirstName", "LastName", "PhoneNumber", "EmailAddress"}
            table.Columns.Add(name)
        Next
        For Each row In rows
            table.Rows.Add(row)
        Next
        Dim data As New DataSet("NewDataSet")
        data.Tables.Add(table)
        table.WriteXml(ContactsFile, XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>Ends a tab and its panel without the write that a close makes.</summary>
    Public Sub Discard(ByVal tab As DesktopContactsBaseForms.TabForm)
        tab.objShadeForm.Dispose()
        tab.Dispose()
    End Sub
End Module
