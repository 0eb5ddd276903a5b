''' <summary>
''' A notes pad kept in notes.rtf in the local app-data folder.
''' </summary>
Public Class frmNotes
    Inherits DesktopContactsBaseForms.ShadeForm
    Private boolSave As Boolean = False
    Private strPath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\notes.rtf"

    Private Sub frmNotes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Clearing the flag keeps a pending tick from writing again after this final write.
        boolSave = False
        rtbNotes.SaveFile(strPath)
    End Sub

    Private Sub frmNotes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If IO.File.Exists(strPath) Then
            rtbNotes.LoadFile(strPath)
            ' Loading raises TextChanged; what was just read needs no writing back.
            boolSave = False
        End If
        ' The panel rolls down to its designed height.
        NewHeight = Me.Height
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Edits only set boolSave, so repeated changes are written at most once per tick.
        If boolSave Then
            rtbNotes.SaveFile(strPath)
            boolSave = False
        End If
    End Sub

    Private Sub rtbNotes_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbNotes.TextChanged
        Me.Timer1.Enabled = True
        boolSave = True
    End Sub

    ' The notes fill the panel, so hovering over them counts as hovering over the panel.
    Private Sub rtbNotes_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbNotes.MouseEnter
        MyBase.Form1_MouseEntered(sender, e)
    End Sub

    Private Sub rtbNotes_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbNotes.MouseLeave
        MyBase.Form1_MouseLeave(sender, e)
    End Sub
End Class
