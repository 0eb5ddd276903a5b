''' <summary>
''' The contacts tab that Start creates by name: a TabForm over a frmContacts panel.
''' </summary>
Public Class frmTabContacts
    Inherits DesktopContactsBaseForms.TabForm

    Public Sub New()
        MyBase.New()
        Me.Text = "Contacts"
        Me.objShadeForm = New frmContacts
    End Sub
End Class
