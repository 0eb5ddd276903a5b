''' <summary>
''' The notes tab that Start creates by name: a TabForm over a frmNotes panel.
''' </summary>
Public Class frmTabNotes
    Inherits DesktopContactsBaseForms.TabForm

    Public Sub New()
        MyBase.New()
        Me.Text = "Notes"
        Me.objShadeForm = New frmNotes
    End Sub
End Class
