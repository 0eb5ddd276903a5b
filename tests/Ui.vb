Imports System.IO
Imports System.Threading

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
End Module
